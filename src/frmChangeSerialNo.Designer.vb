<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeSerialNo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.txtSrNo1 = New System.Windows.Forms.TextBox()
        Me.txtSrNo2 = New System.Windows.Forms.TextBox()
        Me.txtSrNo3 = New System.Windows.Forms.TextBox()
        Me.txtSrNo4 = New System.Windows.Forms.TextBox()
        Me.txtSrNo5 = New System.Windows.Forms.TextBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Enter New Serial No:"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 146)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(397, 40)
        Me.pnlBottom.TabIndex = 11
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(314, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(397, 40)
        Me.pnlTop.TabIndex = 12
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(18, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(216, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Change Product Serial No"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(233, 7)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 25)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtSrNo1
        '
        Me.txtSrNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrNo1.Location = New System.Drawing.Point(12, 87)
        Me.txtSrNo1.MaxLength = 5
        Me.txtSrNo1.Name = "txtSrNo1"
        Me.txtSrNo1.Size = New System.Drawing.Size(70, 23)
        Me.txtSrNo1.TabIndex = 14
        '
        'txtSrNo2
        '
        Me.txtSrNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrNo2.Location = New System.Drawing.Point(88, 87)
        Me.txtSrNo2.MaxLength = 5
        Me.txtSrNo2.Name = "txtSrNo2"
        Me.txtSrNo2.Size = New System.Drawing.Size(70, 23)
        Me.txtSrNo2.TabIndex = 15
        '
        'txtSrNo3
        '
        Me.txtSrNo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrNo3.Location = New System.Drawing.Point(164, 87)
        Me.txtSrNo3.MaxLength = 5
        Me.txtSrNo3.Name = "txtSrNo3"
        Me.txtSrNo3.Size = New System.Drawing.Size(70, 23)
        Me.txtSrNo3.TabIndex = 16
        '
        'txtSrNo4
        '
        Me.txtSrNo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrNo4.Location = New System.Drawing.Point(240, 87)
        Me.txtSrNo4.MaxLength = 5
        Me.txtSrNo4.Name = "txtSrNo4"
        Me.txtSrNo4.Size = New System.Drawing.Size(70, 23)
        Me.txtSrNo4.TabIndex = 17
        '
        'txtSrNo5
        '
        Me.txtSrNo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrNo5.Location = New System.Drawing.Point(316, 87)
        Me.txtSrNo5.MaxLength = 5
        Me.txtSrNo5.Name = "txtSrNo5"
        Me.txtSrNo5.Size = New System.Drawing.Size(70, 23)
        Me.txtSrNo5.TabIndex = 18
        '
        'frmChangeSerialNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(397, 186)
        Me.Controls.Add(Me.txtSrNo5)
        Me.Controls.Add(Me.txtSrNo4)
        Me.Controls.Add(Me.txtSrNo3)
        Me.Controls.Add(Me.txtSrNo2)
        Me.Controls.Add(Me.txtSrNo1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangeSerialNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change Product Serial No"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtSrNo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSrNo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSrNo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSrNo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSrNo5 As System.Windows.Forms.TextBox
End Class
