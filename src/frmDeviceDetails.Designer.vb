<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceDetails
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
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblSenderId = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(360, 40)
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
        Me.lblTitle.Text = "Device Details"
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 1
        '
        'lblProfile
        '
        Me.lblProfile.Location = New System.Drawing.Point(12, 52)
        Me.lblProfile.Size = New System.Drawing.Size(330, 18)
        Me.lblProfile.Text = ""
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.TabIndex = 2
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(12, 74)
        Me.lblPort.Size = New System.Drawing.Size(330, 18)
        Me.lblPort.Text = ""
        Me.lblPort.Name = "lblPort"
        Me.lblPort.TabIndex = 3
        '
        'lblSenderId
        '
        Me.lblSenderId.Location = New System.Drawing.Point(12, 96)
        Me.lblSenderId.Size = New System.Drawing.Size(330, 18)
        Me.lblSenderId.Text = ""
        Me.lblSenderId.Name = "lblSenderId"
        Me.lblSenderId.TabIndex = 4
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnDisconnect)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 126)
        Me.pnlBottom.Size = New System.Drawing.Size(360, 44)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.TabIndex = 5
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDisconnect.Location = New System.Drawing.Point(180, 10)
        Me.btnDisconnect.Size = New System.Drawing.Size(80, 26)
        Me.btnDisconnect.Text = "&Disconnect"
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(270, 10)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Text = "&Close"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 7
        '
        'frmDeviceDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 170)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Device Details"
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblSenderId)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.lblProfile)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmDeviceDetails"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblSenderId As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
