''' <summary>
''' Checks the dashboard's counts on fresh data. Two contacts have birthdays today, one has an
''' anniversary tomorrow and one outbox row is pending. The pending label is polled because it fills
''' after the window appears. Empty categories and the payments panel are expected to stay hidden.
''' </summary>
Public Class DashboardTests

    <Fact>
    Public Sub DashboardCountsTodaysAndTomorrowsContactsAndPendingMessages()
        UseNewDataFolder()
        Dim today As Date = Now.Date
        Contact.Add("A", "", "0501", "", "", "", "", "", "", "", 0, today.AddYears(-30), Nothing, True)
        Contact.Add("B", "", "0502", "", "", "", "", "", "", "", 0, today.AddYears(-20), today.AddDays(1).AddYears(-5), True)
        Outbox.Import("pending", "Shop", "0501", False, 4, 0, False, 1)

        Dim f As frmMain = ShowMainWindow()
        Try
            Dim dash As frmDashboard = f.MdiChildren.OfType(Of frmDashboard)().Single()
            Assert.True(WaitFor(Function() dash.lbnTillDateSMS.Text = "1 pending messages"))
            Assert.Equal("2 Birthdays", dash.lbnBirthDay.Text)
            Assert.False(dash.lbnAnniversay.Visible)
            Assert.True(dash.pnlTodays.Visible)
            Assert.Equal("1 Anniversaries", dash.lbnADTM.Text)
            Assert.False(dash.lbnBDTM.Visible)
            Assert.False(dash.pnlPayments.Visible)
        Finally
            f.Close()
        End Try
    End Sub
End Class
