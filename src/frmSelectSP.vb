''' <summary>
''' Chooses the sender profile of a new connection. SenderProfileId preselects a profile and,
''' after OK, holds the chosen one.
''' </summary>
Public Class frmSelectSP
    ''' <summary>
    ''' Row i of the view is item i of lstProfiles.
    ''' </summary>
    Private dvSP As DataView

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
        dvSP = New DataView(SenderProfiles.AllItemsInMemory)
        For i As Integer = 0 To dvSP.Count - 1
            lstProfiles.Items.Add(dvSP(i)("Name"))
        Next
        If lstProfiles.Items.Count > 0 Then lstProfiles.SelectedIndex = 0
    End Sub

    Public Property SenderProfileId() As Integer
        Get
            ' Returns 0 when nothing is selected, as when no profile exists.
            If lstProfiles.SelectedIndex < 0 Then Return 0
            Return CInt(dvSP(lstProfiles.SelectedIndex)("ProfileId"))
        End Get
        Set(ByVal value As Integer)
            ' Selects the row with the matching id; with no match, the selection made in New
            ' stays.
            For i As Integer = 0 To dvSP.Count - 1
                If CInt(dvSP(i)("ProfileId")) = value Then lstProfiles.SelectedIndex = i
            Next
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With no profiles nothing can be selected, so OK only shows an explanation and the dialog
        ' stays open.
        If lstProfiles.SelectedIndex < 0 Then
            MessageBox.Show("Please, create Sender Profiles then Connect", "Action Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
