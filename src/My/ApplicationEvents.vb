Namespace My
    ''' <summary>
    ''' Registers App.HandleExceptions for exceptions thrown on the UI thread.
    ''' </summary>
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf App.HandleExceptions
        End Sub
    End Class
End Namespace
