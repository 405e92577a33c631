' Drives a seven-step wizard that collects the settings for a data import and hands them to a
' DataImporter, which reports progress back through SetProgress. Next raises WizardStepValidate
' for the current step; the handler checks input, stores choices on the importer, may cancel the
' move or set JumpTo, and the form then shows the target panel and raises WizardStepArrived so
' that step can fill its controls. Each step left by Next is pushed on mStepsBefore so Back
' retraces skipped steps. ImportType, set at Start, picks which steps, panels and option fields
' take part. The Outlook session opened for folder listing lives until the form closes.
Imports Microsoft.Office.Interop

Public Class frmImportData
    Implements IImporterForm

    ''' <summary>
    ''' The form passes itself as the IImporterForm, so the importer can report progress and
    ''' completion through SetProgress.
    ''' </summary>
    Private Importer As New DataImporter(Me)


#Region "Api Code"
    ''' <summary>
    ''' Validation handlers write the result back into this object: Cancel keeps the wizard on the
    ''' current step, and JumpTo picks a target other than the next step.
    ''' </summary>
    Public Class WizardValidateStepEventArgs
        Inherits System.EventArgs
        Friend ReadOnly StepToValidate As StepNames
        Friend Cancel As Boolean
        Friend JumpTo As StepNames
        Friend Sub New(ByVal vStepToValidate As StepNames, ByVal vCancel As Boolean)
            Me.StepToValidate = vStepToValidate
            Me.Cancel = vCancel
            ' None means "advance to the next step by number".
            Me.JumpTo = StepNames.None
        End Sub
    End Class
    Public Class WizardStepArrivedEventArgs
        Inherits System.EventArgs
        Friend ReadOnly ArrivedStep As StepNames
        Friend Sub New(ByVal vArrivedStep As StepNames)
            Me.ArrivedStep = vArrivedStep
        End Sub
    End Class

    ''' <summary>
    ''' The numeric values matter. Start through Finish are 1 to 7: they index mTitles through
    ''' Choose and name the Panel controls. None (0) only marks "no jump".
    ''' </summary>
    Friend Enum StepNames
        None
        Start
        LocateFile
        LocateSection
        Options
        ConfirmImport
        ImportProgress
        Finish
    End Enum
#End Region

    Public Event WizardStepValidate(ByVal sender As Object, ByVal e As WizardValidateStepEventArgs)
    Public Event WizardStepArrived(ByVal sender As Object, ByVal e As WizardStepArrivedEventArgs)

    Private mCurrentStepIndex As StepNames
    Private mTitles As String() = {"Select File Type to Import", "Locate File", "Locate Source", "Options", "Confirm Import", "Importing...", "Finished!"}
    Private Const StepCount As Integer = 7

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Decorate ends by showing the Start step, so the wizard is ready when the constructor
        ' returns.
        Decorate()

        Me.Icon = My.Resources.SfIcon

    End Sub
    Sub Decorate()
        Me.BackColor = System.Drawing.ColorTranslator.FromHtml("#ffffff")

        Me.pnlTop.BackgroundImage = UIManager.GetSenderTopPanelBackGround
        Me.pnlTop.BackgroundImageLayout = ImageLayout.Stretch

        Me.pnlBottom.BackgroundImage = UIManager.GetBottomPanelBackGround
        Me.pnlBottom.BackgroundImageLayout = ImageLayout.Stretch

        Me.Width = 450
        Me.Height = 250

        Dim _Ctr As Short
        ' Each child of pnlContent is a step panel, so all of them get the same size and overlap
        ' in one place.
        For _Ctr = 0 To Me.pnlContent.Controls.Count - 1 Step 1
            Me.pnlContent.Controls(_Ctr).Width = 434
            Me.pnlContent.Controls(_Ctr).Height = 111
        Next

        ShowStep(StepNames.Start)

    End Sub
    Private Sub InitWizard()
        ShowStep(StepNames.Start)
    End Sub
    ''' <summary>
    ''' Buttons are re-enabled and their labels reset on every step, so changes made for one step,
    ''' such as the "Import" caption, last only until the next ShowStep.
    ''' </summary>
    Private Sub ShowStep(ByVal vStepIndex As StepNames)

        mCurrentStepIndex = vStepIndex

        'Hide All Panels except relevent
        Call HideAllPanels(mCurrentStepIndex)
        'Step Title
        Me.lblStepTitle.Text = Choose(CInt(mCurrentStepIndex), mTitles)
        'Steps Progress
        SetStepLabel(mCurrentStepIndex)
        'Enable All buttons by default
        Me.btnBack.Enabled = True
        ' Choose is 1-based, so Start (1) gets the first title and Finish (7) the last.
        Me.btnNext.Enabled = True
        Me.btnCancel.Enabled = True
        Me.btnCancel.Text = "&Cancel"
        Me.btnNext.Text = "&Next"
        Me.btnBack.Text = "&Back"
        Me.CancelButton = btnCancel


        Select Case mCurrentStepIndex
            Case StepNames.Start
                'Buttons
                Me.btnBack.Enabled = False
            ' On Finish the Cancel button becomes the Finish button and the form's accept button,
            ' so Enter closes the form.
            Case StepNames.Finish
                'Buttons
                Me.btnNext.Visible = False
                Me.btnBack.Visible = False
                Me.btnCancel.Text = "&Finish"
                Me.CancelButton = Nothing
                Me.AcceptButton = btnCancel
        End Select
    End Sub

    Private Sub SetStepLabel(ByVal vStepIndex As StepNames)
    End Sub

    ''' <summary>
    ''' Example: ExceptThis = Options (4) leaves only the control named "Panel4" visible; a step
    ''' with no matching name hides every panel.
    ''' </summary>
    Private Sub HideAllPanels(ByVal ExceptThis As StepNames)
        For _Ctr As Integer = 0 To Me.pnlContent.Controls.Count - 1 Step 1
            If (Me.pnlContent.Controls(_Ctr).Name = "Panel" & CInt(ExceptThis)) Then
                Me.pnlContent.Controls(_Ctr).Visible = True
            Else
                Me.pnlContent.Controls(_Ctr).Visible = False
            End If
        Next
    End Sub

    Private Sub NextStep()
        ' Cancel starts False; only a handler can stop the move.
        Dim _args As New WizardValidateStepEventArgs(mCurrentStepIndex, False)

        RaiseEvent WizardStepValidate(Me, _args)

        If (Not _args.Cancel) Then
            ' Pushed only on a successful move, so a cancelled Next leaves the Back history
            ' unchanged.
            mStepsBefore.Push(mCurrentStepIndex)
            If (Not _args.JumpTo = StepNames.None) Then
                ShowStep(_args.JumpTo)
            Else
                ' The Integer sum becomes a StepNames again; for example LocateFile (2) plus 1
                ' shows LocateSection (3).
                ShowStep(CInt(mCurrentStepIndex) + 1)
            End If
            ' Raised after ShowStep, so handlers see the new mCurrentStepIndex and panel.
            RaiseEvent WizardStepArrived(Me, New WizardStepArrivedEventArgs(mCurrentStepIndex))
        End If
    End Sub


    ' The steps that Next left, latest last.
    Private mStepsBefore As New Stack(Of StepNames)
    Private Sub PreviousStep()
        ' Goes back to the step that Next came from, also when the forward move jumped over steps.
        ShowStep(mStepsBefore.Pop())
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        PreviousStep()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextStep()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmImportData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CantClose is set by StartImport and cleared by SetProgress on completion, so the form
        ' stays open during an import.
        If (CantClose) Then
            e.Cancel = True
            MessageBox.Show("Sorry, form can not be closed while importing data", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf mOutApp IsNot Nothing Then
            ' Only runs if the Outlook folder list was loaded at some point, because mOutApp is
            ' created lazily.
            mOutApp.Quit()
        End If
    End Sub

    Private Sub frmImportData_WizardStepArrived(ByVal sender As Object, ByVal e As WizardStepArrivedEventArgs) Handles Me.WizardStepArrived
        Select Case e.ArrivedStep
            ' ShowStep has already set Next to "&Next"; this caption lasts only while
            ' ConfirmImport is shown.
            Case StepNames.ConfirmImport
                If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromTally) Then
                    Me.lblTallyConfirm.Visible = True
                Else
                    Me.lblTallyConfirm.Visible = False
                End If

                Me.btnNext.Text = "Import"
            Case StepNames.LocateSection
                If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromOutlook) Then
                    Me.tvOutlookFolders.Visible = True
                    Me.ddlSelectSheet.Visible = False

                    ' Reloads the whole folder tree on each arrival, so the list is current after
                    ' going Back and returning.
                    Me.Cursor = Cursors.WaitCursor
                    ListOutlookContactFolders()
                    Me.Cursor = Cursors.Default
                Else
                    Me.tvOutlookFolders.Visible = False
                    Me.ddlSelectSheet.Visible = True
                End If

        End Select
    End Sub

    Private Sub frmImportData_WizardStepValidate(ByVal sender As Object, ByVal e As WizardValidateStepEventArgs) Handles Me.WizardStepValidate
        Select Case e.StepToValidate
            ' PrepareForLocateFile sets ImportType from the list choice, so the jump checks below
            ' depend on it running first.
            Case StepNames.Start
                If (Me.lstFileTypes.SelectedIndex = -1) Then
                    MessageBox.Show("Please, select a Source File Type", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                Else
                    'Prepare for Locate File
                    PrepareForLocateFile()

                    'Step Jump
                    If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromOutlook) Then
                        ' Outlook needs no file, so LocateFile is skipped; Back still returns to
                        ' Start through mStepsBefore.
                        e.JumpTo = StepNames.LocateSection
                    ElseIf (Importer.ImportType = DataImporter.ImportTypes.ContactsFromTally) Then
                        ' ContactsFromTally goes straight to ConfirmImport, skipping the file,
                        ' source and options steps.
                        e.JumpTo = StepNames.ConfirmImport
                    End If

                End If
            Case StepNames.LocateFile
                If (Me.txtFileName.Text.Length = 0) Then
                    MessageBox.Show("Please, locate a Source File", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                ElseIf (Not IO.File.Exists(Me.txtFileName.Text)) Then
                    MessageBox.Show("File does not exists. Please locate another.", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Opens the file dialog at once, but the move is still cancelled, so the user
                    ' must press Next again after picking a file.
                    btnBrowserFile_Click(btnBrowserFile, EventArgs.Empty)
                    e.Cancel = True
                End If

                If (e.Cancel = False) Then
                    'set file name
                    Importer.FileName = Me.txtFileName.Text

                    'Step Jump
                    If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromCSV Or Importer.ImportType = DataImporter.ImportTypes.SMSFromCSV) Then
                        'Prepare Options Data
                        PrepareOptions()
                        ' CSV has no sheet or folder to pick, so LocateSection is skipped; the
                        ' other file types advance to LocateSection after their sheet list is
                        ' loaded.
                        e.JumpTo = StepNames.Options
                    Else
                        'Prepare for Locate Section
                        PrepareForLocateSection()
                    End If

                End If
            Case StepNames.LocateSection
                If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromExcel Or Importer.ImportType = DataImporter.ImportTypes.SMSFromExcel) Then
                    If (Me.ddlSelectSheet.SelectedIndex = -1) Then
                        MessageBox.Show("Please, Select Excel Sheet.", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                    Else
                        'Prepare Options Data
                        PrepareOptions()
                    End If
                ElseIf (Importer.ImportType = DataImporter.ImportTypes.ContactsFromOutlook) Then
                    If (Me.tvOutlookFolders.SelectedNode Is Nothing) Then
                        MessageBox.Show("Please, Select a Contact Folder.", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                    Else
                        ' The node Tag holds the MAPIFolder set by AddNode, so the importer
                        ' receives the folder object itself, not its name.
                        Importer.ContactFolder = Me.tvOutlookFolders.SelectedNode.Tag

                        'Prepare Options Data
                        PrepareOptions()
                    End If
                End If
            Case StepNames.Options
                ' ValidateOpions both checks the options and copies them onto the importer.
                e.Cancel = (Not ValidateOpions())
            Case StepNames.ConfirmImport
                ' The import starts during validation; with Cancel left False, NextStep then moves
                ' on to ImportProgress.
                StartImport()
        End Select
    End Sub

    ' The folders kept in the tree belong to this application, so it is quit when the form closes.
    Private mOutApp As Outlook.Application
    Public Sub ListOutlookContactFolders()
        ' Created once and reused on later visits to LocateSection.
        If mOutApp Is Nothing Then mOutApp = New Outlook.Application

        tvOutlookFolders.Nodes.Clear()

        ' The tree is rooted at the session's default Contacts folder, so only that folder and its
        ' subfolders can be chosen.
        LoadNode(Nothing, mOutApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts))

        tvOutlookFolders.ExpandAll()
    End Sub

    Private Function LoadNode(ByVal n As TreeNode, ByVal f As Outlook.MAPIFolder) As Windows.Forms.TreeNode
        Dim _tn As TreeNode
        _tn = AddNode(n, f)
        ' Outlook's Folders collection is 1-based, hence 1 To Count; recursion loads subfolders
        ' depth-first to any depth.
        For i As Integer = 1 To f.Folders.Count
            LoadNode(_tn, f.Folders.Item(i))
        Next
        Return _tn
    End Function

    Private Function AddNode(ByVal tn As TreeNode, ByVal f As Outlook.MAPIFolder) As Windows.Forms.TreeNode
        Dim n As New TreeNode
        n.Text = f.Name
        n.Tag = f
        ' A Nothing parent marks the root, which goes straight into the TreeView.
        If tn Is Nothing Then
            tvOutlookFolders.Nodes.Add(n)
            n.Expand()
        Else
            tn.Nodes.Add(n)
        End If
        Return n
    End Function

    Public Sub PrepareForLocateFile()
        ' The list positions map to import types in this fixed order; reordering lstFileTypes
        ' items would change which type is chosen.
        Select Case lstFileTypes.SelectedIndex
            Case 0
                Importer.ImportType = DataImporter.ImportTypes.ContactsFromCSV
                ofd.Filter = "CSV Files|*.csv|Text Files|*.txt"
            Case 1
                Importer.ImportType = DataImporter.ImportTypes.ContactsFromExcel
                ofd.Filter = "MS Excel Sheet 2000-2003|*.xls|MS Excel Sheet 2007|*.xlsx"
            Case 2
                ' The Tally and Outlook types leave the filter unchanged because no file is picked
                ' for them.
                Importer.ImportType = DataImporter.ImportTypes.ContactsFromTally
            Case 3
                Importer.ImportType = DataImporter.ImportTypes.ContactsFromOutlook
            Case 4
                Importer.ImportType = DataImporter.ImportTypes.SMSFromCSV
                ofd.Filter = "CSV Files|*.csv|Text Files|*.txt"
            Case 5
                Importer.ImportType = DataImporter.ImportTypes.SMSFromExcel
                ofd.Filter = "MS Excel Sheet 2000-2003|*.xls|MS Excel Sheet|*.xlsx"
        End Select

        ofd.Title = "Locate File to Import"
        ' Clearing the previous name keeps a file chosen for another type from showing up as the
        ' default.
        ofd.FileName = ""

    End Sub

    Public Sub PrepareForLocateSection()
        Dim _Sections As List(Of String)
        Dim _Ctr As Short
        Select Case Importer.ImportType
            Case DataImporter.ImportTypes.ContactsFromExcel, DataImporter.ImportTypes.SMSFromExcel
                ' The importer reads the section names from Importer.FileName, which the
                ' LocateFile handler sets just before calling this.
                _Sections = Importer.GetSections
                ' Cleared first so returning to this step does not duplicate sheet names.
                Me.ddlSelectSheet.Items.Clear()
                For _Ctr = 0 To _Sections.Count - 1 Step 1
                    Me.ddlSelectSheet.Items.Add(_Sections(_Ctr))
                Next
            Case DataImporter.ImportTypes.ContactsFromOutlook
                'MAY NOT BE NEEDED
        End Select
    End Sub

    Public Sub PrepareOptions()
        If (Importer.ImportType = DataImporter.ImportTypes.ContactsFromExcel Or Importer.ImportType = DataImporter.ImportTypes.SMSFromExcel) Then
            ' Assumes a sheet is selected, which the LocateSection check ensures before this is
            ' called.
            Importer.SelectedSection = Me.ddlSelectSheet.SelectedItem.ToString
        End If

        Select Case Importer.ImportType
            Case DataImporter.ImportTypes.ContactsFromCSV, DataImporter.ImportTypes.ContactsFromExcel, DataImporter.ImportTypes.ContactsFromOutlook, DataImporter.ImportTypes.ContactsFromTally
                Me.pnlContactOptions.Visible = True
                Me.pnlSMSOptions.Visible = False
                'Distribution List
                dvDL = SMSFrenzy.DistributionList.GetAll.DefaultView
                Me.lstDistributionList.Items.Clear()
                ' Item 0 is the all-contacts choice, so list index i greater than 0 maps to dvDL
                ' row i minus 1, as ValidateOpions relies on.
                Me.lstDistributionList.Items.Add("Show All Contacts")
                Dim _Ctr As Integer
                For _Ctr = 0 To dvDL.Count - 1 Step 1
                    Me.lstDistributionList.Items.Add(dvDL.Item(_Ctr).Item("Name"))
                Next
                ' Preselecting item 0 makes "Show All Contacts" the default.
                Me.lstDistributionList.SelectedIndex = 0
            Case DataImporter.ImportTypes.SMSFromCSV, DataImporter.ImportTypes.SMSFromExcel
                Me.pnlContactOptions.Visible = False
                Me.pnlSMSOptions.Visible = True
                '----------------------------------------
                PopulateSenderProfiles()
                '----------------------------------------
                Me.lstSMSEncoding.SelectedIndex = 0
        End Select
    End Sub
    Dim dvDL As DataView
    Dim dvSenders As DataView
    ''' <summary>
    ''' Maps each sender list index to its row in dvSenders, because only some rows are listed.
    ''' </summary>
    Dim mSenderRows As New List(Of Integer)

    Public Sub PopulateSenderProfiles()
        dvSenders = New DataView(SenderProfiles.AllItemsInMemory)
        Me.lstSMSSenderProfiles.Items.Clear()
        mSenderRows.Clear()
        Dim _Ctr As Integer
        Dim _Dr As DataRow
        For _Ctr = 0 To dvSenders.Count - 1 Step 1
            _Dr = dvSenders.Item(_Ctr).Row
            ' Example: rows of Type 1, 2 and 3 list two entries and give mSenderRows = {0, 2}, so
            ' list index 1 reads row 2.
            If (_Dr.Item("Type") = 1) Then
                'GSM
                Me.lstSMSSenderProfiles.Items.Add(String.Format("{0}({1}) - GSM", _Dr.Item("SenderId"), _Dr.Item("Name")))
                mSenderRows.Add(_Ctr)
            ElseIf _Dr.Item("Type") = 3 Then
                'Http
                Me.lstSMSSenderProfiles.Items.Add(String.Format("{0}({1}) - HTTP", _Dr.Item("SenderId"), _Dr.Item("Name")))
                mSenderRows.Add(_Ctr)
            End If
        Next
        ' Leaves no selection when no profile qualifies, which ValidateOpions then reports.
        If (Me.lstSMSSenderProfiles.Items.Count > 0) Then Me.lstSMSSenderProfiles.SelectedIndex = 0
    End Sub
    Public Function ValidateOpions() As Boolean
        Select Case Importer.ImportType
            Case DataImporter.ImportTypes.ContactsFromCSV, DataImporter.ImportTypes.ContactsFromExcel, DataImporter.ImportTypes.ContactsFromOutlook, DataImporter.ImportTypes.ContactsFromTally
                If (Me.lstDistributionList.SelectedIndex < 0) Then
                    MessageBox.Show("Please, Select Distribution List.", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                ElseIf Me.lstDistributionList.SelectedIndex = 0 Then
                    'All Contacts
                    Importer.DistributionListId = 0
                Else
                    Importer.DistributionListId = dvDL.Item(Me.lstDistributionList.SelectedIndex - 1).Item("Id")
                End If
                Return True
            Case DataImporter.ImportTypes.SMSFromCSV, DataImporter.ImportTypes.SMSFromExcel
                Importer.IsFlash = Me.chkSMSIsFlash.Checked
                Importer.EnableDeliverReport = Me.chkSMSDeliveryReport.Checked
                ' The encoding is passed as the list index, so the lstSMSEncoding item order must
                ' match what the importer expects.
                Importer.SMSEncoding = Me.lstSMSEncoding.SelectedIndex
                If (Me.lstSMSSenderProfiles.SelectedIndex < 0) Then
                    MessageBox.Show("Please, Select Sender Profile.", "Import Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
                ' Goes through mSenderRows because list indexes and view rows differ once
                ' non-matching profiles are skipped.
                Importer.SenderProfileId = dvSenders.Item(mSenderRows(Me.lstSMSSenderProfiles.SelectedIndex)).Item("ProfileId")
                Importer.SenderId = dvSenders.Item(mSenderRows(Me.lstSMSSenderProfiles.SelectedIndex)).Item("SenderId")
                Return True
        End Select
    End Function

    Private CantClose As Boolean = False

    Public Sub StartImport()
        ' All buttons are disabled so the wizard cannot move or be cancelled mid-import;
        ' SetProgress re-enables them.
        btnNext.Enabled = False
        btnBack.Enabled = False
        btnCancel.Enabled = False

        'Disable From Closing
        CantClose = True

        Importer.Import()
    End Sub

    Private Sub btnBrowserFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowserFile.Click
        ' Only an OK result changes the text box; cancelling keeps the previous path.
        If (ofd.ShowDialog = Windows.Forms.DialogResult.OK) Then
            txtFileName.Text = ofd.FileName
        End If
    End Sub

    Private Sub lstFileTypes_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFileTypes.MouseDoubleClick
        ' A double-click on a file type acts like Next, running the same Start validation.
        btnNext_Click(btnNext, EventArgs.Empty)
    End Sub

    Public Sub SetProgress(ByVal Title As String, ByVal Index As Integer, ByVal Max As Integer) Implements IImporterForm.SetProgress
        ' Index 0 with Max 0 updates only the label text, without touching the progress bar.
        If Index = 0 And Max = 0 Then
            'Show Indefinate Progress
            Me.lblImporting.Text = Title
        ElseIf Index <= -1 Then
            btnNext.Enabled = True
            btnBack.Enabled = True
            btnCancel.Enabled = True

            'Enable From Closing
            CantClose = False
            Me.lblImporting.Text = Title
            Me.lblResult.Text = Title
            ' Triggers the normal Next path, which moves the wizard on from the current step.
            btnNext_Click(btnNext, EventArgs.Empty)

            If (Index = -2) Then
                ' Set after the step change, so it overrides the title ShowStep just wrote.
                Me.lblStepTitle.Text = "Ooops!"
            End If
        Else
            'Show Definate Progress
            Me.pb.Minimum = 0
            Me.pb.Maximum = Max
            Me.pb.Value = Index
            ' Example: Index 30 and Max 120 fill a quarter of the bar and show "Importing 30 of
            ' 120".
            Me.lblImporting.Text = String.Format("Importing {0} of {1}", Index, Max)
        End If
    End Sub
End Class
