' Styles an MDI main window and the screens shown inside it, keeping the main form and its client
' area in shared fields that the other routines read. ApplyMDI must run first: it finds the
' MdiClient, strips its border through Win32 window styles, and paints the left panel, status bar
' and menu with small generated bitmaps stretched to fit. Child screens then open through
' ShowFormWithPanel, ShowFormWithPanelSingle or ShowModal, which size them to the client area and
' hook Activated so that the main title, left inner panel and menu follow the screen in front.
' ShowModal's handlers lock the left panel and menu until that screen closes, and ShowProgress
' drives the status bar progress.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
''' <summary>
''' Holds only shared members, so every caller works with one main form and one client area.
''' </summary>
Class UIManager
    ''' <summary>
    ''' HTML hex colors, turned into Color values through ColorTranslator.FromHtml wherever a brush,
    ''' pen or control color is built.
    ''' </summary>
    Public Const COLOR_TITLE As String = "#416FA5"
    Public Const COLOR_BACKGROUND As String = "#ffffff"
    Public Const COLOR_BOTTOM_PANEL As String = "#F0F0F0"
    Public Const COLOR_BOTTOM_PANEL_BORDER As String = "#cccccc"
    Public Const COLOR_STATUS_BAR As String = "#F1EDED"
    Public Const COLOR_STATUS_BAR_BORDER As String = "#919191"
    Public Const COLOR_MENU_BAR As String = "#F0F0F0"
    Public Const COLOR_LEFTPANEL_START As String = "#416FA5"
    Public Const COLOR_LEFTPANEL_END As String = "#68B372"
    Public Const COLOR_RIGHTPANEL_START As String = "#FEFEFE"
    Public Const COLOR_RIGHTPANEL_END As String = "#BBD9F0"
    Public Const COLOR_TOPPANEL_START As String = "#094A74"
    Public Const COLOR_TOPPANEL_END As String = "#056F5A"

    ''' <summary>
    ''' Set by ApplyMDI; ShowFormWithPanel, ShowModal and ResizeChildForms size screens to it, so it
    ''' has to be set before they run.
    ''' </summary>
    Public Shared mdiClient As MdiClient
    ''' <summary>
    ''' Set by ApplyMDI; ResizeChildForms is the only method that checks it for Nothing before use.
    ''' </summary>
    Public Shared MDIForm As frmMain

    ''' <summary>
    ''' Edits the border bits of the client window's style and extended style. SetWindowPos with
    ''' SWP_DRAWFRAME and the no-move, no-size and no-z-order flags then makes Windows redraw the
    ''' frame in place, because changed style bits alone are not repainted.
    ''' </summary>
    Shared Sub SetMDICLientBorders(ByVal MdiClient As MdiClient, ByVal value As BorderStyle)
        Const GWL_EXSTYLE As Integer = -20
        Const GWL_STYLE As Integer = -16
        Const WS_BORDER As Integer = &H800000
        Const WS_EX_CLIENTEDGE As Integer = &H200
        Const SWP_NOSIZE As UInteger = &H1UI
        Const SWP_NOMOVE As UInteger = &H2UI
        Const SWP_NOZORDER As UInteger = &H4UI
        Const SWP_NOACTIVATE As UInteger = &H10UI
        Const SWP_DRAWFRAME As UInteger = &H20UI
        Const SWP_NOOWNERZORDER As UInteger = &H200UI
        ' Both styles are read first so that only the border bits change and every other style bit
        ' is written back as it was.
        Dim Style As Integer = Win32API.GetWindowLong(MdiClient.Handle, GWL_STYLE)
        Dim ExStyle As Integer = Win32API.GetWindowLong(MdiClient.Handle, GWL_EXSTYLE)
        'Look the BorderStyle enumerator
        Select Case value
            Case BorderStyle.None
                'Remove the single border
                Style = Style And Not WS_BORDER
                'Remove the sunken border
                ExStyle = ExStyle And Not WS_EX_CLIENTEDGE
            Case BorderStyle.Fixed3D
                'Remove the single border
                Style = Style And Not WS_BORDER
                'Show the sunken border
                ExStyle = (ExStyle Or WS_EX_CLIENTEDGE)
            Case BorderStyle.FixedSingle
                'Show the single border without the sunken edge
                Style = Style Or WS_BORDER
                ExStyle = ExStyle And Not WS_EX_CLIENTEDGE
        End Select
        'Apply the styles
        Win32API.SetWindowLong(MdiClient.Handle, GWL_STYLE, Style)
        Win32API.SetWindowLong(MdiClient.Handle, GWL_EXSTYLE, ExStyle)
        'Redraw the border edges
        Win32API.SetWindowPos(MdiClient.Handle, IntPtr.Zero, 0, 0, 0, 0, SWP_DRAWFRAME Or SWP_NOMOVE Or SWP_NOSIZE Or SWP_NOOWNERZORDER Or SWP_NOZORDER Or SWP_NOACTIVATE)
    End Sub

    ''' <summary>
    ''' The loop keeps the first MdiClient among the form's top-level controls; that control exists
    ''' only when the form is an MDI container.
    ''' </summary>
    Shared Sub ApplyMDI(ByVal frm As frmMain)

        For i As Integer = 0 To frm.Controls.Count - 1
            If (TypeOf frm.Controls(i) Is MdiClient) Then
                mdiClient = CType(frm.Controls(i), MdiClient)
                Exit For
            End If
        Next
        MDIForm = frm

        mdiClient.BackColor = Color.White

        SetMDICLientBorders(mdiClient, BorderStyle.None)

        Dim pnl As Panel
        pnl = MDIForm.pnlLeft
        ' A stretched image is used because the generated strip is tiny and scaling it fills a
        ' panel of any size.
        pnl.BackgroundImage = UIManager.GetLeftPanelBackGround()
        pnl.BackgroundImageLayout = ImageLayout.Stretch

        frm.status.BackgroundImage = UIManager.GetStatusBarBackGround()
        frm.status.BackgroundImageLayout = ImageLayout.Stretch

        frm.MainMenu.BackgroundImage = UIManager.GetMenuBarBackGround()
        frm.MainMenu.BackgroundImageLayout = ImageLayout.Stretch

    End Sub
    ''' <summary>
    ''' A 1x1000 strip with a top-to-bottom gradient. Stretched over any width, every column repeats
    ''' the strip, so a 180x500 panel shows the same vertical gradient at half the strip's height.
    ''' </summary>
    Shared Function GetLeftPanelBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 1, 1000)
        Dim bmp As Bitmap = New Bitmap(r.Width, r.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim gbr = New LinearGradientBrush(r, ColorTranslator.FromHtml(COLOR_LEFTPANEL_START), ColorTranslator.FromHtml(COLOR_LEFTPANEL_END), LinearGradientMode.Vertical)
        g.FillRectangle(gbr, r)
        gbr.Dispose()
        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' A 200x1000 gradient with a one-pixel line at x = 0 as the left border. Under stretching the
    ''' border scales with the panel, so a 400-wide panel shows it about two pixels wide.
    ''' </summary>
    Shared Function GetRightPanelBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 200, 1000)
        Dim bmp As Bitmap = New Bitmap(r.Width, r.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim gbr = New LinearGradientBrush(r, ColorTranslator.FromHtml(COLOR_RIGHTPANEL_START), ColorTranslator.FromHtml(COLOR_RIGHTPANEL_END), LinearGradientMode.Vertical)
        g.FillRectangle(gbr, r)
        gbr.Dispose()
        Using borderPen As New Pen(ColorTranslator.FromHtml(UIManager.COLOR_BOTTOM_PANEL_BORDER), 1)
            g.DrawLine(borderPen, 0, 0, 0, r.Height)
        End Using
        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' A 2x50 image: the top two rows take the border color and the rest the panel color. Stretched
    ''' to a 50-high panel this gives a 2-pixel top line; at 100 high, about 4 pixels.
    ''' </summary>
    Shared Function GetBottomPanelBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 2, 2)
        Dim bmp As Bitmap = New Bitmap(r.Width, 50)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim gbr = New SolidBrush(ColorTranslator.FromHtml(COLOR_BOTTOM_PANEL_BORDER))
        g.Clear(ColorTranslator.FromHtml(COLOR_BOTTOM_PANEL))
        g.FillRectangle(gbr, r)
        gbr.Dispose()
        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' 22 rows: row 0 is a dark line, row 1 a highlight line, and the rest is filled. A 22-pixel
    ''' bar shows it unscaled.
    ''' </summary>
    Shared Function GetStatusBarBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 2, 22)
        Dim bmp As Bitmap = New Bitmap(r.Width, 22)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(ColorTranslator.FromHtml(COLOR_STATUS_BAR))
        Using borderPen As New Pen(ColorTranslator.FromHtml(COLOR_STATUS_BAR_BORDER), 1)
            g.DrawLine(borderPen, 0, 0, 2, 0)
        End Using
        Using highlightPen As New Pen(ColorTranslator.FromHtml(COLOR_BACKGROUND), 1)
            g.DrawLine(highlightPen, 0, 1, 2, 1)
        End Using
        g.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' A plain fill, so stretching it just yields a solid color.
    ''' </summary>
    Shared Function GetMenuBarBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 2, 22)
        Dim bmp As Bitmap = New Bitmap(r.Width, 22)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(ColorTranslator.FromHtml(COLOR_MENU_BAR))
        g.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' Returns quietly before ApplyMDI has run. Otherwise it sizes every child to the client area
    ''' and puts it at the origin, so each one fills the space.
    ''' </summary>
    Shared Sub ResizeChildForms()
        If (MDIForm Is Nothing) Then
            Return
        End If
        Dim pt As Point = New Point(0, 0)
        For Each f As Form In MDIForm.MdiChildren
            f.Size = mdiClient.Size
            f.Location = pt
        Next
    End Sub
    ''' <summary>
    ''' The lookup compares Form.Name, while creation uses Name as a class name in the namespace. An
    ''' existing instance is reused only when the form's Name equals its class name; otherwise each
    ''' call creates another one.
    ''' </summary>
    Shared Function ShowFormWithPanelSingle(ByVal Name As String) As Form
        'Shows a form with panel only if doesn't exist.... else moves it into focus
        Dim child As Form = Nothing
        For j As Integer = 0 To MDIForm.MdiChildren.Length - 1
            If (MDIForm.MdiChildren(j).Name = Name) Then
                child = MDIForm.MdiChildren(j)
                Exit For
            End If
        Next
        If (child Is Nothing) Then
            'Show the form...
            Dim asm As Reflection.Assembly = Reflection.Assembly.GetAssembly(Type.GetType("SMSFrenzy." + Name))
            child = CType(asm.CreateInstance("SMSFrenzy." + Name), Form)
            ShowFormWithPanel(child)
        Else
            ' A click on the left menu makes its link the main form's active control. The screen in
            ' front is made that control again: Mono deactivates it on the switch only then, and
            ' raises Activated only for a screen that was deactivated since.
            If MDIForm.ActiveMdiChild IsNot child Then MDIForm.ActiveControl = MDIForm.ActiveMdiChild
            ' Brings the existing instance forward instead of creating a second one.
            child.Activate()
        End If
        Return child
    End Function
    ''' <summary>
    ''' The form must contain a control named lblTitle at any depth, because Find searches nested
    ''' controls and indexing its empty result throws. The main title starts from that label, while
    ''' the Activated handler later uses the form's Text.
    ''' </summary>
    Shared Sub ShowFormWithPanel(ByVal f As Form)

        Dim pt As Point = New Point(0, 0)
        'Shows a form with panel... 
        f.FormBorderStyle = FormBorderStyle.None
        f.MdiParent = MDIForm
        ' Manual placement makes Windows use the Location set below instead of cascading the
        ' child.
        f.StartPosition = FormStartPosition.Manual
        Dim lbl As Label = CType(f.Controls.Find("lblTitle", True)(0), Label)
        MDIForm.Text = VSLicenseManager.GetAppTitle(lbl.Text)
        lbl.ForeColor = ColorTranslator.FromHtml(COLOR_TITLE)
        Dim pnl As Panel
        ' ContainsKey looks only at direct children, so a pnlBottom or pnlRight nested in another
        ' container is left unstyled.
        If (f.Controls.ContainsKey("pnlBottom")) Then
            pnl = CType(f.Controls.Find("pnlBottom", True)(0), Panel)
            pnl.BackgroundImage = UIManager.GetBottomPanelBackGround()
            pnl.BackgroundImageLayout = ImageLayout.Stretch
        End If
        If (f.Controls.ContainsKey("pnlRight")) Then
            pnl = CType(f.Controls.Find("pnlRight", True)(0), Panel)
            pnl.BackgroundImage = UIManager.GetRightPanelBackGround()
            pnl.BackgroundImageLayout = ImageLayout.Stretch
        End If
        f.BackColor = Color.White
        f.Size = mdiClient.Size
        f.Location = pt
        ' Each call adds one more handler, so calling this twice for the same form runs the
        ' handler twice on every activation.
        AddHandler f.Activated, AddressOf FormWithPanel_Activated
        f.Show()
    End Sub
    ''' <summary>
    ''' Shows the left inner panel and enables the menu again, which undoes ModalWithPanel_Activated
    ''' when the user switches to an ordinary screen.
    ''' </summary>
    Private Shared Sub FormWithPanel_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As Form = CType(sender, Form)
        MDIForm.Text = VSLicenseManager.GetAppTitle(f.Text)
        MDIForm.pnlLeftInner.Visible = True
        MDIForm.MainMenu.Enabled = True
    End Sub


    ''' <summary>
    ''' Show returns at once, so this is not a WinForms modal dialog. Modality is imitated by hiding
    ''' the left inner panel and disabling the menu whenever this screen is active; unlike
    ''' ShowFormWithPanel, pnlRight is not styled.
    ''' </summary>
    Shared Sub ShowModal(ByVal f As Form)

        Dim pt As Point = New Point(0, 0)
        'Shows a form with panel... 
        f.FormBorderStyle = FormBorderStyle.None
        f.MdiParent = MDIForm
        f.StartPosition = FormStartPosition.Manual
        Dim lbl As Label = CType(f.Controls.Find("lblTitle", True)(0), Label)
        MDIForm.Text = VSLicenseManager.GetAppTitle(lbl.Text)
        lbl.ForeColor = ColorTranslator.FromHtml(COLOR_TITLE)
        If (f.Controls.ContainsKey("pnlBottom")) Then
            Dim pnl As Panel = CType(f.Controls.Find("pnlBottom", True)(0), Panel)
            pnl.BackgroundImage = UIManager.GetBottomPanelBackGround()
            pnl.BackgroundImageLayout = ImageLayout.Stretch
        End If
        f.BackColor = Color.White
        f.Size = mdiClient.Size
        f.Location = pt
        AddHandler f.Activated, AddressOf ModalWithPanel_Activated
        AddHandler f.FormClosed, AddressOf ModalWithPanel_Closed
        f.Show()
    End Sub
    Private Shared Sub ModalWithPanel_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As Form = CType(sender, Form)
        MDIForm.Text = VSLicenseManager.GetAppTitle(f.Text)
        MDIForm.pnlLeftInner.Visible = False
        MDIForm.MainMenu.Enabled = False
    End Sub
    ''' <summary>
    ''' Restores navigation when the screen closes. The next child's Activated handler then sets the
    ''' title for whatever screen comes to the front.
    ''' </summary>
    Private Shared Sub ModalWithPanel_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As Form = CType(sender, Form)
        MDIForm.Text = VSLicenseManager.GetAppTitle(f.Text)
        MDIForm.pnlLeftInner.Visible = True
        MDIForm.MainMenu.Enabled = True
    End Sub
    ''' <summary>
    ''' The form is shown as an owned top-level window rather than an MDI child; no size or position
    ''' is set for it here.
    ''' </summary>
    Shared Sub ShowFormOwned(ByVal f As Form, ByVal Parent As Form)
        Dim pt As New Point(MDIForm.Left, MDIForm.Top)
        f.Owner = Parent
        AddHandler Parent.Activated, AddressOf OwnerForm_Activated
        AddHandler Parent.Deactivate, AddressOf OwnerForm_Deactivate

        Dim lbl As Label = CType(f.Controls.Find("lblTitle", True)(0), Label)
        lbl.ForeColor = ColorTranslator.FromHtml(COLOR_TITLE)

        If (f.Controls.ContainsKey("pnlBottom")) Then
            Dim pnl As Panel = CType(f.Controls.Find("pnlBottom", True)(0), Panel)
            pnl.BackgroundImage = UIManager.GetBottomPanelBackGround()
            pnl.BackgroundImageLayout = ImageLayout.Stretch
        End If
        f.BackColor = Color.White
        f.Show()
    End Sub
    ''' <summary>
    ''' Only OwnedForms(0) follows the parent; further owned forms are left alone, and a parent with
    ''' none does nothing.
    ''' </summary>
    Private Shared Sub OwnerForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As Form = CType(sender, Form)
        If (f.OwnedForms.Length > 0) Then
            'Make sure the first owned forms is visible
            f.OwnedForms(0).Show()
        End If
    End Sub
    ''' <summary>
    ''' Together with the Activated handler, this keeps the first owned form visible only while its
    ''' parent is the active window.
    ''' </summary>
    Private Shared Sub OwnerForm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As Form = CType(sender, Form)
        If (f.OwnedForms.Length > 0) Then
            'Force the owned form to deactivate...
            f.OwnedForms(0).Hide()
        End If
    End Sub
    ''' <summary>
    ''' Passing an empty text keeps whatever info text is already shown.
    ''' </summary>
    Shared Sub ShowProgress(ByVal Value As Integer, ByVal MaxValue As Integer)
        ShowProgress(Value, MaxValue, "")
    End Sub
    Shared Sub ShowProgress(ByVal Value As Integer, ByVal MaxValue As Integer, ByVal Text As String)
        ' With Value 3 and MaxValue 10 the bar shows 3 of 10; with 10 of 10 or more, the info text
        ' is cleared and the bar is hidden.
        If (Value >= MaxValue) Then
            MDIForm.stbInfo.Text = ""
            MDIForm.stbProgress.Visible = False
        Else
            If (Text <> "") Then
                MDIForm.stbInfo.Text = Text
            End If
            ' Maximum is set before Value because ProgressBar.Value throws when it falls outside
            ' Minimum to Maximum.
            MDIForm.stbProgress.Minimum = 0
            MDIForm.stbProgress.Maximum = MaxValue

            MDIForm.stbProgress.Value = Value
            MDIForm.stbProgress.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the active child is a frmContactList; for any other screen the call does
    ''' nothing.
    ''' </summary>
    Shared Sub CheckUpdatesForContact()
        If (TypeOf MDIForm.ActiveMdiChild Is frmContactList) Then
            CType(MDIForm.ActiveMdiChild, frmContactList).CheckForUpdates()
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the active child is a frmOutbox; otherwise the call does nothing.
    ''' </summary>
    Shared Sub CheckUpdatesForOutbox()
        If (TypeOf MDIForm.ActiveMdiChild Is frmOutbox) Then
            CType(MDIForm.ActiveMdiChild, frmOutbox).CheckForUpdates()
        End If
    End Sub


    ''' <summary>
    ''' Needs pnlTop and pnlBottom at any depth, since both are indexed without a check. lblTitle is
    ''' recolored only when it is a direct child, and it takes the background color instead of
    ''' COLOR_TITLE.
    ''' </summary>
    Shared Sub ApplySenderForms(ByVal f As Form)
        Dim pnl As Panel
        pnl = CType(f.Controls.Find("pnlTop", True)(0), Panel)
        pnl.BackgroundImage = GetSenderTopPanelBackGround()
        pnl.BackgroundImageLayout = ImageLayout.Stretch

        pnl = CType(f.Controls.Find("pnlBottom", True)(0), Panel)
        pnl.BackgroundImage = GetSenderBottomPanelBackGround()
        pnl.BackgroundImageLayout = ImageLayout.Stretch

        f.BackColor = ColorTranslator.FromHtml(COLOR_BACKGROUND)
        If f.Controls.ContainsKey("lblTitle") Then
            Dim lbl As Label = CType(f.Controls.Find("lblTitle", True)(0), Label)
            lbl.ForeColor = ColorTranslator.FromHtml(COLOR_BACKGROUND)
        End If


    End Sub

    ''' <summary>
    ''' A 500x1 left-to-right gradient; stretching it vertically repeats the row, so any panel
    ''' height shows the same horizontal gradient.
    ''' </summary>
    Shared Function GetSenderTopPanelBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 500, 1)
        Dim bmp As Bitmap = New Bitmap(r.Width, r.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim gbr = New LinearGradientBrush(r, ColorTranslator.FromHtml(COLOR_TOPPANEL_START), ColorTranslator.FromHtml(COLOR_TOPPANEL_END), LinearGradientMode.Horizontal)
        g.FillRectangle(gbr, r)
        gbr.Dispose()
        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' A 2x40 image with one top row in the border color, so a 40-high panel shows a 1-pixel line
    ''' and an 80-high panel shows about 2 pixels.
    ''' </summary>
    Shared Function GetSenderBottomPanelBackGround() As Bitmap
        Dim r As Rectangle = New Rectangle(0, 0, 2, 1)
        Dim bmp As Bitmap = New Bitmap(r.Width, 40)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim gbr = New SolidBrush(ColorTranslator.FromHtml(COLOR_BOTTOM_PANEL_BORDER))
        g.Clear(ColorTranslator.FromHtml(COLOR_BOTTOM_PANEL))
        g.FillRectangle(gbr, r)
        gbr.Dispose()
        g.Dispose()
        Return bmp
    End Function
End Class
