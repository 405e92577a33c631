''' <summary>
''' Runs a product activation wizard that shows one content panel per step. The Next button calls
''' NextStep, which raises WizardStepValidate. The form handles that event itself, and most branches
''' set Cancel and jump to another step with ShowStep, so the default advance to the following enum
''' value happens only when Cancel stays False. Activation goes online through ActivateOnIternet, or
''' by e-mail, where the user copies a filled request text and later types in the returned number.
''' Both paths end in ActivateProduct, which validates the number, stores it in RegValues and shows
''' success or an error.
''' </summary>
Public Class frmActivate

#Region "Wizard Stuff"
    ''' <summary>
    ''' Carries the step being left to WizardStepValidate handlers. NextStep creates it with Cancel
    ''' False and reads Cancel back after raising the event, so a handler that sets it True stops
    ''' the automatic advance.
    ''' </summary>
    Public Class WizardValidateStepEventArgs : Inherits EventArgs
        Friend ReadOnly StepToValidate As StepNames
        Friend Cancel As Boolean

        Friend Sub New(ByVal vStepToValidate As StepNames, ByVal vCancel As Boolean)
            StepToValidate = vStepToValidate
            Cancel = vCancel
        End Sub
    End Class

    Public Delegate Sub WizardStepValidateEventHandler(ByVal sender As Object, ByVal e As WizardValidateStepEventArgs)
    Public Event WizardStepValidate As WizardStepValidateEventHandler

    ''' <summary>
    ''' Raised by NextStep only after an automatic advance, carrying the step that was just shown.
    ''' </summary>
    Public Class WizardStepArrivedEventArgs : Inherits EventArgs
        Friend ReadOnly ArrivedStep As StepNames

        Friend Sub New(ByVal vArrivedStep As StepNames)
            ArrivedStep = vArrivedStep
        End Sub
    End Class
    Public Delegate Sub WizardStepArrivedEventHandler(ByVal sender As Object, ByVal e As WizardStepArrivedEventArgs)
    Public Event WizardStepArrived As WizardStepArrivedEventHandler

    ''' <summary>
    ''' Step whose panel is showing. ShowStep is the only place that sets it, and NextStep and
    ''' PreviousStep move it by one.
    ''' </summary>
    Private mCurrentStepIndex As StepNames
    Private mTitles() As String
#End Region

#Region "Constructor And  Form Level Methods"
    Dim CurrentStep As Integer = 0
    Const StepCount As Integer = 4


    Public Sub New()
        Me.mTitles = New String() {"Select source file", "Select destination folder", _
           "Import data", "Finish import"}

        InitializeComponent()
        ' Controls must exist before Decorate runs, because it sets panel images and calls
        ' ShowStep, which walks the children of pnlContent.
        Decorate()
        Init()
    End Sub
    Public Sub Decorate()
        Me.BackColor = ColorTranslator.FromHtml("#ffffff")

        pnlTop.BackgroundImage = UIManager.GetSenderTopPanelBackGround()
        pnlTop.BackgroundImageLayout = ImageLayout.Stretch

        pnlBottom.BackgroundImage = UIManager.GetBottomPanelBackGround()
        pnlBottom.BackgroundImageLayout = ImageLayout.Stretch
        Me.Width = 560
        Me.Height = 320


        ' Starting here means the first Next click validates the Start step.
        Me.ShowStep(StepNames.Start)
    End Sub
    Public Sub Init()
    End Sub
#End Region

#Region "User Defined Methods"
    ''' <summary>
    ''' Error and success share one panel; they differ only in message text, colour and whether the
    ''' received-number box is visible.
    ''' </summary>
    Public Sub ShowError(ByVal Title As String, ByVal Desc As String)
        ShowPanel("Panel3")
        lblMsg.Text = Title
        lblMsg.ForeColor = Color.Red
        lblDesc.Text = Desc
        txtInternetActNoReceived.Visible = False
    End Sub
    Public Sub ShowSuccess()
        ShowPanel("Panel3")
        lblMsg.Text = "Activation Successfull!"
        lblMsg.ForeColor = Color.Green
        lblDesc.Text = String.Format("Produt has been successfully activated.{0}{0}Please, note the Activation Number shown below for future activations.", vbCrLf)
        txtInternetActNoReceived.Visible = True
    End Sub
    ''' <summary>
    ''' The name match ignores case. Every other child of pnlContent is hidden, so if no name
    ''' matches, nothing in the content area stays visible.
    ''' </summary>
    Public Sub ShowPanel(ByVal panel As String)
        panel = panel.ToLower()
        For i As Integer = 0 To pnlContent.Controls.Count - 1

            If pnlContent.Controls(i).Name.ToLower() = panel Then
                pnlContent.Controls(i).Visible = True
            Else
                pnlContent.Controls(i).Visible = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' The reply is either an activation number or text starting with ERROR. For an error, the
    ''' first six characters are dropped before display and the function ends returning the default
    ''' False. A number is placed in txtActivationNo so ActivateProduct checks it exactly like one
    ''' typed by hand.
    ''' </summary>
    Public Function ActivateOnIternet() As Boolean
        Dim sc As String = VSLicenseManager.ActivateOnInternet(RegValues.ProductSerialNumber, VSLicenseManager.SerialNo.Get())
        If sc.StartsWith("ERROR") Then
            ShowError("Activation Failed", sc.Substring(6))
        Else
            txtActivationNo.Text = sc
            Return ActivateProduct()
        End If
    End Function
    ''' <summary>
    ''' Any exception, including the one thrown below for a number that fails validation, lands in
    ''' the Catch and shows the same generic message, so callers only ever see True or False.
    ''' </summary>
    Public Function ActivateProduct() As Boolean
        Try

            Dim sn As String = VSLicenseManager.SerialNo.Get()
            Dim actno As String = txtActivationNo.Text
            If VSLicenseManager.SerialNo.Validate(actno) Then
                ShowSuccess()
                ' Stored only after validation has passed.
                RegValues.ActivationNumber = (actno)
                txtInternetActNoReceived.Text = (actno)
                Return True
            Else
                Throw New Exception("Invalid Activation No")
            End If

        Catch ex As Exception
            ShowError("Activation Failed", "Invalid Activation Number.")
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Caption mirrors the SendEmail branch of the validate handler: checked moves on to code
    ''' entry, unchecked closes the form.
    ''' </summary>
    Private Sub chkMailReceived_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMailReceived.CheckedChanged
        If chkMailReceived.Checked Then
            btnNext.Text = "Next"
        Else
            btnNext.Text = "Ok"
        End If
    End Sub

    Private Sub frmActivate_WizardStepArrived(ByVal sender As Object, ByVal e As WizardStepArrivedEventArgs) Handles Me.WizardStepArrived
        Select Case e.ArrivedStep
            Case StepNames.Start
            Case StepNames.SendEmail
            Case StepNames.EnterActivationCode
            Case StepNames.Processing
        End Select
    End Sub

    Private Sub frmActivate_WizardStepValidate(ByVal sender As Object, ByVal e As WizardValidateStepEventArgs) Handles Me.WizardStepValidate
        Select Case e.StepToValidate

            Case StepNames.Start
                If rbnActByInternet.Checked Then
                    ' Cancel is set because this branch picks the next steps itself; without it
                    ' NextStep would also advance past Start afterwards.
                    e.Cancel = True
                    ShowStep(StepNames.Processing)
                    If ActivateOnIternet() Then
                    End If
                    ' Finish is shown whether activation succeeded or not.
                    ShowStep(StepNames.Finish)
                ElseIf rbnActByEmail.Checked Then
                    ShowStep(StepNames.SendEmail)
                    ' ShowStep resets the Next caption, so a custom caption has to be set after
                    ' it.
                    btnNext.Text = "Ok"
                    e.Cancel = True
                    ' The text box's current text acts as the format template: {0} is the product
                    ' serial number, {1} the value from SerialNo.Get(), {2} the customer name and
                    ' {3} the company name.
                    txtActivationEmail.Text = String.Format(txtActivationEmail.Text, RegValues.ProductSerialNumber, VSLicenseManager.SerialNo.Get(), RegValues.CustomerName, RegValues.CompanyName)
                End If
            Case StepNames.SendEmail
                If chkMailReceived.Checked Then
                    ShowStep(StepNames.EnterActivationCode)
                    btnNext.Text = "Activate Now"
                    e.Cancel = True
                Else
                    ' Unchecked means no reply mail yet, so Next (captioned Ok) simply closes the
                    ' wizard.
                    Me.Close()
                End If
            Case StepNames.EnterActivationCode
                If ActivateProduct() Then
                End If
                ' Cancel is set so NextStep does not also step past EnterActivationCode; Finish
                ' follows whatever ActivateProduct returned.
                e.Cancel = True
                ShowStep(StepNames.Finish)

        End Select
    End Sub
#End Region

#Region "Wizard Helper"
    Private Sub InitWizard()

        ShowStep(StepNames.Start)
    End Sub

    ''' <summary>
    ''' Each call first restores the enabled state and captions of all three buttons, then adjusts
    ''' for Start (Back disabled) and Finish (Next and Back hidden, Cancel relabelled Finish and
    ''' made the Enter-key button, Escape no longer bound).
    ''' </summary>
    Private Sub ShowStep(ByVal vStepIndex As StepNames)
        mCurrentStepIndex = vStepIndex

        HideAllPanels(Me.mCurrentStepIndex)
        SetStepLabel(Me.mCurrentStepIndex)

        Me.btnBack.Enabled = True
        Me.btnNext.Enabled = True
        Me.btnCancel.Enabled = True

        Me.btnCancel.Text = "&Cancel"
        Me.btnNext.Text = "&Next"
        Me.btnBack.Text = "&Back"
        Me.CancelButton = Me.btnCancel

        Select Case Me.mCurrentStepIndex
            Case StepNames.Start
                Me.btnBack.Enabled = False
            Case StepNames.Finish
                Me.btnNext.Visible = False
                Me.btnBack.Visible = False
                Me.btnCancel.Text = "&Finish"
                Me.CancelButton = CType(Nothing, IButtonControl)
                Me.AcceptButton = CType(Me.btnCancel, IButtonControl)
        End Select
    End Sub

#Region "    Setting Step Label Appearence    "
    Private Sub SetStepLabel(ByVal vStepIndex As StepNames)

    End Sub
#End Region

#Region "    Helper for Showing Only Relevant Panels    "
    ''' <summary>
    ''' Shows only the child of pnlContent named Panel followed by the step. Unlike ShowPanel, this
    ''' comparison is case-sensitive.
    ''' </summary>
    Private Sub HideAllPanels(ByVal ExceptThis As StepNames)
        For i As Integer = 0 To pnlContent.Controls.Count - 1

            If pnlContent.Controls(i).Name = "Panel" & ExceptThis Then
                pnlContent.Controls(i).Visible = True
            Else
                pnlContent.Controls(i).Visible = False
            End If
        Next

    End Sub
#End Region


#Region "    Show Previous / Next Step    "
    Private Sub NextStep()
        Dim vE As New WizardValidateStepEventArgs(Me.mCurrentStepIndex, False)

        RaiseEvent WizardStepValidate(Me, vE)
        If vE.Cancel = False Then
            ' Because the enum is numbered 1 to 5, adding one moves to the next declared value;
            ' for example, Start (1) becomes Processing (2).
            ShowStep(CType((Me.mCurrentStepIndex + 1), StepNames))
            RaiseEvent WizardStepArrived(Me, New WizardStepArrivedEventArgs(Me.mCurrentStepIndex))
        End If
    End Sub
    Private Sub PreviousStep()
        ShowStep(CType((Me.mCurrentStepIndex - 1), StepNames))
    End Sub
#End Region

#End Region

  
#Region "Form Event Handlers"

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextStep()

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()

    End Sub

    Private Sub lbnCopyEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnCopyEmail.LinkClicked
        ' Copies the filled request text so the user can paste it into their own mail message.
        Clipboard.SetText(txtActivationEmail.Text, TextDataFormat.Text)
    End Sub

    Private Sub lbnChangeSrNo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnChangeSrNo.LinkClicked
        Dim f As New frmChangeSerialNo
        f.ShowDialog()
    End Sub
#End Region


    ''' <summary>
    ''' These values also select the panel in HideAllPanels and set the order that NextStep and
    ''' PreviousStep walk through.
    ''' </summary>
    Friend Enum StepNames As Integer
        Start = 1
        Processing = 2
        SendEmail = 3
        EnterActivationCode = 4
        Finish = 5
    End Enum

End Class
