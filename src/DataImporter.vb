' Imports contacts or outgoing SMS messages from CSV files, Excel workbooks, a Tally ODBC source
' or an Outlook contact folder. The caller sets the fields for the chosen ImportType, then calls
' Import, which runs ImportDataInternal on a CallBackThread. The worker for each source reads its
' rows and hands each row to Contact.Import or Outbox.Import. Workers report through UpdateUI with
' key "0" at start, "1" with "row,total" for each row, "2" on success and "3" with the error text,
' and ImportCallBack turns these into progress calls on the IImporterForm. The shared
' ImportContactsFromFile and ImportSMSFromFile set up such an import for a single file.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class DataImporter
    ''' <summary>
    ''' Contact sources use 1 to 4 and SMS sources use 11 and 12. ImportCallBack checks the two SMS
    ''' values to decide which view to refresh.
    ''' </summary>
    Public Enum ImportTypes As Byte
        ContactsFromCSV = 1
        ContactsFromExcel = 2
        ContactsFromTally = 3
        ContactsFromOutlook = 4
        SMSFromCSV = 11
        SMSFromExcel = 12
    End Enum

    Friend ImportType As ImportTypes
    Friend FileName As String
    Friend SelectedSection As String
    ''' <summary>
    ''' Created only by Import. Every worker calls t.UpdateUI, so the workers must run through
    ''' Import and not be called directly.
    ''' </summary>
    Dim t As CallBackThread
    Dim frmImport As IImporterForm
    Friend DistributionListId As Integer
    Friend IsFlash As Boolean
    Friend EnableDeliverReport As Boolean
    Friend SenderProfileId As Integer
    Friend SenderId As String
    Friend SMSEncoding As Short
    ''' <summary>
    ''' Read only by ImportContactsFromOutlook, which needs it set before Import.
    ''' </summary>
    Friend ContactFolder As Outlook.MAPIFolder

    Public Sub New(ByVal frm As IImporterForm)
        frmImport = frm
    End Sub

    Public ReadOnly Property ConStringExcel() As String
        Get
            ' Jet reads the .xls file with its first row as column headers (HDR=Yes), which lets
            ' the Excel workers look up columns by header text.
            Return String.Format("Provider=Microsoft.Jet.Oledb.4.0; Data Source={0}; Extended Properties=""Excel 8.0; HDR=Yes;""", FileName)
        End Get
    End Property
    Public ReadOnly Property ConStringCSV() As String
        Get
            ' The text driver takes the folder as DBQ and the file name as the table. For
            ' C:\data\list.csv this gives DBQ=C:\data and table [list.csv].
            Return "Driver={Microsoft Text Driver (*.txt; *.csv)};DBQ=" & IO.Path.GetDirectoryName(FileName)
        End Get
    End Property
    Public ReadOnly Property ConStringTally() As String
        Get
            ' Fixed to the TallyODBC data source, so FileName plays no part in a Tally import.
            Return "Provider=MSDASQL.1;Persist Security Info=False;Data Source=TallyODBC"
        End Get
    End Property

    Public Shared Sub ShowImportWizard()
        Dim fid As New frmImportData
        fid.ShowDialog()
    End Sub
    ''' <summary>
    ''' Lists worksheet names only for the two Excel types and returns an empty list otherwise. Jet
    ''' reports sheets under names such as "Sheet1$". Every "$" is removed here, and the workers add
    ''' one back as "[Sheet1$]". On an error the message is shown and the names gathered so far are
    ''' returned.
    ''' </summary>
    Public Function GetSections() As List(Of String)
        Dim lst As New List(Of String)
        If Me.ImportType = ImportTypes.ContactsFromExcel Or Me.ImportType = ImportTypes.SMSFromExcel Then
            Dim con = New OleDbConnection(ConStringExcel)
            Try
                con.Open()
                Dim dt As DataTable = con.GetOleDbSchemaTable( _
                    OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                Dim i As Short
                For i = 0 To dt.Rows.Count - 1
                    lst.Add(dt.Rows(i)("TABLE_NAME").ToString.Replace("$", ""))
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Some Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                con.Close()
            End Try
        Else
        End If
        Return lst
    End Function

    Public Sub Import()
        ' Gives a CallBackThread bound to the form the worker ImportDataInternal and the callback
        ' ImportCallBack, then starts it.
        t = New CallBackThread(frmImport, "Import", New ThreadFunctionDelegate(AddressOf ImportDataInternal), New CallBackDelegate(AddressOf ImportCallBack))
        t.Start()
    End Sub

    ''' <summary>
    ''' Handles each UpdateUI call from the worker. For key "1" the status "12,40" is split and
    ''' passed as row 12 of 40. The values -1,-1 mark success and -2,-2 mark failure. On success,
    ''' SMS imports refresh the outbox and all other types refresh the contact list.
    ''' </summary>
    Public Sub ImportCallBack(ByVal key As String, ByVal status As String)
        Select Case key
            Case "0"
                Me.frmImport.SetProgress(status, 0, 0)
            Case "1"
                Dim ints() As String = status.Split(",")
                Me.frmImport.SetProgress(status, CInt(ints(0)), CInt(ints(1)))
            Case "2"
                If Me.ImportType = ImportTypes.SMSFromCSV Or Me.ImportType = ImportTypes.SMSFromExcel Then
                    UIManager.CheckUpdatesForOutbox()
                Else
                    UIManager.CheckUpdatesForContact()
                End If
                Me.frmImport.SetProgress(status, -1, -1)
            Case "3"
                Me.frmImport.SetProgress(status, -2, -2)
        End Select
    End Sub

    ''' <summary>
    ''' Dispatches on ImportType. An unset ImportType (0) matches no case, so nothing runs and the
    ''' form gets no progress.
    ''' </summary>
    Private Sub ImportDataInternal(ByVal key As String)
        Select Case Me.ImportType
            Case ImportTypes.ContactsFromCSV
                ImportContactsFromCSV()
            Case ImportTypes.ContactsFromExcel
                ImportContactsFromExcel()
            Case ImportTypes.SMSFromCSV
                ImportSMSFromCSV()
            Case ImportTypes.SMSFromExcel
                ImportSMSFromExcel()
            Case ImportTypes.ContactsFromOutlook
                ImportContactsFromOutlook()
            Case ImportTypes.ContactsFromTally
                ImportContactsFromTally()
        End Select
    End Sub

    ''' <summary>
    ''' Columns are taken by position and passed in the same slots that ImportContactsFromExcel
    ''' fills with First Name, Last Name, Mobile, Email and City, so the CSV must keep that column
    ''' order. Appending "" turns DBNull cells into empty strings.
    ''' </summary>
    Public Sub ImportContactsFromCSV()
        Dim adp As Odbc.OdbcDataAdapter, con As OdbcConnection, dr As DataRow, dt As DataTable
        Dim msg As String
        Dim i As Integer

        msg = "Preparing to import"
        t.UpdateUI("0", msg)

        dt = New DataTable
        con = New OdbcConnection(ConStringCSV)
        Try
            ' Database.ActionStart and ActionDone enclose the whole fill and the row loop.
            Database.ActionStart()
            adp = New OdbcDataAdapter(String.Format("Select * from [{0}]", IO.Path.GetFileName(FileName)), con)
            adp.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                msg = String.Format("{0},{1}", i + 1, dt.Rows.Count)
                t.UpdateUI("1", msg)
                dr = dt.Rows(i)
                Contact.Import(dr(0) & "", dr(1) & "", dr(2) & "", dr(3) & "", dr(4) & "", DistributionListId)
            Next
            Database.ActionDone()
            ' A For loop leaves i one past its upper bound, so i equals Rows.Count here. For
            ' example, 40 rows give "40 contacts" and an empty file gives "0 contacts".
            msg = String.Format("{0} contacts imported successfully!", i)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
    End Sub
    Public Sub ImportContactsFromExcel()
        Dim adp As OleDbDataAdapter, con As OleDbConnection, dr As DataRow, dt As DataTable
        Dim msg As String
        Dim i As Integer

        msg = "Preparing to import"
        t.UpdateUI("0", msg)

        dt = New DataTable
        con = New OleDbConnection(ConStringExcel)
        Try
            Database.ActionStart()
            ' A SelectedSection of "Sheet1" becomes the sheet table [Sheet1$].
            adp = New OleDbDataAdapter(String.Format("Select * from [{0}$]", SelectedSection), con)
            adp.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                msg = String.Format("{0},{1}", i + 1, dt.Rows.Count)
                t.UpdateUI("1", msg)
                dr = dt.Rows(i)
                Contact.Import(dr("First Name") & "", dr("Last Name") & "", dr("Mobile") & "", dr("Email") & "", dr("City") & "", DistributionListId)
            Next
            Database.ActionDone()
            msg = String.Format("{0} contacts imported successfully!", i)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
    End Sub
    Public Sub ImportContactsFromTally()
        Dim adp As OdbcDataAdapter, con As OdbcConnection, dr As DataRow, dt As DataTable
        Dim msg As String
        Dim i As Integer

        msg = "Preparing to import"
        t.UpdateUI("0", msg)

        dt = New DataTable
        con = New OdbcConnection(ConStringTally)
        Try
            Database.ActionStart()
            ' Only ledgers whose parent group is Sundry Debtors are read. The ledger name fills
            ' the first-name slot, the fax field fills the mobile slot, and the other slots stay
            ' empty.
            adp = New OdbcDataAdapter(String.Format("Select * from Ledger where [`$Parent`]='{0}'", "Sundry Debtors"), con)
            adp.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                msg = String.Format("{0},{1}", i + 1, dt.Rows.Count)
                t.UpdateUI("1", msg)
                dr = dt.Rows(i)
                Contact.Import(dr("`$Name`") & "", "", dr("`$LedgerFax`") & "", "", "", DistributionListId)
            Next
            Database.ActionDone()
            msg = String.Format("{0} contacts imported successfully!", i)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
    End Sub
    Public Sub ImportContactsFromOutlook()
        Dim O2k As Outlook.Application, c As Outlook.ContactItem, f As Outlook.MAPIFolder
        Dim msg As String
        Dim i As Integer
        msg = "Preparing to import"
        t.UpdateUI("0", msg)
        O2k = New Outlook.Application

        f = Me.ContactFolder
        Try
            Database.ActionStart()
            ' Outlook item collections start at 1, so the loop runs from 1 to Count and the
            ' success message reports i - 1.
            For i = 1 To f.Items.Count
                msg = String.Format("{0},{1}", i, f.Items.Count)
                t.UpdateUI("1", msg)
                c = f.Items(i)
                With c
                    Contact.Import(.FirstName, .LastName, .MobileTelephoneNumber, "", .BusinessAddressCity, DistributionListId)
                End With
            Next
            Database.ActionDone()
            msg = String.Format("{0} contacts imported successfully!", i - 1)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
        ' Reached after success or after a caught error, so the Outlook instance started above is
        ' closed either way.
        O2k.Quit()
    End Sub

    Public Sub ImportSMSFromCSV()
        Dim adp As Odbc.OdbcDataAdapter, con As OdbcConnection, dr As DataRow, dt As DataTable
        Dim msg As String
        Dim i As Integer

        msg = "Preparing to import"
        t.UpdateUI("0", msg)

        dt = New DataTable
        con = New OdbcConnection(ConStringCSV)
        Try
            Database.ActionStart()
            adp = New OdbcDataAdapter(String.Format("Select * from [{0}]", IO.Path.GetFileName(FileName)), con)
            adp.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                msg = String.Format("{0},{1}", i + 1, dt.Rows.Count)
                t.UpdateUI("1", msg)
                dr = dt.Rows(i)
                ' Column 1 is passed before column 0, and the sender settings come from this
                ' object's fields. Both SMS workers use the same column layout.
                Outbox.Import(dr(1) & "", SenderId, dr(0) & "", IsFlash, 4, SMSEncoding, EnableDeliverReport, SenderProfileId)
            Next
            Database.ActionDone()
            msg = String.Format("{0} SMS imported successfully!", i)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
    End Sub
    Public Sub ImportSMSFromExcel()
        Dim adp As OleDbDataAdapter, con As OleDbConnection, dr As DataRow, dt As DataTable
        Dim msg As String
        Dim i As Integer

        msg = "Preparing to import"
        t.UpdateUI("0", msg)

        dt = New DataTable
        con = New OleDbConnection(ConStringExcel)
        Try
            Database.ActionStart()
            adp = New OleDbDataAdapter(String.Format("Select * from [{0}$]", SelectedSection), con)
            adp.Fill(dt)
            For i = 0 To dt.Rows.Count - 1
                msg = String.Format("{0},{1}", i + 1, dt.Rows.Count)
                t.UpdateUI("1", msg)
                dr = dt.Rows(i)
                Outbox.Import(dr(1) & "", SenderId, dr(0) & "", IsFlash, 4, SMSEncoding, EnableDeliverReport, SenderProfileId)
            Next
            Database.ActionDone()
            msg = String.Format("{0} SMS imported successfully!", i)
            t.UpdateUI("2", msg)
        Catch ex As Exception
            t.UpdateUI("3", ex.Message)
        End Try
    End Sub

    Public Shared Sub ImportContactsFromFile(ByVal FileName As String, ByVal DLId As Integer)
        ' Lower-casing makes the extension test case-insensitive. Only names ending in "xls" or
        ' "csv" pass, so a .xlsx file is refused.
        FileName = FileName.ToLower
        If FileName.EndsWith("xls") Or FileName.EndsWith("csv") Then
            If MessageBox.Show("Do you wish to import contacts from Copied File?", "Import", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim cp As New frmCopying
                Dim di As New DataImporter(cp)
                di.FileName = FileName
                If (FileName.EndsWith("csv")) Then
                    di.ImportType = ImportTypes.ContactsFromCSV
                    cp.lblSource.Text = "From: CSV"
                ElseIf FileName.EndsWith("xls") Then
                    di.ImportType = ImportTypes.ContactsFromExcel
                    cp.lblSource.Text = "From: MS Excel"
                End If
                di.DistributionListId = DLId
                ' Files imported this way always read the sheet named Sheet1.
                di.SelectedSection = "Sheet1"
                cp.Show()
                ' Starts the background import and returns at once, with progress shown on the
                ' frmCopying form.
                di.Import()
            End If
        Else
            MessageBox.Show("File format not supported.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Public Shared Sub ImportSMSFromFile(ByVal FileName As String, ByVal SPId As Integer)
        ' An Integer compared with Nothing tests for 0, so a profile id of 0 is rejected.
        If SPId = Nothing Then
            MessageBox.Show("Please, select Sender Profile", "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        FileName = FileName.ToLower
        If FileName.EndsWith("xls") Or FileName.EndsWith("csv") Then
            If MessageBox.Show("Do you wish to import SMS from Copied File?", "Import", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim cp As New frmCopying
                Dim di As New DataImporter(cp)
                di.FileName = FileName
                If (FileName.EndsWith("csv")) Then
                    di.ImportType = ImportTypes.SMSFromCSV
                    cp.lblSource.Text = "From: CSV"
                ElseIf FileName.EndsWith("xls") Then
                    di.ImportType = ImportTypes.SMSFromExcel
                    cp.lblSource.Text = "From: MS Excel"
                End If
                di.SenderProfileId = SPId
                di.SelectedSection = "Sheet1"
                di.IsFlash = False
                di.SenderId = ""
                di.SMSEncoding = Database.SMSEncoding.Octet
                cp.Show()
                di.Import()
            End If
        Else
            MessageBox.Show("File format not supported.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
