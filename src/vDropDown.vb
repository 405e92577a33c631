' A ComboBox locked to drop-down-list style whose face is painted by hand after each WM_PAINT
' while the cursor is away. The custom face fills the client area with BackColor and draws Text in
' TextColor. Mouse enter and hover clear the CursorIsAway flag, and mouse leave or closing the
' list sets it again. Each change invalidates the control, so the native look appears only while
' the mouse is over it.
Imports System, System.Drawing, System.ComponentModel

Public Class vDropDown
    Inherits ComboBox

    ''' <summary>
    ''' Starts True so the first paint after creation already shows the custom face.
    ''' </summary>
    Private CursorIsAway As Boolean = True
    Private ThumbState As ButtonState = ButtonState.Inactive

    <DefaultValue(GetType(Color), "Color.Black")> _
    Private mTextColor As Color

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        MyBase.DropDownStyle = ComboBoxStyle.DropDownList


    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base paint runs first, so DrawThumb draws over the native result instead of being
        ' overwritten by it.
        MyBase.WndProc(m)
        Const WM_PAINT As Integer = 15
        Select Case m.Msg
            Case WM_PAINT
                If CursorIsAway Then DrawThumb()
        End Select
    End Sub

    Public Property TextColor() As System.Drawing.Color
        Get
            Return mTextColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mTextColor = value
        End Set
    End Property

    Protected Overridable Sub DrawThumb()

        Using g As Graphics = CreateGraphics()
            DrawThumb(g)
        End Using
    End Sub

    Protected Overridable Sub DrawThumb(ByVal g As Graphics)

        Dim f As TextFormatFlags = TextFormatFlags.EndEllipsis Or _
                TextFormatFlags.NoPadding

        ' The fill uses the full client rectangle, so the drop-down arrow is covered as well.
        Dim thumbrec As Rectangle = ClientRectangle
        f = f Or _
            TextFormatFlags.Default Or _
            TextFormatFlags.VerticalCenter

        Using backBrush As New SolidBrush(BackColor)
            g.FillRectangle(backBrush, thumbrec)
        End Using
        ' Shifting 4 pixels right gives the text a left margin, and the width is kept.
        thumbrec.Offset(4, 0)
        TextRenderer.DrawText(g, Text, Font, thumbrec, TextColor, BackColor, f)

    End Sub

    Private Sub vDropDown_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DropDownClosed
        CursorIsAway = True
        Me.Invalidate()
    End Sub

    Private Sub vDropDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        CursorIsAway = False
        Me.Invalidate()
    End Sub

    Private Sub vDropDown_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        CursorIsAway = False
        Me.Invalidate()
    End Sub

    Private Sub vDropDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        CursorIsAway = True
        Me.Invalidate()
    End Sub
End Class
