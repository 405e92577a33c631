''' <summary>
''' Lets the user browse, add, update and delete auto-text templates from AutoText.AllItemsInMemory,
''' editing each template's title, raw data and alternate text in text boxes. After every add,
''' update or delete, PopulateLists rebuilds lstList from a DataView over those items. List
''' positions are used directly as row indexes into that view, so the list and the view must stay in
''' the same order. Picking a list entry copies its fields into the text boxes, and a second list
''' inserts placeholder tokens into the raw-data box. Closing returns OK only if something was
''' saved.
''' </summary>
Public Class frmManageAutoText

    ''' <summary>
    ''' Created on the first PopulateLists call; later calls reuse the same view instead of building
    ''' a new one.
    ''' </summary>
    Private dvAutoText As DataView

    Private IsAutoTextPopulating As Boolean

    ''' <summary>
    ''' Set by each successful add, update or delete, and read on close to choose the dialog result.
    ''' </summary>
    Private IsChanged As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PopulateLists()
        PopulateRawData()
    End Sub

    Public Sub PopulateRawData()
        Dim Table As New DataTable
        Table.Columns.Add("Key")
        Table.Columns.Add("Value")

        ' The prompt row at index 0 has an empty value; the selection handler ignores index 0 and
        ' resets to it after each insert, so the same token can be picked again.
        Table.Rows.Add("Insert from List", "")
        Table.Rows.Add("First Name- Contact", "<FirstName>")
        Table.Rows.Add("Last Name- Contact", "<LastName>")
        Table.Rows.Add("City- Contact", "<City>")
        Table.Rows.Add("Email- Contact", "<Email>")

        Me.lstRawData.DataSource = Table
        Me.lstRawData.DisplayMember = "Key"
        Me.lstRawData.ValueMember = "Value"
        Me.lstRawData.SelectedIndex = 0
    End Sub


    Public Sub PopulateLists()
        If dvAutoText Is Nothing Then
            dvAutoText = New DataView(AutoText.AllItemsInMemory)
        End If
        IsAutoTextPopulating = True

        ' Clearing the items resets the selection, so the old index is kept and restored if it is
        ' still in range. For example, deleting the last of six items leaves five, and index 5 is
        ' not below 5, so the selection becomes -1 and the text boxes clear.
        Dim SelectedIndex As Integer = lstList.SelectedIndex
        lstList.Items.Clear()
        Dim i As Integer
        For i = 0 To dvAutoText.Count - 1
            lstList.Items.Add(dvAutoText(i)("Title"))

        Next
        IsAutoTextPopulating = False
        If SelectedIndex < lstList.Items.Count Then
            lstList.SelectedIndex = SelectedIndex
        Else
            lstList.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtTitle.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Template Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        AutoText.AddUser(Me.txtTitle.Text, Me.txtRawData.Text, Me.txtAlternateText.Text)
        IsChanged = True
        PopulateLists()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtTitle.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Template Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If lstList.SelectedIndex >= 0 Then
            ' The list index is used as the view row index, which holds because PopulateLists
            ' fills the list in view order.
            Dim AutoTextId As Integer = CInt(dvAutoText(lstList.SelectedIndex)("AutoTextId"))
            AutoText.Update(AutoTextId, Me.txtTitle.Text, Me.txtRawData.Text, Me.txtAlternateText.Text)
            IsChanged = True
            PopulateLists()
        Else
            MessageBox.Show("Please, select Item to Update")
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstList.SelectedIndex >= 0 Then
            ' Or evaluates both flags, and a template with either flag set is refused.
            If dvAutoText(lstList.SelectedIndex)("IsReadonly") = True _
            Or dvAutoText(lstList.SelectedIndex)("IsSystem") = True Then
                MessageBox.Show("This is readonly template and cannot be deleted")
                Exit Sub

            End If

            Dim TagId As Integer = CInt(dvAutoText(Me.lstList.SelectedIndex)("AutoTextId"))
            ' The id is read as an integer and then passed to Delete as a string.
            AutoText.Delete(CStr(TagId))
            IsChanged = True
            PopulateLists()
        Else
            MessageBox.Show("Please, select Item to Delete")
        End If

    End Sub

    Private Sub btncClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncClose.Click
        If IsChanged Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        If Me.lstList.SelectedIndex >= 0 Then
            ' Read-only templates lock the title box, and appending an empty string turns a DBNull
            ' field into empty text.
            Me.txtTitle.ReadOnly = dvAutoText(Me.lstList.SelectedIndex)("IsReadonly")
            Me.txtTitle.Text = dvAutoText(Me.lstList.SelectedIndex)("Title") & ""
            Me.txtRawData.Text = dvAutoText(Me.lstList.SelectedIndex)("RawData") & ""
            Me.txtAlternateText.Text = dvAutoText(Me.lstList.SelectedIndex)("AlternateText") & ""
        Else
            ' With nothing selected, all fields are blank and editable, which is the state
            ' btnClear produces before adding a new template.
            Me.txtTitle.Text = ""
            Me.txtRawData.Text = ""
            Me.txtAlternateText.Text = ""
            Me.txtTitle.ReadOnly = False
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lstList.SelectedIndex = -1
    End Sub

    Public Shared Sub ShowMeModal()
        UIManager.ShowModal(New frmManageAutoText)
    End Sub


    Private Sub lstRawData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRawData.SelectedIndexChanged
        If Me.lstRawData.SelectedIndex > 0 Then
            ' Assigning SelectedText inserts the token at the caret, or replaces any highlighted
            ' text.
            Me.txtRawData.SelectedText = Me.lstRawData.SelectedValue
            Me.lstRawData.SelectedIndex = 0
        End If

    End Sub
End Class
