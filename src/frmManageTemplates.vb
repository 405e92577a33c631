''' <summary>
''' A dialog for editing message templates. It builds a DataView over Templates.AllItemsInMemory and
''' fills the list box with each row's Title, so a list index maps straight back to a view row for
''' display, update and delete. Add, Update and Delete call into Templates, set IsChanged and refill
''' the list. Closing returns OK only if one of them ran, otherwise Cancel. Each edit of the body
''' recomputes the character count, the 160-character fragment count and the encoding label.
''' </summary>
Public Class frmManageTemplates

    Private dvTemplates As DataView
    Private IsTemplatesPopulating As Boolean
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' Set by CheckSMSText to the encoding chosen for the current body text.
    ''' </summary>
    Private SMSEncoding As Int16

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CheckSMSText()
        PopulateLists()
    End Sub

    Public Sub PopulateLists()
        ' The view is created once, and every later refill reads through this same view.
        If dvTemplates Is Nothing Then
            dvTemplates = New DataView(Templates.AllItemsInMemory)
        End If

        IsTemplatesPopulating = True

        ' The selection is saved before Clear and restored afterwards. If the list shrank, for
        ' example index 4 after the last of 5 items is deleted, 4 is not below the new count of 4,
        ' so the selection is cleared to -1.
        Dim CurrentSelectIndex As Integer = lstList.SelectedIndex
        lstList.Items.Clear()

        Dim i As Integer
        ' Items are added in view order, one per row, which is what lets later code use
        ' SelectedIndex directly as a dvTemplates row index.
        For i = 0 To dvTemplates.Count - 1 Step 1
            lstList.Items.Add(dvTemplates(i)("Title"))
        Next

        IsTemplatesPopulating = False

        If CurrentSelectIndex < lstList.Items.Count Then
            lstList.SelectedIndex = CurrentSelectIndex
        Else
            lstList.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtTemplateName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Template Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Templates.AddUser(txtTemplateName.Text, txtSMS.Text)
        IsChanged = True

        PopulateLists()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtTemplateName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Template Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If lstList.SelectedIndex >= 0 Then
            Dim TemplateId As Integer = dvTemplates(lstList.SelectedIndex)("TemplateId")
            Templates.Update(TemplateId, txtTemplateName.Text, txtSMS.Text)
            IsChanged = True
            PopulateLists()
        Else
            MessageBox.Show("Please, select Item to Update")
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstList.SelectedIndex >= 0 Then
            ' Rows flagged IsReadonly cannot be deleted. Selecting one also locks only the name
            ' box, not the body.
            If dvTemplates(lstList.SelectedIndex)("IsReadonly") = True Then
                MessageBox.Show("This is readonly template and cannot be deleted")
                Exit Sub
            Else
                Dim TemplateId As Integer = dvTemplates(lstList.SelectedIndex)("TemplateId")
                Templates.Delete(TemplateId)
                IsChanged = True
                PopulateLists()
            End If
        Else
            MessageBox.Show("Please, select Item to Delete")
        End If
    End Sub

    Private Sub btncClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncClose.Click
        If IsChanged Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If

        Me.Close()
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        If lstList.SelectedIndex >= 0 Then
            txtTemplateName.ReadOnly = dvTemplates(lstList.SelectedIndex)("IsReadonly")
            txtTemplateName.Text = dvTemplates(lstList.SelectedIndex)("Title")
            txtSMS.Text = dvTemplates(lstList.SelectedIndex)("Body")
        Else
            ' Deselecting clears only the name, so the body text stays in place.
            txtTemplateName.Text = ""
        End If
    End Sub

    Public Sub CheckSMSText()
        lblCharCount.Text = String.Format("{0} Characters", txtSMS.Text.Length.ToString)
        ' Example: 161 characters gives 161 / 160 = 1.00625, which rounds up to 2 SMS, and an
        ' empty body gives 0. The divisor is 160 whatever encoding is detected.
        lblSMSFragments.Text = String.Format("{0} SMS", Math.Ceiling(txtSMS.Text.Length / 160).ToString)

        Dim EncodingType As String = ""

        'Check if Unicode
        Dim i As Integer
        ' The checks run from widest to narrowest. Any character code above 255 selects UCS2.
        ' Otherwise any code above 127 selects Octet, for example "café" because é is 233. Text
        ' with neither falls through to GSM.
        For i = 0 To txtSMS.Text.Length - 1 Step 1
            If AscW(txtSMS.Text.Chars(i)) > 255 Then
                EncodingType = "Unicode"
                SMSEncoding = Database.SMSEncoding.UCS2
                Exit For
            End If
        Next

        'Check if 8-Bit(Octet)
        If EncodingType = "" Then
            For i = 0 To txtSMS.Text.Length - 1 Step 1
                If AscW(txtSMS.Text.Chars(i)) > 127 Then
                    EncodingType = "8-Bit(Octet)"
                    SMSEncoding = Database.SMSEncoding.Octet
                    Exit For
                End If
            Next
        End If

        'Check if 7-Bit(GSM)
        If EncodingType = "" Then
            EncodingType = "7-Bit(GSM)"
            SMSEncoding = Database.SMSEncoding.GSM
        End If

        lblEncoding.Text = EncodingType & " Encoding"
    End Sub

    Private Sub txtSMS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMS.TextChanged
        CheckSMSText()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtTemplateName.Text = ""
        txtSMS.Text = ""
        txtTemplateName.ReadOnly = False
        ' Setting -1 raises SelectedIndexChanged, which clears the name again.
        lstList.SelectedIndex = -1
    End Sub

    Public Shared Sub ShowMeModal()
        ' A new form instance is built on every call, so no state carries over between openings.
        UIManager.ShowModal(New frmManageTemplates)
    End Sub
End Class
