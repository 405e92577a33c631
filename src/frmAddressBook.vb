''' <summary>
''' Shows the distribution lists in a list box, with a leading "Show All Contacts" entry, and loads
''' the matching contacts into a grid. Typing in the search box narrows that grid through a row
''' filter on the loaded table. Selected grid rows are passed as receivers to the parent form when
''' it is a frmComposeSMS, through the add button, the Enter key or a double-click. Because of the
''' leading entry, list positions run one ahead of the DataView rows. IsDLPopulating stops contacts
''' reloading while the list is rebuilt.
''' </summary>
Public Class frmAddressBook
    Private dvDL As DataView
    Private dtContacts As DataTable
    ''' <summary>
    ''' True only while PopulateDL clears and refills the list, so the SelectedIndexChanged events
    ''' raised then do not reload contacts.
    ''' </summary>
    Private IsDLPopulating As Boolean = False
    Private mMyParentForm As System.Windows.Forms.Form

#Region " Constructor "
    Public Sub New()
        InitializeComponent()

        PopulateDL()
        ' Setting index 0 raises SelectedIndexChanged, which loads all contacts, so dtContacts
        ' exists before the search box is used.
        lstDistributionList.SelectedIndex = 0

        Icon = My.Resources.SfIcon
    End Sub

    Private ReadOnly Property CurrentDLId As Integer
        Get
            ' List index n maps to dvDL row n-1. For example, index 3 reads row 2, while show-all
            ' (0) or no selection (-1) gives 0.
            If lstDistributionList.SelectedIndex > 0 Then
                Return CInt(dvDL(lstDistributionList.SelectedIndex - 1).Item("Id"))
            Else
                Return 0
            End If
        End Get
    End Property
#End Region

#Region " Populate Data "
    Public Sub PopulateDL()
        ' The view is built once and reused by later calls.
        If (dvDL Is Nothing) Then
            dvDL = New DataView(DistributionList.AllItemsInMemory)
        End If

        IsDLPopulating = True

        ' Keeps the old selection so it can be restored. If the rebuilt list is too short, it
        ' falls back to show-all. The restore runs after the flag is cleared, so it can reload
        ' contacts.
        Dim temp As Integer = lstDistributionList.SelectedIndex

        lstDistributionList.Items.Clear()
        lstDistributionList.Items.Add("Show All Contacts")
        For i As Integer = 0 To dvDL.Count - 1
            lstDistributionList.Items.Add(dvDL(i).Item("Name"))
        Next

        IsDLPopulating = False

        If temp < lstDistributionList.Items.Count Then
            lstDistributionList.SelectedIndex = temp
        Else
            lstDistributionList.SelectedIndex = 0
        End If
    End Sub

    Private Sub lstDistributionList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDistributionList.SelectedIndexChanged
        If Not IsDLPopulating Then
            PopulateContacts()
        End If
    End Sub

    Public Sub PopulateContacts()
        If Not dtContacts Is Nothing Then
            dtContacts.Dispose()
        End If

        If lstDistributionList.SelectedIndex <= 0 Then 'Show all
            dtContacts = Contact.GetAll()
            lstDistributionList.SelectedIndex = 0
        Else
            dtContacts = Contact.GetByDistributionList(CurrentDLId)
        End If

        ' The grid binds to DefaultView, so the RowFilter set by the search box applies to it.
        gvContacts.DataSource = dtContacts.DefaultView
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' fields of interest are FirstName, LastName, Mobile, Email, City

        Dim searchText As New System.Text.StringBuilder
        ' Escapes the text for a LIKE expression. Brackets make [, ], * and % literal, and a
        ' doubled quote keeps the string literal closed. For example, "50%" becomes "50[%]".
        For Each ch As Char In txtSearch.Text
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                searchText.Append("[").Append(ch).Append("]")
            ElseIf ch = "'"c Then
                searchText.Append("''")
            Else
                searchText.Append(ch)
            End If
        Next

        ' A row is kept when any of the five columns contains the text.
        dtContacts.DefaultView.RowFilter = _
            String.Format( _
                        "FirstName like '%{0}%' " & _
                        "or LastName like '%{0}%' " & _
                        "or Mobile like '%{0}%' " & _
                        " or Email like '%{0}%' " & _
                        "or City like '%{0}%'", searchText.ToString())
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Public Property MyParentForm() As System.Windows.Forms.Form
        Get
            Return mMyParentForm
        End Get
        Set(ByVal value As System.Windows.Forms.Form)
            mMyParentForm = value
        End Set
    End Property
#End Region

#Region " Add to List "
    Private Sub gvContacts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvContacts.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAddToList_Click(btnAddToList, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub gvContacts_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvContacts.MouseDoubleClick
        btnAddToList_Click(btnAddToList, System.EventArgs.Empty)
    End Sub

    Private Sub btnAddToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToList.Click
        ' The message does not leave the method; with no rows selected, the loop below runs zero
        ' times.
        If gvContacts.SelectedRows.Count = 0 Then
            MessageBox.Show("Nothing Selected")
        End If

        If TypeOf MyParentForm Is frmComposeSMS Then
            Dim Form As frmComposeSMS = CType(MyParentForm, frmComposeSMS)

            For i As Integer = 0 To (gvContacts.SelectedRows.Count - 1)
                ' Cells are read by position (0 Id, 1 first name, 3 mobile), so this depends on
                ' the column order of the table bound to the grid.
                Dim Id As Integer = CInt(gvContacts.SelectedRows.Item(i).Cells(0).Value)
                Dim FirstName As String = CStr(gvContacts.SelectedRows.Item(i).Cells(1).Value)
                Dim Mobile As String = CStr(gvContacts.SelectedRows.Item(i).Cells(3).Value)

                Form.AddReceiver(Id, FirstName, Mobile)
            Next

        End If
    End Sub
#End Region

#Region " Show Me "
    Public Shared Sub ShowMe(ByVal MyParent As Form)
        Dim Form As New frmAddressBook
        Form.MyParentForm = MyParent
        UIManager.ShowFormOwned(Form, MyParent)
    End Sub
#End Region
End Class
