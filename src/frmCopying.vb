''' <summary>
''' The progress of a file import started by dropping or pasting a file.
''' </summary>
Public Class frmCopying
    Implements IImporterForm

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
    End Sub

    ''' <summary>
    ''' Index 0 with Max 0 is a message, a negative Index the end (-2 a failure), any other pair
    ''' Index out of Max.
    ''' </summary>
    Public Sub SetProgress(ByVal Title As String, ByVal Index As Integer, ByVal Max As Integer) Implements IImporterForm.SetProgress
        If Index = 0 And Max = 0 Then
            lblProgress.Text = Title
        ElseIf Index <= -1 Then
            lblProgress.Text = Title
            If Index = -2 Then lblProgress.ForeColor = Color.Red
            pb.Value = pb.Maximum
            btnClose.Enabled = True
        Else
            pb.Maximum = Max
            pb.Value = Index
            lblProgress.Text = String.Format("Importing {0} of {1}", Index, Max)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
