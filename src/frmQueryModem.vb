''' <summary>
''' Shows what a manual connection is doing, and why it failed.
''' </summary>
Public Class frmQueryModem

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
    End Sub

    ''' <summary>
    ''' Turns the message black again, so a red error left by ShowError does not carry over.
    ''' </summary>
    Public Sub SetText(ByVal text As String)
        lblMessage.ForeColor = Color.Black
        lblMessage.Text = text
    End Sub

    ''' <summary>
    ''' This is the only place the title changes; the message turns red.
    ''' </summary>
    Public Sub ShowError(ByVal title As String, ByVal message As String)
        lblTitle.Text = title
        lblMessage.ForeColor = Color.Red
        lblMessage.Text = message
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
