<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageAutoText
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
        Me.btncClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstList = New System.Windows.Forms.ListBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAlternateText = New SMSFrenzy.vTextBox
        Me.txtRawData = New SMSFrenzy.vTextBox
        Me.txtTitle = New SMSFrenzy.vTextBox
        Me.lstRawData = New System.Windows.Forms.ComboBox
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btncClose
        '
        Me.btncClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncClose.Location = New System.Drawing.Point(577, 11)
        Me.btncClose.Margin = New System.Windows.Forms.Padding(2)
        Me.btncClose.Name = "btncClose"
        Me.btncClose.Size = New System.Drawing.Size(100, 28)
        Me.btncClose.TabIndex = 0
        Me.btncClose.Text = "&Close"
        Me.btncClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(396, 200)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(396, 173)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(2)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 10
        Me.btnUpdate.Text = "&Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(396, 121)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "&Add New"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstList
        '
        Me.lstList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstList.FormattingEnabled = True
        Me.lstList.IntegralHeight = False
        Me.lstList.Location = New System.Drawing.Point(476, 60)
        Me.lstList.Name = "lstList"
        Me.lstList.Size = New System.Drawing.Size(200, 355)
        Me.lstList.TabIndex = 12
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 9)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(160, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Manage AutoText"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btncClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 422)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(688, 50)
        Me.pnlBottom.TabIndex = 13
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(396, 94)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "&Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(366, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "-Title can be anything that will help you recognizing the AutoText. As for repres" & _
            "enting fullname of Contact you can have Full Name as Title."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(366, 40)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "-Raw Data is the Name of  a Field, you wish to fetch from database, enclosed in a" & _
            "ngle brackets. As, <FirstName>, <LastName>."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 40)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "-Alernate Text is used when Recepient is not from the database(Major cases when yo" & _
            "u add mobile numbers directly)."
        '
        'txtAlternateText
        '
        Me.txtAlternateText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAlternateText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlternateText.Location = New System.Drawing.Point(12, 258)
        Me.txtAlternateText.Name = "txtAlternateText"
        Me.txtAlternateText.Size = New System.Drawing.Size(366, 26)
        Me.txtAlternateText.TabIndex = 6
        Me.txtAlternateText.WaterMarkText = "Enter Alternate Text"
        '
        'txtRawData
        '
        Me.txtRawData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRawData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRawData.Location = New System.Drawing.Point(12, 170)
        Me.txtRawData.Name = "txtRawData"
        Me.txtRawData.Size = New System.Drawing.Size(366, 26)
        Me.txtRawData.TabIndex = 4
        Me.txtRawData.WaterMarkText = "Enter Raw Data"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(12, 60)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(366, 26)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.WaterMarkText = "Enter Title"
        '
        'lstRawData
        '
        Me.lstRawData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRawData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstRawData.FormattingEnabled = True
        Me.lstRawData.Location = New System.Drawing.Point(194, 143)
        Me.lstRawData.Name = "lstRawData"
        Me.lstRawData.Size = New System.Drawing.Size(184, 21)
        Me.lstRawData.TabIndex = 3
        '
        'frmManageAutoText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncClose
        Me.ClientSize = New System.Drawing.Size(688, 472)
        Me.Controls.Add(Me.lstRawData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAlternateText)
        Me.Controls.Add(Me.txtRawData)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lstList)
        Me.Controls.Add(Me.txtTitle)
        Me.Name = "frmManageAutoText"
        Me.Text = "Manage AutoText"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btncClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstList As System.Windows.Forms.ListBox
    Friend WithEvents txtTitle As SMSFrenzy.vTextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtRawData As SMSFrenzy.vTextBox
    Friend WithEvents txtAlternateText As SMSFrenzy.vTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstRawData As System.Windows.Forms.ComboBox
End Class
