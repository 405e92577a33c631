''' <summary>
''' The MDI main window: the left menu, the main menu and the status bar with the device menu.
''' Every screen opens inside it.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Sets up the MDI frame before anything opens in it, then builds the device menu and opens the
    ''' dashboard as the first screen.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.SfIcon
        Me.Text = VSLicenseManager.GetAppTitle()
        UIManager.ApplyMDI(Me)
        DeviceConnections.UpdateDeviceMenu()
        frmDashboard.ShowMe()
    End Sub

    ''' <summary>
    ''' DisconnectAll is called whenever the main window closes, whether by Exit or by the window's
    ''' close button.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        DeviceConnections.DisconnectAll()
    End Sub

    ''' <summary>
    ''' Child screens are resized along with the frame on each resize.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        UIManager.ResizeChildForms()
    End Sub

    ''' <summary>
    ''' Status bar text for a list screen, e.g. "12 Items, 3 Selected".
    ''' </summary>
    Public Sub ShowItemCount(ByVal Total As Integer, ByVal Selected As Integer)
        ' The status text is replaced whole, so the last caller's counts are what shows.
        stbInfo.Text = String.Format("{0} Items, {1} Selected", Total, Selected)
    End Sub

    ''' <summary>
    ''' Each screen handler serves both the main menu item and the matching link in the left menu.
    ''' </summary>
    Private Sub Dashboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DashboardToolStripMenuItem.Click, lbnDashboard.LinkClicked
        frmDashboard.ShowMe()
    End Sub

    Private Sub ComposeSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComposeSMSToolStripMenuItem.Click, lbnCompose.LinkClicked
        frmComposeSMS.ShowMe()
    End Sub

    Private Sub ContactList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContactListToolStripMenuItem.Click, lbnContacts.LinkClicked
        frmContactList.ShowMe()
    End Sub

    Private Sub Drafts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DraftsToolStripMenuItem.Click, lbnDrafts.LinkClicked
        frmDrafts.ShowMe()
    End Sub

    Private Sub Outbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutboxToolStripMenuItem.Click, lbnOutbox.LinkClicked
        frmOutbox.ShowMe()
    End Sub

    Private Sub SentSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SentSMSToolStripMenuItem.Click, lbnSentSMS.LinkClicked
        frmSentSMS.ShowMe()
    End Sub

    ''' <summary>
    ''' Management screens open through ShowMeModal, which for sender profiles goes through
    ''' UIManager.ShowModal; the screens above use ShowMe, which for sent SMS goes through
    ''' UIManager.ShowFormWithPanelSingle.
    ''' </summary>
    Private Sub DistributionListsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DistributionListsToolStripMenuItem.Click
        frmDistributionLists.ShowMeModal()
    End Sub

    Private Sub CustomFieldsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomFieldsToolStripMenuItem.Click
        frmContactCustomFields.ShowMeModal()
    End Sub

    Private Sub TemplatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplatesToolStripMenuItem.Click
        frmManageTemplates.ShowMeModal()
    End Sub

    Private Sub AutoTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoTextToolStripMenuItem.Click
        frmManageAutoText.ShowMeModal()
    End Sub

    ''' <summary>
    ''' Profiles saved here feed frmSelectSP, which lists SenderProfiles.AllItemsInMemory.
    ''' </summary>
    Private Sub SenderProfilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SenderProfilesToolStripMenuItem.Click
        frmManageSenderProfiles.ShowMeModal()
    End Sub

    ''' <summary>
    ''' Import opens the data wizard rather than a screen.
    ''' </summary>
    Private Sub ImportDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportDataToolStripMenuItem.Click
        DataImporter.ShowImportWizard()
    End Sub

    ''' <summary>
    ''' Activation is handed to VSLicenseManager, which also supplies the window title at load.
    ''' </summary>
    Private Sub ActivateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateToolStripMenuItem.Click
        VSLicenseManager.ShowActivationWizard()
    End Sub

    ''' <summary>
    ''' Closing the main window here raises FormClosed, which disconnects the devices.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
