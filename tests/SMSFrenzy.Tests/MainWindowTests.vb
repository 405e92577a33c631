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
End Class
