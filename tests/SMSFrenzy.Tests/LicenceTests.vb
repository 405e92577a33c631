''' <summary>
''' The activation wizard from the Help menu, with the registry key the installer creates. No test
''' takes the internet path, which calls the vendor's server.
''' </summary>
Public Class LicenceTests
    Inherits ScreenTest

    ''' <summary>
    ''' Registry values as they stood before the test; the wizard writes to the same registry key,
    ''' so TearDown puts these back for later tests.
    ''' </summary>
    Private ReadOnly OldSerial, OldCustomer, OldCompany As String

    Public Sub New()
        OldSerial = RegValues.ProductSerialNumber
        OldCustomer = RegValues.CustomerName
        OldCompany = RegValues.CompanyName
    End Sub

    Protected Overrides Sub Seed()
    End Sub

    Protected Overrides Sub TearDown()
        ' Called by ScreenTest.Dispose once the main window is closed.
        RegValues.ProductSerialNumber = OldSerial
        RegValues.CustomerName = OldCustomer
        RegValues.CompanyName = OldCompany
    End Sub

    ''' <summary>
    ''' Opens the wizard from the Help menu and works it while it is shown.
    ''' </summary>
    Private Sub OpenWizard(ByVal work As Action(Of frmActivate))
        ' The answer closes the wizard unless work already did, so the click below, which shows
        ' the wizard, can return once work is done.
        Using FormAnswerer.Answer(Of frmActivate)(Sub(a)
                                                      work(a)
                                                      If Not a.IsDisposed Then a.Close()
                                                  End Sub)
            Main.ActivateToolStripMenuItem.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub TheProductSerialNumberIsChangedPastedAndAShortOneRefused()
        Dim pasted As String() = Nothing
        ' Both answerers live through the whole wizard: the change dialog opens from a link inside
        ' it, and its message box is answered OK with its text kept.
        Using box As New MessageBoxAnswerer(DialogResult.OK),
              change = FormAnswerer.Answer(Of frmChangeSerialNo)(Sub(c)
                                                                     ' Only boxes 1 and 5 are filled and box 5 is short,
                                                                     ' so OK is refused with the one message box checked
                                                                     ' below and the dialog stays open.
                                                                     c.txtSrNo1.Text = "ABCDE"
                                                                     c.txtSrNo5.Text = "FGH"
                                                                     c.btnOk.PerformClick()
                                                                     Clipboard.SetText("QWERT-YUIOP-ASDFG-HJKLZ-XCVBN")
                                                                     ' Ctrl+V in the first box splits the dashed serial
                                                                     ' across the five boxes, five letters each; boxes 1,
                                                                     ' 3 and 5 are read as a sample.
                                                                     Raise(c.txtSrNo1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V))
                                                                     pasted = {c.txtSrNo1.Text, c.txtSrNo3.Text, c.txtSrNo5.Text}
                                                                     ' This OK accepts the full serial and stores it in
                                                                     ' the registry without another message box.
                                                                     c.btnOk.PerformClick()
                                                                 End Sub)
            OpenWizard(Sub(a) Raise(a.lbnChangeSrNo, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(a.lbnChangeSrNo.Links(0))))
            Assert.Equal({"Invalid Product Serial No"}, box.Texts)
        End Using
        Assert.Equal({"QWERT", "ASDFG", "XCVBN"}, pasted)
        Assert.Equal("QWERT-YUIOP-ASDFG-HJKLZ-XCVBN", RegValues.ProductSerialNumber)
    End Sub

    <Fact>
    Public Sub OfflineActivationMailsTheSerialNumbersAndAWrongActivationNumberFails()
        RegValues.ProductSerialNumber = "QWERT-YUIOP-ASDFG-HJKLZ-XCVBN"
        RegValues.CustomerName = "Ann Lee"
        RegValues.CompanyName = "Lee Traders"
        Dim email, copied, okText, result As String
        email = Nothing : copied = Nothing : okText = Nothing : result = Nothing
        OpenWizard(Sub(a)
                       a.rbnActByEmail.Checked = True
                       a.btnNext.PerformClick()
                       email = a.txtActivationEmail.Text
                       okText = a.btnNext.Text
                       ' The copy link puts the mail text on the clipboard, and the assert below
                       ' checks that it equals the text shown.
                       Raise(a.lbnCopyEmail, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(a.lbnCopyEmail.Links(0)))
                       copied = Clipboard.GetText()
                       ' Ticking that the mail was received lets Next go on to the
                       ' activation-number step.
                       a.chkMailReceived.Checked = True
                       a.btnNext.PerformClick()
                       a.txtActivationNo.Text = "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"
                       a.btnNext.PerformClick()
                       ' Both labels are joined with | so one assert checks the heading and the
                       ' reason.
                       result = a.lblMsg.Text & "|" & a.lblDesc.Text
                   End Sub)

        Assert.Equal("Ok", okText)
        For Each part As String In {"QWERT-YUIOP-ASDFG-HJKLZ-XCVBN", VSLicenseManager.SerialNo.Get(), "Ann Lee", "Lee Traders"}
            Assert.Contains(part, email)
        Next
        Assert.Equal(email, copied)
        Assert.Equal("Activation Failed|Invalid Activation Number.", result)
        ' A refused number leaves the registry without an activation number and the title on the
        ' free edition.
        Assert.Equal("", RegValues.ActivationNumber)
        Assert.False(VSLicenseManager.IsLicensedEnfored())
        Assert.StartsWith("SMS Frenzy Standard - FREE Edition", Main.Text)

        Dim closedByOk As Boolean
        OpenWizard(Sub(a)
                       a.rbnActByEmail.Checked = True
                       a.btnNext.PerformClick()
                       ' The second Next is the Ok button seen above; it must close the wizard
                       ' itself, which is checked before OpenWizard's own Close runs.
                       a.btnNext.PerformClick()
                       closedByOk = a.IsDisposed OrElse Not a.Visible
                   End Sub)
        Assert.True(closedByOk)
    End Sub
End Class
