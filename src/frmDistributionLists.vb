''' <summary>
''' Lets the user add, rename and delete distribution lists through DistributionList, and start an
''' SMS addressed to the selected list. A DataView over DistributionList.AllItemsInMemory backs the
''' list box, so a list box index also serves as the row index used to read a list's Id. Each edit
''' calls DistributionList, marks the form changed and refills the list box. Closing returns OK only
''' if an edit ran.
''' </summary>
Public Class frmDistributionLists

    ''' <summary>
    ''' Created once, on the first refill, and reused afterwards, so its row order always matches
    ''' the list box item order.
    ''' </summary>
    Private dvDL As DataView
    Private IsDLPopulating As Boolean
    Private IsChanged As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        PopulateLists()
    End Sub


    Public Sub PopulateLists()
        If dvDL Is Nothing Then
            dvDL = New DataView(DistributionList.AllItemsInMemory)
        End If
        Me.IsDLPopulating = True
        Dim selectedIDX As Integer
        ' The selection is saved before Clear so it can be restored by position after the reload.
        selectedIDX = Me.lstList.SelectedIndex
        Me.lstList.Items.Clear()
        For x As Integer = 0 To dvDL.Count - 1
            Me.lstList.Items.Add(dvDL(x)("Name"))
        Next
        Me.IsDLPopulating = False
        ' The old index is kept only if it still fits. For example, with index 2 selected among 3
        ' items, a delete leaves 2 items, so 2 is not below 2 and the selection falls to -1.
        If selectedIDX < Me.lstList.Items.Count Then
            Me.lstList.SelectedIndex = selectedIDX
        Else
            Me.lstList.SelectedIndex = -1
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Me.txtListName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter List Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        DistributionList.Add(Me.txtListName.Text)
        Me.IsChanged = True
        Me.PopulateLists()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Me.txtListName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter List Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Me.lstList.SelectedIndex >= 0 Then
            ' The list box index doubles as the DataView row index because both hold rows in the
            ' same order.
            Dim listID As Integer = CInt(Me.dvDL(Me.lstList.SelectedIndex)("Id"))
            DistributionList.Update(listID, Me.txtListName.Text)
            Me.IsChanged = True
            Me.PopulateLists()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Me.lstList.SelectedIndex >= 0 Then
            Dim listId As Integer = CInt(Me.dvDL(Me.lstList.SelectedIndex)("Id"))
            DistributionList.Delete(CStr(listId))
            Me.IsChanged = True
            Me.PopulateLists()
        End If
    End Sub

    Private Sub btncClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncClose.Click
        If IsChanged Then
            ' OK tells the caller that at least one add, update or delete ran while the form was
            ' open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        If Me.lstList.SelectedIndex >= 0 Then
            ' Copies the name into the text box so Update edits the selected list's current name.
            Me.txtListName.Text = Me.lstList.SelectedItem.ToString
        Else
            Me.txtListName.Text = ""
        End If
    End Sub

    Public Shared Sub ShowMeModal()
        UIManager.ShowModal(New frmDistributionLists)
    End Sub

    Private Sub btnSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMS.Click
        Me.Close()
        If Me.lstList.SelectedIndex >= 0 Then
            Dim frm As frmComposeSMS = frmComposeSMS.ShowMe()
            If frm Is Nothing Then Exit Sub
            With dvDL(Me.lstList.SelectedIndex)
                ' The whole list is added to the compose form as one receiver, identified by its
                ' Id and Name.
                frm.AddReceiver(CInt(.Item("Id")), CStr(.Item("Name")), String.Empty, True)
            End With
        End If
    End Sub

End Class
