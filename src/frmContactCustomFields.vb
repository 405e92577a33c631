' Lets the user add, rename and delete contact custom field names held by ContactCustomFields.
' Each edit goes through ContactCustomFields and then calls PopulateLists, which rebuilds the list
' box from the DataView in row order. The list position is therefore used as the row index to find
' a field's Id. Selecting an entry copies its name into the text box for editing. Closing returns
' OK if any edit was made, otherwise Cancel.
Imports System.Windows.Forms

Public Class frmContactCustomFields
    Private dvCF As DataView
    Private IsCFPopulating As Boolean
    Private IsChanged As Boolean = False

    Sub New()
        InitializeComponent()
        Me.PopulateLists()
    End Sub

    Sub PopulateLists()
        ' The view is created only on the first call and is reused by every refresh after that.
        If dvCF Is Nothing Then dvCF = New DataView(ContactCustomFields.AllItemsInMemory)

        Me.IsCFPopulating = True
        ' The selection is read before Clear, because clearing the items drops it.
        Dim selectedIndex As Integer = Me.lstList.SelectedIndex
        ' Only the first MAX_FIELD_COUNT rows are shown, so extra rows never reach the list.
        Dim itemCount As Integer = IIf(dvCF.Count > ContactCustomFields.MAX_FIELD_COUNT, ContactCustomFields.MAX_FIELD_COUNT, dvCF.Count)
        Me.lstList.Items.Clear()
        For i As Integer = 0 To itemCount - 1
            Me.lstList.Items.Add(dvCF.Item(i)("Name"))
        Next
        Me.IsCFPopulating = False

        ' Restores the old position if it still exists. For example, after deleting the last of 5
        ' fields, index 4 is no longer below 4, so nothing is selected and the text box is
        ' cleared.
        If selectedIndex < Me.lstList.Items.Count Then
            Me.lstList.SelectedIndex = selectedIndex
        Else
            Me.lstList.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Me.txtFieldName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Field Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf lstList.Items.Count >= ContactCustomFields.MAX_FIELD_COUNT Then
            MessageBox.Show(String.Format("Maximum {0} Fields can be added", ContactCustomFields.MAX_FIELD_COUNT), "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ContactCustomFields.Add(Me.txtFieldName.Text)
            Me.IsChanged = True
            Me.PopulateLists()
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Me.txtFieldName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Field Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Me.lstList.SelectedIndex >= 0 Then
            ' The list position equals the view row position, because PopulateLists fills the list
            ' from row 0 in order.
            Dim Id As Integer = dvCF.Item(Me.lstList.SelectedIndex)("Id")
            ContactCustomFields.Update(Id, Me.txtFieldName.Text)
            Me.IsChanged = True
            Me.PopulateLists()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.lstList.SelectedIndex >= 0 Then
            Dim Id As Integer = dvCF.Item(Me.lstList.SelectedIndex)("Id")
            ContactCustomFields.Delete(CStr(Id))
            Me.IsChanged = True
            Me.PopulateLists()
        End If
    End Sub

    Private Sub btncClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncClose.Click
        ' IsChanged is set by any successful add, update or delete.
        If Me.IsChanged Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        If Me.lstList.SelectedIndex >= 0 Then
            Me.txtFieldName.Text = lstList.SelectedItem.ToString
        Else
            Me.txtFieldName.Text = ""
        End If
    End Sub

    Public Shared Sub ShowMeModal()
        UIManager.ShowModal(New frmContactCustomFields)
    End Sub
End Class
