<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStepTitle = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstFileTypes = New System.Windows.Forms.ListBox
        Me.pnlContent = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnBrowserFile = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblSelectSheet = New System.Windows.Forms.Label
        Me.ddlSelectSheet = New System.Windows.Forms.ComboBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblTallyConfirm = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblImporting = New System.Windows.Forms.Label
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lblResult = New System.Windows.Forms.Label
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lstDistributionList = New System.Windows.Forms.ComboBox
        Me.pnlContactOptions = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlSMSOptions = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstSMSEncoding = New System.Windows.Forms.ComboBox
        Me.chkSMSIsFlash = New System.Windows.Forms.CheckBox
        Me.chkSMSDeliveryReport = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstSMSSenderProfiles = New System.Windows.Forms.ComboBox
        Me.tvOutlookFolders = New System.Windows.Forms.TreeView
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlContactOptions.SuspendLayout()
        Me.pnlSMSOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStepTitle
        '
        Me.lblStepTitle.AutoSize = True
        Me.lblStepTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblStepTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStepTitle.ForeColor = System.Drawing.Color.White
        Me.lblStepTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblStepTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblStepTitle.Name = "lblStepTitle"
        Me.lblStepTitle.Size = New System.Drawing.Size(94, 20)
        Me.lblStepTitle.TabIndex = 14
        Me.lblStepTitle.Text = "Import Data"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblStepTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(434, 50)
        Me.pnlTop.TabIndex = 4
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnBack)
        Me.pnlBottom.Controls.Add(Me.btnNext)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 178)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(434, 50)
        Me.pnlBottom.TabIndex = 5
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(77, 11)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(100, 28)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(218, 11)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(100, 28)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "&Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(322, 11)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstFileTypes)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(434, 111)
        Me.Panel1.TabIndex = 0
        '
        'lstFileTypes
        '
        Me.lstFileTypes.FormattingEnabled = True
        Me.lstFileTypes.Items.AddRange(New Object() {"Import Contacts from Comma Separated(.csv)", "Import Contacts from Microsoft Excel Worksheet(.xls,xlsx)", "Import Contacts from Tally Software", "Import Contacts from Microsoft Outlook", "Import SMS Messages from Comma Separated(.csv)", "Import SMS Messages from Microsoft Excel Worksheet(.xls,xlsx)"})
        Me.lstFileTypes.Location = New System.Drawing.Point(8, 8)
        Me.lstFileTypes.Name = "lstFileTypes"
        Me.lstFileTypes.Size = New System.Drawing.Size(418, 95)
        Me.lstFileTypes.TabIndex = 2
        '
        'pnlContent
        '
        Me.pnlContent.AutoScroll = True
        Me.pnlContent.Controls.Add(Me.Panel1)
        Me.pnlContent.Controls.Add(Me.Panel2)
        Me.pnlContent.Controls.Add(Me.Panel3)
        Me.pnlContent.Controls.Add(Me.Panel4)
        Me.pnlContent.Controls.Add(Me.Panel5)
        Me.pnlContent.Controls.Add(Me.Panel6)
        Me.pnlContent.Controls.Add(Me.Panel7)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(0, 50)
        Me.pnlContent.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(434, 128)
        Me.pnlContent.TabIndex = 6
        Me.pnlContent.WrapContents = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnBrowserFile)
        Me.Panel2.Controls.Add(Me.txtFileName)
        Me.Panel2.Location = New System.Drawing.Point(434, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(434, 111)
        Me.Panel2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please, click on browse to select a Source File"
        '
        'btnBrowserFile
        '
        Me.btnBrowserFile.Location = New System.Drawing.Point(343, 33)
        Me.btnBrowserFile.Name = "btnBrowserFile"
        Me.btnBrowserFile.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowserFile.TabIndex = 1
        Me.btnBrowserFile.Text = "Browse..."
        Me.btnBrowserFile.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(8, 33)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(329, 20)
        Me.txtFileName.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tvOutlookFolders)
        Me.Panel3.Controls.Add(Me.lblSelectSheet)
        Me.Panel3.Controls.Add(Me.ddlSelectSheet)
        Me.Panel3.Location = New System.Drawing.Point(868, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel3.Size = New System.Drawing.Size(434, 111)
        Me.Panel3.TabIndex = 2
        '
        'lblSelectSheet
        '
        Me.lblSelectSheet.AutoSize = True
        Me.lblSelectSheet.Location = New System.Drawing.Point(16, 10)
        Me.lblSelectSheet.Name = "lblSelectSheet"
        Me.lblSelectSheet.Size = New System.Drawing.Size(71, 13)
        Me.lblSelectSheet.TabIndex = 1
        Me.lblSelectSheet.Text = "Select Sheet:"
        '
        'ddlSelectSheet
        '
        Me.ddlSelectSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlSelectSheet.FormattingEnabled = True
        Me.ddlSelectSheet.Location = New System.Drawing.Point(19, 28)
        Me.ddlSelectSheet.Name = "ddlSelectSheet"
        Me.ddlSelectSheet.Size = New System.Drawing.Size(395, 21)
        Me.ddlSelectSheet.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblTallyConfirm)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Location = New System.Drawing.Point(1736, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(434, 111)
        Me.Panel5.TabIndex = 3
        '
        'lblTallyConfirm
        '
        Me.lblTallyConfirm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTallyConfirm.Location = New System.Drawing.Point(8, 63)
        Me.lblTallyConfirm.Name = "lblTallyConfirm"
        Me.lblTallyConfirm.Size = New System.Drawing.Size(416, 40)
        Me.lblTallyConfirm.TabIndex = 1
        Me.lblTallyConfirm.Text = "Warning: Make sure that Tally is open. If not then please, keep Tally open."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(416, 33)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Wizard will now start importing data from source file. If you wish to continue pl" & _
            "ease, Click on Import button."
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblImporting)
        Me.Panel6.Controls.Add(Me.pb)
        Me.Panel6.Location = New System.Drawing.Point(2170, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(434, 111)
        Me.Panel6.TabIndex = 4
        '
        'lblImporting
        '
        Me.lblImporting.AutoSize = True
        Me.lblImporting.Location = New System.Drawing.Point(12, 36)
        Me.lblImporting.Name = "lblImporting"
        Me.lblImporting.Size = New System.Drawing.Size(50, 13)
        Me.lblImporting.TabIndex = 1
        Me.lblImporting.Text = "Importing"
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(11, 56)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(410, 23)
        Me.pb.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lblResult)
        Me.Panel7.Location = New System.Drawing.Point(2604, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel7.Size = New System.Drawing.Size(434, 111)
        Me.Panel7.TabIndex = 5
        '
        'lblResult
        '
        Me.lblResult.Location = New System.Drawing.Point(13, 8)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(409, 71)
        Me.lblResult.TabIndex = 0
        Me.lblResult.Text = "Data imported Successfully!"
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pnlSMSOptions)
        Me.Panel4.Controls.Add(Me.pnlContactOptions)
        Me.Panel4.Location = New System.Drawing.Point(1302, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(434, 111)
        Me.Panel4.TabIndex = 6
        '
        'lstDistributionList
        '
        Me.lstDistributionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDistributionList.FormattingEnabled = True
        Me.lstDistributionList.Location = New System.Drawing.Point(14, 28)
        Me.lstDistributionList.Name = "lstDistributionList"
        Me.lstDistributionList.Size = New System.Drawing.Size(319, 21)
        Me.lstDistributionList.TabIndex = 0
        '
        'pnlContactOptions
        '
        Me.pnlContactOptions.Controls.Add(Me.Label3)
        Me.pnlContactOptions.Controls.Add(Me.lstDistributionList)
        Me.pnlContactOptions.Location = New System.Drawing.Point(8, 6)
        Me.pnlContactOptions.Name = "pnlContactOptions"
        Me.pnlContactOptions.Size = New System.Drawing.Size(406, 95)
        Me.pnlContactOptions.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Select Distribution List:"
        '
        'pnlSMSOptions
        '
        Me.pnlSMSOptions.Controls.Add(Me.Label5)
        Me.pnlSMSOptions.Controls.Add(Me.lstSMSSenderProfiles)
        Me.pnlSMSOptions.Controls.Add(Me.chkSMSDeliveryReport)
        Me.pnlSMSOptions.Controls.Add(Me.chkSMSIsFlash)
        Me.pnlSMSOptions.Controls.Add(Me.Label4)
        Me.pnlSMSOptions.Controls.Add(Me.lstSMSEncoding)
        Me.pnlSMSOptions.Location = New System.Drawing.Point(10, 7)
        Me.pnlSMSOptions.Name = "pnlSMSOptions"
        Me.pnlSMSOptions.Size = New System.Drawing.Size(406, 104)
        Me.pnlSMSOptions.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Encoding:"
        '
        'lstSMSEncoding
        '
        Me.lstSMSEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSMSEncoding.FormattingEnabled = True
        Me.lstSMSEncoding.Items.AddRange(New Object() {"7 Bit", "8 Bit", "Unicode"})
        Me.lstSMSEncoding.Location = New System.Drawing.Point(84, 7)
        Me.lstSMSEncoding.Name = "lstSMSEncoding"
        Me.lstSMSEncoding.Size = New System.Drawing.Size(109, 21)
        Me.lstSMSEncoding.TabIndex = 0
        '
        'chkSMSIsFlash
        '
        Me.chkSMSIsFlash.AutoSize = True
        Me.chkSMSIsFlash.Location = New System.Drawing.Point(84, 84)
        Me.chkSMSIsFlash.Name = "chkSMSIsFlash"
        Me.chkSMSIsFlash.Size = New System.Drawing.Size(77, 17)
        Me.chkSMSIsFlash.TabIndex = 2
        Me.chkSMSIsFlash.Text = "Flash SMS"
        Me.chkSMSIsFlash.UseVisualStyleBackColor = True
        '
        'chkSMSDeliveryReport
        '
        Me.chkSMSDeliveryReport.AutoSize = True
        Me.chkSMSDeliveryReport.Location = New System.Drawing.Point(84, 61)
        Me.chkSMSDeliveryReport.Name = "chkSMSDeliveryReport"
        Me.chkSMSDeliveryReport.Size = New System.Drawing.Size(135, 17)
        Me.chkSMSDeliveryReport.TabIndex = 3
        Me.chkSMSDeliveryReport.Text = "Enable Delivery Report"
        Me.chkSMSDeliveryReport.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Sender Profile:"
        '
        'lstSMSSenderProfiles
        '
        Me.lstSMSSenderProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstSMSSenderProfiles.FormattingEnabled = True
        Me.lstSMSSenderProfiles.Location = New System.Drawing.Point(84, 34)
        Me.lstSMSSenderProfiles.Name = "lstSMSSenderProfiles"
        Me.lstSMSSenderProfiles.Size = New System.Drawing.Size(157, 21)
        Me.lstSMSSenderProfiles.TabIndex = 4
        '
        'tvOutlookFolders
        '
        Me.tvOutlookFolders.Location = New System.Drawing.Point(19, 28)
        Me.tvOutlookFolders.Name = "tvOutlookFolders"
        Me.tvOutlookFolders.Size = New System.Drawing.Size(363, 80)
        Me.tvOutlookFolders.TabIndex = 2
        '
        'frmImportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 228)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Data"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlContactOptions.ResumeLayout(False)
        Me.pnlContactOptions.PerformLayout()
        Me.pnlSMSOptions.ResumeLayout(False)
        Me.pnlSMSOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStepTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlContent As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lstFileTypes As System.Windows.Forms.ListBox
    Friend WithEvents btnBrowserFile As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSelectSheet As System.Windows.Forms.Label
    Friend WithEvents ddlSelectSheet As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTallyConfirm As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblImporting As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lstDistributionList As System.Windows.Forms.ComboBox
    Friend WithEvents pnlContactOptions As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlSMSOptions As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstSMSEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents chkSMSIsFlash As System.Windows.Forms.CheckBox
    Friend WithEvents chkSMSDeliveryReport As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstSMSSenderProfiles As System.Windows.Forms.ComboBox
    Friend WithEvents tvOutlookFolders As System.Windows.Forms.TreeView

End Class
