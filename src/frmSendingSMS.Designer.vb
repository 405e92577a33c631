<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendingSMS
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

        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.lblCounts = New System.Windows.Forms.Label()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(380, 40)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(10, 8)
        Me.lblTitle.Text = "Sending SMS"
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 1
        '
        'lblProfile
        '
        Me.lblProfile.Location = New System.Drawing.Point(12, 50)
        Me.lblProfile.Size = New System.Drawing.Size(350, 18)
        Me.lblProfile.Text = ""
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 72)
        Me.lblStatus.Size = New System.Drawing.Size(350, 18)
        Me.lblStatus.Text = ""
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TabIndex = 3
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(12, 96)
        Me.pb.Size = New System.Drawing.Size(350, 20)
        Me.pb.Name = "pb"
        Me.pb.TabIndex = 4
        '
        'lblCounts
        '
        Me.lblCounts.Location = New System.Drawing.Point(12, 124)
        Me.lblCounts.Size = New System.Drawing.Size(350, 18)
        Me.lblCounts.Text = ""
        Me.lblCounts.Name = "lblCounts"
        Me.lblCounts.TabIndex = 5
        '
        'lblWait
        '
        Me.lblWait.Location = New System.Drawing.Point(12, 146)
        Me.lblWait.Size = New System.Drawing.Size(350, 18)
        Me.lblWait.Text = ""
        Me.lblWait.Name = "lblWait"
        Me.lblWait.TabIndex = 6
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 176)
        Me.pnlBottom.Size = New System.Drawing.Size(380, 44)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(290, 10)
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 8
        '
        'frmSendingSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 220)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sending SMS"
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblWait)
        Me.Controls.Add(Me.lblCounts)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblProfile)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmSendingSMS"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCounts As System.Windows.Forms.Label
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
