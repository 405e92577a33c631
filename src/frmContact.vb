' Provides a window for creating and editing contact records. Callers get the form through ShowMe
' and then call NewContact with a distribution list id or EditContact with a contact id. Those
' calls set the IsNew, Id and DLId fields, which btnOk_Click reads to choose between Contact.Add
' and Contact.Update. After an add the form stays open and is cleared for the next entry; after an
' update it closes.
Imports System.Threading

Public Class frmContact
    ''' <summary>
    ''' Mode state shared by the public entry points and btnOk_Click: IsNew picks add or update, Id
    ''' is only meaningful when editing, and DLId is passed only to Add.
    ''' </summary>
    Dim IsNew As Boolean = True
    Dim Id As Integer
    Dim DLId As Integer = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = "New Contact"
        ShowCustomFields()

        dtpAnniversary.Format = DateTimePickerFormat.Custom
        dtpBirth.Format = DateTimePickerFormat.Custom
        ' Both pickers follow the current thread culture's short date pattern, so the displayed
        ' format changes with regional settings.
        dtpAnniversary.CustomFormat = Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern
        dtpBirth.CustomFormat = Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern
    End Sub
    Public Sub ShowCustomFields()
        Dim dt As DataTable = ContactCustomFields.AllItemsInMemory

        Dim lbl As Label

        ' Row i of the custom field table labels and reveals the pair lblF(i+1)/txtF(i+1); for
        ' example, two rows show only F1 and F2, and the rest keep their designer visibility.
        For i As Integer = 0 To dt.Rows.Count - 1
            lbl = Me.Controls("lblF" & (i + 1).ToString)
            lbl.Visible = True
            lbl.Text = dt.Rows(i)("Name")
            Me.Controls("txtF" & (i + 1).ToString).Visible = True
        Next
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Nothing gives Date its default value, which is what gets saved when a picker's check box
        ' is cleared.
        Dim Birthdate As Date = Nothing
        Dim AnniversaryDate As Date = Nothing

        If dtpBirth.Checked Then
            Birthdate = dtpBirth.Value
        End If
        If dtpAnniversary.Checked Then
            AnniversaryDate = dtpAnniversary.Value
        End If


        If IsNew Then
            ' The form is reset rather than closed, so several contacts can be entered in one go
            ' with the same DLId.
            Contact.Add(txtFirstName.Text, txtLastName.Text, txtMobile.Text, txtEmail.Text, txtCity.Text, txtF1.Text, txtF2.Text, txtF3.Text, txtF4.Text, txtF5.Text, DLId, Birthdate, AnniversaryDate, chkIsActive.Checked)
            ResetForm()

        Else
            Contact.Update(Id, txtFirstName.Text, txtLastName.Text, txtMobile.Text, txtEmail.Text, txtCity.Text, txtF1.Text, txtF2.Text, txtF3.Text, txtF4.Text, txtF5.Text, Birthdate, AnniversaryDate, chkIsActive.Checked)
            Me.Close()
        End If


    End Sub

    Public Sub ResetForm()
        txtFirstName.Text = ""
        txtLastName.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        txtCity.Text = ""

        txtF1.Text = ""
        txtF2.Text = ""
        txtF3.Text = ""
        txtF4.Text = ""
        txtF5.Text = ""

        ' Unchecking makes the picker mean "no date" to btnOk_Click, whatever Value holds.
        dtpAnniversary.Value = Now
        dtpAnniversary.Checked = False

        dtpBirth.Value = Now
        dtpBirth.Checked = False

        chkIsActive.Checked = True
        IsNew = True
    End Sub


    Public Sub EditContact(ByVal vid As Integer)
        ResetForm()
        Me.Text = "Edit Contact"
        Dim dr As OleDb.OleDbDataReader

        dr = Contact.GetById(vid)

        If dr.Read Then
            ' Appending "" turns a DBNull column into an empty string instead of failing the Text
            ' assignment.
            txtFirstName.Text = dr("FirstName") & ""
            txtLastName.Text = dr("LastName") & ""
            txtMobile.Text = dr("Mobile") & ""
            txtEmail.Text = dr("Email") & ""
            txtCity.Text = dr("City") & ""

            txtF1.Text = dr("F1") & ""
            txtF2.Text = dr("F2") & ""
            txtF3.Text = dr("F3") & ""
            txtF4.Text = dr("F4") & ""
            txtF5.Text = dr("F5") & ""

            ' A picker is checked only when the column holds a date; otherwise ResetForm has
            ' already left it unchecked.
            If Not IsDBNull(dr("BirthDate")) Then
                dtpBirth.Value = Convert.ToDateTime(dr("BirthDate"))
                dtpBirth.Checked = True
            End If

            If Not IsDBNull(dr("AnniversaryDate")) Then
                dtpAnniversary.Value = Convert.ToDateTime(dr("AnniversaryDate"))
                dtpAnniversary.Checked = True
            End If

            If Not IsDBNull(dr("IsActive")) Then
                chkIsActive.Checked = Convert.ToBoolean(dr("IsActive"))
            End If

            ' Edit mode is entered only when the record was found; otherwise the form stays in new
            ' mode.
            IsNew = False
            Id = vid
        Else
            'problem
        End If
        ' The reader is closed before Database.ActionDone runs.
        dr.Close()
        Database.ActionDone()

    End Sub

    Public Sub NewContact(ByVal DistributionListId As Integer)
        DLId = DistributionListId
        ResetForm()
        IsNew = True
        Id = 0
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Passing 0 clears DLId, so contacts added after pressing New carry 0 as their list id.
        NewContact(0)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Public Function CanClose() As Boolean
        ' Always clears the form and returns True, so ShowMe always returns the form.
        ResetForm()
        Return True
    End Function

    Public Shared Function ShowMe() As frmContact
        Dim f As frmContact
        f = UIManager.ShowFormWithPanelSingle("frmContact")
        If f.CanClose Then
            Return f
        Else
            Return Nothing
        End If
    End Function
End Class
