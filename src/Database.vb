' Keeps one shared OLE DB connection to SF.mdb in the application's data directory and hands out
' commands bound to it. GetConnectionOpened and Open create and open the connection on demand.
' ActionStart and ActionDone wrap a unit of work in a nesting counter, so the connection is closed
' and disposed only when the outermost action ends. Close ends it at once, at any depth.
Imports System.Data.OleDb

Friend MustInherit Class Database
    Private Shared mConnection As OleDbConnection
    ''' <summary>
    ''' Counts ActionStart calls not yet matched by ActionDone and is never left below zero.
    ''' </summary>
    Private Shared mLevel As Integer = 0

    ''' <summary>
    ''' The Encoding column of Outbox and Drafts; the values are SMS.cnEnc*.
    ''' </summary>
    Public Enum SMSEncoding As Short
        GSM = SMS.cnEnc7Bit
        Octet = SMS.cnEnc8Bit
        UCS2 = SMS.cnEncUnicode
    End Enum

    Private Shared ReadOnly Property ConnectionString() As String
        Get

            Return "Provider=Microsoft.Jet.Oledb.4.0; Data Source=|DataDirectory|\SF.mdb"
        End Get
    End Property



    ''' <summary>
    ''' If opening fails, Application.Exit is requested and the error is thrown on to the caller.
    ''' </summary>
    Friend Shared Function GetConnectionOpened() As OleDbConnection


        If mConnection Is Nothing Then
            mConnection = New OleDbConnection
        End If

        If mConnection.ConnectionString = "" Then
            mConnection.ConnectionString = ConnectionString
        End If
        If mConnection.State <> ConnectionState.Open Then
            Try
                mConnection.Open()
            Catch ex As Exception
                MessageBox.Show("Unable to connect to a database. Please, verify the path. Closing Application.", "SMS Frenzy", MessageBoxButtons.OK)
                ' Exit only asks the message loops to shut down, so the rethrow still reaches the
                ' caller.
                Windows.Forms.Application.Exit()
                Throw
            End Try

        End If

        Return mConnection
    End Function

    Public Shared Sub AddDateParameter(ByVal cmd As OleDbCommand, ByVal Name As String, ByVal Value As String)
        cmd.Parameters.Add(Name, OleDbType.Date)
        ' Nothing, or a string that parses to the default Date (midnight with no date part), is
        ' stored as DBNull; a string that CDate cannot parse throws.
        If Not (Value Is Nothing OrElse CDate(Value) = #12:00:00 AM#) Then

            cmd.Parameters.Item(Name).Value = Value
        Else
            cmd.Parameters.Item(Name).Value = DBNull.Value

        End If
    End Sub

    Public Shared Sub Open()
        If mConnection Is Nothing Then
            mConnection = New OleDbConnection
            mConnection.ConnectionString = ConnectionString
        End If
        If mConnection.State <> ConnectionState.Open Then
            Try
                mConnection.Open()
            Catch ex As Exception
                MessageBox.Show("Unable to connect to a database. Please, verify the path. Closing Application.", "SMS Frenzy", MessageBoxButtons.OK)
                Windows.Forms.Application.Exit()
                Throw
            End Try


        End If

    End Sub


    ''' <summary>
    ''' For example, two ActionStart calls and one ActionDone leave the level at 1 with the
    ''' connection open; the second ActionDone drops it to 0 and closes it. An extra ActionDone is
    ''' clamped to 0, and Close then finds nothing to close.
    ''' </summary>
    Public Shared Sub ActionDone()
        mLevel = mLevel - 1
        If mLevel <= 0 Then
            mLevel = 0
            Close()
        End If
    End Sub

    Public Shared Sub ActionStart()
        Open()
        mLevel = mLevel + 1
    End Sub

    Public Shared Sub Close()
        mLevel = 0
        If mConnection IsNot Nothing Then
            If mConnection.State <> ConnectionState.Closed Then
                mConnection.Close()
            End If
            mConnection.Dispose()
            mConnection = Nothing
        End If
    End Sub


    Public Shared Function GetCommand() As OleDbCommand
        Dim mCmd As New OleDbCommand

        mCmd.Connection = GetConnectionOpened()

        Return mCmd
    End Function
End Class
