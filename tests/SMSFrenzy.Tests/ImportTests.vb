''' <summary>
''' The import wizard and the file drops, through DataImporter as frmImportData and the lists drive
''' it. CSV, Tally's ledger and Outlook's folders are written into the test's data folder; the Excel
''' workbooks lie in Data/.
''' </summary>
Public Class ImportTests
    Inherits ScreenTest

    ''' <summary>
    ''' Ids of the seeded profile and list, used to read back what each import produced.
    ''' </summary>
    Private Shop, Friends As Integer

    ''' <summary>
    ''' Writes the lines under the test's data folder, creating any subfolder, and returns the full
    ''' path for the wizard or a drop.
    ''' </summary>
    Private Shared Function DataFile(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file As String = Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' Workbooks are prebuilt files beside the test assembly, not written per test.
    ''' </summary>
    Private Shared Function Workbook(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", name)
    End Function

    Protected Overrides Sub Seed()
        SenderProfiles.AddNew("Shop", 1, "SHOP", "", "", "", "115200", 0, "", "404001", "COM7", "0")
        Shop = CInt(SenderProfiles.AllItemsInMemory.Rows(0)("ProfileId"))
        DistributionList.Add("Friends")
        Friends = CInt(DistributionList.AllItemsInMemory.Rows(0)("Id"))
    End Sub

    ''' <summary>
    ''' Runs the wizard: chooses the type, then each step's choice before Next, until it ends.
    ''' </summary>
    Private Function RunWizard(ByVal type As Integer, ByVal ParamArray steps() As Action(Of frmImportData)) As frmImportData
        ' The type index picks the wizard's branch; each step action fills its page before Next,
        ' and the extra Next after the loop confirms and starts the import, which may end later,
        ' so the title is polled for either outcome.
        Dim w As New frmImportData
        w.Show()
        w.lstFileTypes.SelectedIndex = type
        w.btnNext.PerformClick()
        For Each s As Action(Of frmImportData) In steps
            s(w)
            w.btnNext.PerformClick()
        Next
        w.btnNext.PerformClick()
        Assert.True(WaitFor(Function() w.lblStepTitle.Text = "Finished!" OrElse w.lblStepTitle.Text = "Ooops!"))
        Return w
    End Function

    ''' <summary>
    ''' Sorted "first-name mobile" pairs, e.g. "Hal 0506666666", so assertions ignore row order.
    ''' </summary>
    Private Shared Function Names(ByVal contacts As DataTable) As String()
        Return contacts.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FirstName") & " " & r("Mobile"))).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub ContactsFromCsvGoIntoTheChosenListByPosition()
        ' Columns are taken by position, not header text; the quoted name keeps its comma and the
        ' empty email is accepted.
        Dim file As String = DataFile("import/contacts.csv", "First,Last,Mobile,Email,City", "Hal,Ito,0506666666,hal@mail.test,Agra", """Ivy, Jr"",Orr,0507777777,,Pune")
        Dim w As frmImportData = RunWizard(0, Sub(f) f.txtFileName.Text = file, Sub(f) f.lstDistributionList.SelectedItem = "Friends")
        Assert.Equal("2 contacts imported successfully!", w.lblResult.Text)
        Assert.Equal({"Hal 0506666666", "Ivy, Jr 0507777777"}, Names(Contact.GetByDistributionList(Friends)))
        w.Close()
    End Sub

    <Fact>
    Public Sub ContactsFromTheChosenExcelSheetByHeaderName()
        ' Both sheets must be offered in workbook order and columns are matched by header name;
        ' one expected mobile has no leading zero, in the form the workbook yields it.
        Dim w As frmImportData = RunWizard(1, Sub(f) f.txtFileName.Text = Workbook("contacts.xls"),
                                              Sub(f)
                                                  Assert.Equal({"Notes", "Customers"}, f.ddlSelectSheet.Items.Cast(Of String).ToArray())
                                                  f.ddlSelectSheet.SelectedItem = "Customers"
                                              End Sub,
                                              Sub(f) f.lstDistributionList.SelectedIndex = 0)
        Assert.Equal("2 contacts imported successfully!", w.lblResult.Text)
        Assert.Equal({"Eve 501111111", "Fay 0502222222"}, Names(Contact.GetAll()))
        w.Close()
    End Sub

    <Fact>
    Public Sub AnExcelSheetWithoutTheHeaderNamesEndsInOoops()
        ' No required header is found, so the wizard ends on Ooops, names the missing First Name
        ' column and imports nothing.
        Dim w As frmImportData = RunWizard(1, Sub(f) f.txtFileName.Text = Workbook("noheaders.xls"),
                                              Sub(f) f.ddlSelectSheet.SelectedIndex = 0,
                                              Sub(f) f.lstDistributionList.SelectedIndex = 0)
        Assert.Equal("Ooops!", w.lblStepTitle.Text)
        Assert.Contains("First Name", w.lblResult.Text)
        Assert.Empty(Contact.GetAll().Rows)
        w.Close()
    End Sub

    <Fact>
    Public Sub ContactsFromTallyAreTheSundryDebtorsLedgers()
        ' Names are quoted with backticks; only rows under Sundry Debtors become contacts, with
        ' the fax column as their mobile.
        DataFile("TallyODBC/Ledger.csv", "`$Name`,`$Parent`,`$LedgerFax`", "Jay Traders,Sundry Debtors,0508888888", "Power Co,Sundry Creditors,0509999999")
        ' Back from the confirmation goes to the step that Next left.
        Dim w As frmImportData = RunWizard(2, Sub(f)
                                                  ' The type list being visible shows Back went to the
                                                  ' first page; the loop's Next then moves forward
                                                  ' again before the final Next imports.
                                                  f.btnBack.PerformClick()
                                                  Assert.True(f.lstFileTypes.Visible)
                                              End Sub)
        Assert.Equal("1 contacts imported successfully!", w.lblResult.Text)
        Assert.Equal({"Jay Traders 0508888888"}, Names(Contact.GetAll()))
        w.Close()
    End Sub

    <Fact>
    Public Sub ContactsFromTheChosenOutlookFolder()
        ' Each folder is a directory holding contacts.csv; the tree's root is the top folder, and
        ' picking its Clients child imports only that folder's two contacts.
        DataFile("Outlook/contacts.csv", "FirstName,LastName,MobileTelephoneNumber,BusinessAddressCity", "Kim,Ng,0501010101,Agra")
        DataFile("Outlook/Clients/contacts.csv", "FirstName,LastName,MobileTelephoneNumber,BusinessAddressCity", "Lou,Ho,0502020202,Pune", "Max,Li,0503030303,Goa")
        Dim w As frmImportData = RunWizard(3, Sub(f) f.tvOutlookFolders.SelectedNode = f.tvOutlookFolders.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Clients"),
                                              Sub(f) f.lstDistributionList.SelectedItem = "Friends")
        Assert.Equal("2 contacts imported successfully!", w.lblResult.Text)
        Assert.Equal({"Lou 0502020202", "Max 0503030303"}, Names(Contact.GetByDistributionList(Friends)))
        w.Close()
    End Sub

    <Fact>
    Public Sub SMSFromCsvAndExcelGoToTheOutboxWithTheChosenOptions()
        ' Options on the options page apply to every imported row: encoding index 2 and flash for
        ' the text file, defaults plus delivery reports for the workbook.
        Dim file As String = DataFile("import/sms.csv", "Mobile,Text", "0501,Hello", "0502,Bye")
        Dim w As frmImportData = RunWizard(4, Sub(f) f.txtFileName.Text = file,
                                              Sub(f)
                                                  f.lstSMSSenderProfiles.SelectedIndex = 0
                                                  f.lstSMSEncoding.SelectedIndex = 2
                                                  f.chkSMSIsFlash.Checked = True
                                              End Sub)
        Assert.Equal("2 SMS imported successfully!", w.lblResult.Text)
        w.Close()
        w = RunWizard(5, Sub(f) f.txtFileName.Text = Workbook("sms.xls"), Sub(f) f.ddlSelectSheet.SelectedIndex = 0, Sub(f) f.chkSMSDeliveryReport.Checked = True)
        Assert.Equal("2 SMS imported successfully!", w.lblResult.Text)
        w.Close()

        ' Both imports land under the only profile; stored encoding is 2 for the first run, and
        ' one workbook mobile lacks its leading zero.
        Dim rows = Outbox.GetBySenderProfile(Shop).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r("MobileReceiver"), r("SMS"), r("SenderId"), r("Encoding"), r("IsFlash"), r("AskDeliveryReport"))).ToArray()
        Assert.Equal({"0501|Hello|SHOP|2|True|False", "0502|Bye|SHOP|2|True|False", "0503333333|Stock is in|SHOP|0|False|True", "504444444|Your order shipped|SHOP|0|False|True"}, rows)

        ' With no sender profile the options step asks for one.
        SenderProfiles.Delete(CStr(Shop))
        ' Walked by hand because RunWizard waits for an end title that never comes here; the third
        ' Next stops on the message box.
        w = New frmImportData
        w.Show()
        w.lstFileTypes.SelectedIndex = 4
        w.btnNext.PerformClick()
        w.txtFileName.Text = file
        w.btnNext.PerformClick()
        Using box As New MessageBoxAnswerer(DialogResult.OK)
            w.btnNext.PerformClick()
            Assert.Equal({"Please, Select Sender Profile."}, box.Texts)
        End Using
        w.Close()
    End Sub

    ''' <summary>
    ''' Raises the grid's protected drop handler with a file-drop payload, as a user's drop would.
    ''' </summary>
    Private Shared Sub Drop(ByVal grid As DataGridView, ByVal file As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
        Raise(grid, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    <Fact>
    Public Sub AFileDroppedOnTheContactListOrTheOutboxIsImported()
        Dim l As frmContactList = frmContactList.ShowMe()
        l.lstDistributionList.SelectedItem = "Friends"
        Using box As New MessageBoxAnswerer(DialogResult.Yes)
            ' The text-file drop is refused; the extension check ignores case, so the .CSV imports
            ' after Yes, into the selected list.
            Drop(l.gvContacts, DataFile("Drops/Dropped.txt", "x"))
            Drop(l.gvContacts, DataFile("Drops/Dropped.CSV", "First,Last,Mobile,Email,City", "Ned,Oz,0504040404,,"))
            Assert.Equal({"File format not supported.", "Do you wish to import contacts from Copied File?"}, box.Texts)
        End Using
        ' The copy-and-import form enables Close once the import ends.
        Dim copying As frmCopying = Application.OpenForms.OfType(Of frmCopying)().Single()
        Assert.True(WaitFor(Function() copying.btnClose.Enabled))
        Assert.Equal("1 contacts imported successfully!", copying.lblProgress.Text)
        copying.btnClose.PerformClick()
        Assert.Equal({"Ned 0504040404"}, Names(Contact.GetByDistributionList(Friends)))

        frmOutbox.ShowMe()
        Dim o As frmOutbox = Child(Of frmOutbox)()
        ' Creates the folder and an empty file that the workbook copy then overwrites.
        Dim sms As String = DataFile("Drops/SMS.XLS")
        IO.File.Copy(Workbook("sms.xls"), sms, True)
        Using box As New MessageBoxAnswerer(DialogResult.Yes)
            ' The first drop, with the all-profiles entry selected, asks for a profile; after
            ' picking index 1 the second drop imports.
            Drop(o.gvSMS, sms)
            o.lstSP.SelectedIndex = 1
            Drop(o.gvSMS, sms)
            Assert.Equal({"Please, select Sender Profile", "Do you wish to import SMS from Copied File?"}, box.Texts)
        End Using
        copying = Application.OpenForms.OfType(Of frmCopying)().Single()
        Assert.True(WaitFor(Function() copying.btnClose.Enabled))
        Assert.Equal("2 SMS imported successfully!", copying.lblProgress.Text)
        Assert.Equal({"Stock is in", "Your order shipped"}, Shown(o.gvSMS, "SMS"))
    End Sub
End Class
