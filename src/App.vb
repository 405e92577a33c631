''' <summary>
''' Shows status text on the status bar of UIManager.MDIForm and keeps the offline flag as the
''' checked state of a menu item on that form, so no separate field holds it. ShowSuccess and
''' ShowInfo both just overwrite the same text. HandleExceptions shows OleDb exceptions as error
''' code and message, and ignores every other exception type.
''' </summary>
Class App

    Public Shared Sub ShowSuccess(ByVal msg As String)
        UIManager.MDIForm.stbInfo.Text = msg
    End Sub

    Public Shared Sub ShowInfo(ByVal msg As String)
        UIManager.MDIForm.stbInfo.Text = msg
    End Sub

    Friend Shared Sub HandleExceptions(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        If TypeOf e.Exception Is OleDb.OleDbException Then
            Dim ex As OleDb.OleDbException = e.Exception
            MessageBox.Show(CStr(ex.ErrorCode) & ":" & ex.Message)
        End If
    End Sub

    Public Shared Property IsOffline() As Boolean
        Get
            Return UIManager.MDIForm.WorkOfflineToolStripMenuItem.Checked
        End Get
        Set(ByVal value As Boolean)
            UIManager.MDIForm.WorkOfflineToolStripMenuItem.Checked = value
        End Set
    End Property

End Class
