''' <summary>
''' Checks the main window without ScreenTest: each test points the program at a new data folder,
''' shows frmMain itself and closes it in Finally, so a failed assert leaves no window open for the
''' next test. The first test reads the start state: the window is the MDI form, there are no
''' connections, the title is the free edition's and a dashboard child is open. It also checks that
''' the Dashboard menu brings that child back after another screen. The second clicks left-menu
''' links with Work Offline checked: a screen opened twice stays a single child, and the outbox
''' shows a message queued from compose once it is brought back.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowStartsWithDashboardDeviceMenuAndFreeEditionTitle()
        UseNewDataFolder()
        Dim f As frmMain = ShowMainWindow()
        Try
            Assert.Same(f, UIManager.MDIForm)
            Assert.Equal("0 Active Connection(s)", f.tsdConnections.Text)
            Assert.StartsWith("SMS Frenzy Standard - FREE Edition", f.Text)
            Assert.Contains(f.MdiChildren, Function(c) TypeOf c Is frmDashboard)

            f.ContactListToolStripMenuItem.PerformClick()
            f.DashboardToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.IsType(Of frmDashboard)(f.ActiveMdiChild)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnOpenScreenBroughtBackFromTheLeftMenuIsActivatedAndShowsWhatChanged()
        UseNewDataFolder()
        SenderProfiles.AddNew("Shop", 1, "SHOP", "", "", "", "115200", 0, "", "404001", "", "0")
        Dim f As frmMain = ShowMainWindow()
        ' A click on a left-menu link makes the link the main window's active control.
        Dim click = Sub(link As LinkLabel)
                        f.ActiveControl = link
                        ScreenTest.Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                    End Sub
        Try
            f.WorkOfflineToolStripMenuItem.Checked = True
            For Each link As LinkLabel In {f.lbnOutbox, f.lbnCompose, f.lbnOutbox, f.lbnCompose}
                click(link)
            Next
            Assert.EndsWith("- Compose SMS", f.Text)

            Dim c As frmComposeSMS = f.MdiChildren.OfType(Of frmComposeSMS)().Single()
            c.AddMobiles("0508888888")
            c.txtSMS.Text = "Hi"
            c.btnOutbox.PerformClick()
            click(f.lbnOutbox)
            Assert.Equal(1, f.MdiChildren.OfType(Of frmOutbox)().Single().gvSMS.Rows.Count)
            Assert.EndsWith("- Manage Queued SMS", f.Text)
        Finally
            f.Close()
        End Try
    End Sub
End Class
