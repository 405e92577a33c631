Imports System.Threading

''' <summary>
''' Runs ThreadFunction(key) on a background thread. UpdateUI hands a key and a value to the
''' callback on the target form's thread.
''' </summary>
Public Class CallBackThread
    Implements IDisposable

    Private mTarget As Control
    Private mKey As String
    Private mThreadFunction As ThreadFunctionDelegate
    Private mCallBack As CallBackDelegate
    Private mThread As Thread

    Public Sub New(ByVal target As Object, ByVal key As String, ByVal threadFunction As ThreadFunctionDelegate, ByVal callBack As CallBackDelegate)
        mTarget = TryCast(target, Control)
        mKey = key
        mThreadFunction = threadFunction
        mCallBack = callBack
    End Sub

    Public Sub Start()
        mThread = New Thread(AddressOf Run)
        mThread.IsBackground = True
        mThread.Start()
    End Sub

    Private Sub Run()
        Try
            mThreadFunction(mKey)
        Catch ex As ThreadAbortException
            ' Dispose stopped the work.
        End Try
    End Sub

    Public Sub UpdateUI(ByVal key As String, ByVal value As String)
        If mTarget IsNot Nothing AndAlso mTarget.IsHandleCreated AndAlso mTarget.InvokeRequired Then
            mTarget.BeginInvoke(mCallBack, key, value)
        Else
            mCallBack(key, value)
        End If
    End Sub

    ''' <summary>
    ''' Stops the work if it is still running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If mThread IsNot Nothing AndAlso mThread.IsAlive AndAlso mThread IsNot Thread.CurrentThread Then
            mThread.Abort()
        End If
    End Sub
End Class
