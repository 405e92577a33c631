''' <summary>
''' The progress of one connection's sending, with the delay countdown and Cancel.
''' </summary>
Public Class frmSendingSMS
    ''' <summary>
    ''' The connection whose sending Cancel stops.
    ''' </summary>
    Private mConnection As Connection

    Public Sub New(ByVal c As Connection)
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
        mConnection = c
        lblProfile.Text = String.Format("{0} at {1}", c.SenderProfileName, c.Port)
    End Sub

    Public Sub ShowProgress(ByVal Total As Integer, ByVal Index As Integer, ByVal Sent As Integer, ByVal Failed As Integer, ByVal Sender As String, ByVal Receiver As String)
        pb.Maximum = Total
        pb.Value = Index
        ' Index counts from 0 while the text counts from 1: Total 10 with Index 0 shows "Sending 1
        ' of 10" and an empty bar.
        lblStatus.Text = String.Format("Sending {0} of {1} from {2} to {3}", Index + 1, Total, Sender, Receiver)
        lblCounts.Text = String.Format("Sent: {0}   Failed: {1}", Sent, Failed)
        ' Each new message clears the wait countdown set by ShowWait.
        lblWait.Text = ""
    End Sub

    Public Sub ShowWait(ByVal Seconds As String)
        lblWait.Text = "waiting " & Seconds
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mConnection.CancelSending()
        ' Disabled so that CancelSending is asked for only once.
        btnCancel.Enabled = False
        lblWait.Text = "Cancelling..."
    End Sub
End Class
