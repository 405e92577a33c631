Imports System.ComponentModel

''' <summary>
''' A TextBox that shows WaterMarkText in grey while it is empty and has no focus.
''' </summary>
Public Class vTextBox
    Inherits TextBox

    Private mWaterMarkText As String = ""

    <DefaultValue("")> _
    Public Property WaterMarkText() As String
        Get
            Return mWaterMarkText
        End Get
        Set(ByVal value As String)
            mWaterMarkText = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base control paints first, so the watermark drawn afterwards lands on top of it.
        MyBase.WndProc(m)
        Const WM_PAINT As Integer = 15
        If m.Msg = WM_PAINT AndAlso Me.Text.Length = 0 AndAlso Not Me.Focused Then
            Using g As Graphics = CreateGraphics()
                TextRenderer.DrawText(g, WaterMarkText, Font, ClientRectangle, Color.Gray, BackColor, TextFormatFlags.Left)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        Me.Invalidate()
    End Sub
End Class
