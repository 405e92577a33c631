<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboard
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.pnlTodays = New System.Windows.Forms.FlowLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbnBirthDay = New System.Windows.Forms.LinkLabel
        Me.lbnAnniversay = New System.Windows.Forms.LinkLabel
        Me.pnlTomorows = New System.Windows.Forms.FlowLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbnBDTM = New System.Windows.Forms.LinkLabel
        Me.lbnADTM = New System.Windows.Forms.LinkLabel
        Me.pnlForgot = New System.Windows.Forms.FlowLayoutPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbnTillDateSMS = New System.Windows.Forms.LinkLabel
        Me.pnlPayments = New System.Windows.Forms.FlowLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbnTodaysReciepts = New System.Windows.Forms.LinkLabel
        Me.lbnTodaysPayments = New System.Windows.Forms.LinkLabel
        Me.lbnThisMonthReciept = New System.Windows.Forms.LinkLabel
        Me.lbnThisMonthPayments = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lbnCreateSenderProfile = New System.Windows.Forms.LinkLabel
        Me.lbnComposeSMS = New System.Windows.Forms.LinkLabel
        Me.lbnSendSMS = New System.Windows.Forms.LinkLabel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.pnlTodays.SuspendLayout()
        Me.pnlTomorows.SuspendLayout()
        Me.pnlForgot.SuspendLayout()
        Me.pnlPayments.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Chocolate
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 54)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Start"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Chocolate
        Me.Label6.Location = New System.Drawing.Point(563, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 25)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Reminders"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(71, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(403, 59)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "To get started, select options."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.StartArrow
        Me.PictureBox1.Location = New System.Drawing.Point(17, 76)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 59)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel5.Location = New System.Drawing.Point(480, 82)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(245, 222)
        Me.Panel5.TabIndex = 3
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel3.AutoSize = False
        Me.FlowLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlTodays)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlTomorows)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlForgot)
        Me.FlowLayoutPanel3.Controls.Add(Me.pnlPayments)
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(54, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(150, 331)
        Me.FlowLayoutPanel3.TabIndex = 0
        Me.FlowLayoutPanel3.WrapContents = False
        '
        'pnlTodays
        '
        Me.pnlTodays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTodays.AutoSize = True
        Me.pnlTodays.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlTodays.Controls.Add(Me.Label3)
        Me.pnlTodays.Controls.Add(Me.lbnBirthDay)
        Me.pnlTodays.Controls.Add(Me.lbnAnniversay)
        Me.pnlTodays.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlTodays.Location = New System.Drawing.Point(21, 3)
        Me.pnlTodays.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.pnlTodays.Name = "pnlTodays"
        Me.pnlTodays.Size = New System.Drawing.Size(126, 65)
        Me.pnlTodays.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 19)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Todays"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnBirthDay
        '
        Me.lbnBirthDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnBirthDay.AutoSize = True
        Me.lbnBirthDay.Location = New System.Drawing.Point(58, 30)
        Me.lbnBirthDay.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnBirthDay.Name = "lbnBirthDay"
        Me.lbnBirthDay.Size = New System.Drawing.Size(65, 13)
        Me.lbnBirthDay.TabIndex = 1
        Me.lbnBirthDay.TabStop = True
        Me.lbnBirthDay.Text = "Birth Days"
        Me.lbnBirthDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnAnniversay
        '
        Me.lbnAnniversay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnAnniversay.AutoSize = True
        Me.lbnAnniversay.Location = New System.Drawing.Point(5, 49)
        Me.lbnAnniversay.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnAnniversay.Name = "lbnAnniversay"
        Me.lbnAnniversay.Size = New System.Drawing.Size(118, 13)
        Me.lbnAnniversay.TabIndex = 2
        Me.lbnAnniversay.TabStop = True
        Me.lbnAnniversay.Text = "Anniversaries today"
        Me.lbnAnniversay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTomorows
        '
        Me.pnlTomorows.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTomorows.AutoSize = True
        Me.pnlTomorows.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlTomorows.Controls.Add(Me.Label1)
        Me.pnlTomorows.Controls.Add(Me.lbnBDTM)
        Me.pnlTomorows.Controls.Add(Me.lbnADTM)
        Me.pnlTomorows.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlTomorows.Location = New System.Drawing.Point(3, 81)
        Me.pnlTomorows.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.pnlTomorows.Name = "pnlTomorows"
        Me.pnlTomorows.Size = New System.Drawing.Size(144, 65)
        Me.pnlTomorows.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tomorows"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnBDTM
        '
        Me.lbnBDTM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnBDTM.AutoSize = True
        Me.lbnBDTM.Location = New System.Drawing.Point(76, 30)
        Me.lbnBDTM.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnBDTM.Name = "lbnBDTM"
        Me.lbnBDTM.Size = New System.Drawing.Size(65, 13)
        Me.lbnBDTM.TabIndex = 1
        Me.lbnBDTM.TabStop = True
        Me.lbnBDTM.Text = "Birth Days"
        Me.lbnBDTM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnADTM
        '
        Me.lbnADTM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnADTM.AutoSize = True
        Me.lbnADTM.Location = New System.Drawing.Point(3, 49)
        Me.lbnADTM.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnADTM.Name = "lbnADTM"
        Me.lbnADTM.Size = New System.Drawing.Size(138, 13)
        Me.lbnADTM.TabIndex = 2
        Me.lbnADTM.TabStop = True
        Me.lbnADTM.Text = "Anniversaries tomorrow"
        Me.lbnADTM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlForgot
        '
        Me.pnlForgot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlForgot.AutoSize = True
        Me.pnlForgot.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlForgot.Controls.Add(Me.Label5)
        Me.pnlForgot.Controls.Add(Me.lbnTillDateSMS)
        Me.pnlForgot.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlForgot.Location = New System.Drawing.Point(21, 159)
        Me.pnlForgot.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.pnlForgot.Name = "pnlForgot"
        Me.pnlForgot.Size = New System.Drawing.Size(126, 46)
        Me.pnlForgot.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Did you forget?"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnTillDateSMS
        '
        Me.lbnTillDateSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnTillDateSMS.AutoSize = True
        Me.lbnTillDateSMS.Location = New System.Drawing.Point(76, 30)
        Me.lbnTillDateSMS.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnTillDateSMS.Name = "lbnTillDateSMS"
        Me.lbnTillDateSMS.Size = New System.Drawing.Size(47, 13)
        Me.lbnTillDateSMS.TabIndex = 1
        Me.lbnTillDateSMS.TabStop = True
        Me.lbnTillDateSMS.Text = "Outbox"
        Me.lbnTillDateSMS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbnTillDateSMS.Visible = False
        '
        'pnlPayments
        '
        Me.pnlPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPayments.AutoSize = True
        Me.pnlPayments.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlPayments.Controls.Add(Me.Label7)
        Me.pnlPayments.Controls.Add(Me.lbnTodaysReciepts)
        Me.pnlPayments.Controls.Add(Me.lbnTodaysPayments)
        Me.pnlPayments.Controls.Add(Me.lbnThisMonthReciept)
        Me.pnlPayments.Controls.Add(Me.lbnThisMonthPayments)
        Me.pnlPayments.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlPayments.Location = New System.Drawing.Point(21, 218)
        Me.pnlPayments.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.pnlPayments.Name = "pnlPayments"
        Me.pnlPayments.Size = New System.Drawing.Size(126, 103)
        Me.pnlPayments.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 19)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Payments"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbnTodaysReciepts
        '
        Me.lbnTodaysReciepts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnTodaysReciepts.AutoSize = True
        Me.lbnTodaysReciepts.Location = New System.Drawing.Point(66, 30)
        Me.lbnTodaysReciepts.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnTodaysReciepts.Name = "lbnTodaysReciepts"
        Me.lbnTodaysReciepts.Size = New System.Drawing.Size(57, 13)
        Me.lbnTodaysReciepts.TabIndex = 1
        Me.lbnTodaysReciepts.TabStop = True
        Me.lbnTodaysReciepts.Text = "Reciepts"
        Me.lbnTodaysReciepts.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbnTodaysPayments
        '
        Me.lbnTodaysPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnTodaysPayments.AutoSize = True
        Me.lbnTodaysPayments.Location = New System.Drawing.Point(62, 49)
        Me.lbnTodaysPayments.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnTodaysPayments.Name = "lbnTodaysPayments"
        Me.lbnTodaysPayments.Size = New System.Drawing.Size(61, 13)
        Me.lbnTodaysPayments.TabIndex = 2
        Me.lbnTodaysPayments.TabStop = True
        Me.lbnTodaysPayments.Text = "Payments"
        Me.lbnTodaysPayments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbnThisMonthReciept
        '
        Me.lbnThisMonthReciept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnThisMonthReciept.AutoSize = True
        Me.lbnThisMonthReciept.Location = New System.Drawing.Point(66, 68)
        Me.lbnThisMonthReciept.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnThisMonthReciept.Name = "lbnThisMonthReciept"
        Me.lbnThisMonthReciept.Size = New System.Drawing.Size(57, 13)
        Me.lbnThisMonthReciept.TabIndex = 3
        Me.lbnThisMonthReciept.TabStop = True
        Me.lbnThisMonthReciept.Text = "Reciepts"
        Me.lbnThisMonthReciept.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbnThisMonthPayments
        '
        Me.lbnThisMonthPayments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbnThisMonthPayments.AutoSize = True
        Me.lbnThisMonthPayments.Location = New System.Drawing.Point(62, 87)
        Me.lbnThisMonthPayments.Margin = New System.Windows.Forms.Padding(3)
        Me.lbnThisMonthPayments.Name = "lbnThisMonthPayments"
        Me.lbnThisMonthPayments.Size = New System.Drawing.Size(61, 13)
        Me.lbnThisMonthPayments.TabIndex = 4
        Me.lbnThisMonthPayments.TabStop = True
        Me.lbnThisMonthPayments.Text = "Payments"
        Me.lbnThisMonthPayments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = My.Resources.Resources.StartArrowDown
        Me.PictureBox2.Location = New System.Drawing.Point(690, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 33
        Me.PictureBox2.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(265, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(0, 13)
        Me.lblTitle.TabIndex = 34
        Me.lblTitle.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.StartArrowDown
        Me.PictureBox3.Location = New System.Drawing.Point(195, 220)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.StartArrowDown
        Me.PictureBox4.Location = New System.Drawing.Point(195, 296)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 36
        Me.PictureBox4.TabStop = False
        '
        'lbnCreateSenderProfile
        '
        Me.lbnCreateSenderProfile.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lbnCreateSenderProfile.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbnCreateSenderProfile.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbnCreateSenderProfile.Location = New System.Drawing.Point(84, 186)
        Me.lbnCreateSenderProfile.Name = "lbnCreateSenderProfile"
        Me.lbnCreateSenderProfile.Size = New System.Drawing.Size(256, 23)
        Me.lbnCreateSenderProfile.TabIndex = 37
        Me.lbnCreateSenderProfile.TabStop = True
        Me.lbnCreateSenderProfile.Text = "Create Sender Profile"
        Me.lbnCreateSenderProfile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbnComposeSMS
        '
        Me.lbnComposeSMS.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lbnComposeSMS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbnComposeSMS.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbnComposeSMS.Location = New System.Drawing.Point(84, 265)
        Me.lbnComposeSMS.Name = "lbnComposeSMS"
        Me.lbnComposeSMS.Size = New System.Drawing.Size(256, 23)
        Me.lbnComposeSMS.TabIndex = 38
        Me.lbnComposeSMS.TabStop = True
        Me.lbnComposeSMS.Text = "Compose SMS"
        Me.lbnComposeSMS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbnSendSMS
        '
        Me.lbnSendSMS.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lbnSendSMS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbnSendSMS.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbnSendSMS.Location = New System.Drawing.Point(84, 346)
        Me.lbnSendSMS.Name = "lbnSendSMS"
        Me.lbnSendSMS.Size = New System.Drawing.Size(256, 23)
        Me.lbnSendSMS.TabIndex = 39
        Me.lbnSendSMS.TabStop = True
        Me.lbnSendSMS.Text = "Send SMS"
        Me.lbnSendSMS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 497)
        Me.Controls.Add(Me.lbnSendSMS)
        Me.Controls.Add(Me.lbnComposeSMS)
        Me.Controls.Add(Me.lbnCreateSenderProfile)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Name = "frmDashboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SMS Frenzy"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.pnlTodays.ResumeLayout(False)
        Me.pnlTodays.PerformLayout()
        Me.pnlTomorows.ResumeLayout(False)
        Me.pnlTomorows.PerformLayout()
        Me.pnlForgot.ResumeLayout(False)
        Me.pnlForgot.PerformLayout()
        Me.pnlPayments.ResumeLayout(False)
        Me.pnlPayments.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlTodays As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbnBirthDay As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnAnniversay As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTomorows As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbnBDTM As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnADTM As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlForgot As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlPayments As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbnTodaysReciepts As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnTodaysPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnThisMonthReciept As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnThisMonthPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lbnTillDateSMS As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbnCreateSenderProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnComposeSMS As System.Windows.Forms.LinkLabel
    Friend WithEvents lbnSendSMS As System.Windows.Forms.LinkLabel
End Class
