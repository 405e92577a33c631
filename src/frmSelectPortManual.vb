''' <summary>
''' Chooses the port of a manual connection from Modem.GetModems; a port can also be typed.
''' </summary>
Public Class frmSelectPortManual

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
        For Each m As Modem In Modem.GetModems()
            lstPorts.Items.Add(m.Port)
        Next
        ' The first modem found is preselected; with none, the box stays empty.
        If lstPorts.Items.Count > 0 Then lstPorts.SelectedIndex = 0
    End Sub

    Public ReadOnly Property Port() As String
        Get
            ' Reads the box's text, so a port typed in counts as well as one picked; spaces around
            ' it are dropped.
            Return lstPorts.Text.Trim()
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' A blank port keeps the dialog open.
        If Port.Length = 0 Then
            MessageBox.Show("Please, select a Port", "Select Port", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
