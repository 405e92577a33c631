''' <summary>
''' Adds, updates and deletes sender profiles. Read Port fills IMSI, model and manufacturer from
''' the modem at the default port.
''' </summary>
Public Class frmManageSenderProfiles

    ''' <summary>
    ''' Rows of the in-memory profile table, in the same order as lstList, so a list index picks its
    ''' row.
    ''' </summary>
    Private dvSP As DataView
    ''' <summary>
    ''' Close returns OK when this is set and Cancel when it is not.
    ''' </summary>
    Private IsChanged As Boolean = False
    ''' <summary>
    ''' Reads the modem for Read Port; its events come back to this form.
    ''' </summary>
    Private WithEvents mTester As PortTester

    Public Sub New()
        InitializeComponent()
        ' Type 1 is a GSM modem and 3 an HTTP gateway, which only editions with CanHTTP offer.
        lstType.Items.Add("GSM Modem")
        ' Without CanHTTP the type list holds only GSM Modem, so ProfileType can only be 1.
        If Edition.CanHTTP Then lstType.Items.Add("HTTP")
        lstType.SelectedIndex = 0
        ' The default port choices are the modems found when the form opens.
        For Each m As Modem In Modem.GetModems()
            lstDefaultPort.Items.Add(m.Port)
        Next
        PopulateLists()
    End Sub

    Private ReadOnly Property ProfileType() As Integer
        Get
            ' Index 1 maps to type 3, and index 0 maps to type 1.
            Return IIf(lstType.SelectedIndex = 1, 3, 1)
        End Get
    End Property

    Public Sub PopulateLists()
        ' The view is made on the first call only; later calls reuse it and just refill the names.
        If dvSP Is Nothing Then dvSP = New DataView(SenderProfiles.AllItemsInMemory)
        ' The old selection index is restored when it still fits; for example, with index 2
        ' selected and 2 rows left, the selection clears to -1.
        Dim selectedIndex As Integer = lstList.SelectedIndex
        lstList.Items.Clear()
        For i As Integer = 0 To dvSP.Count - 1
            lstList.Items.Add(dvSP(i)("Name"))
        Next
        If selectedIndex < lstList.Items.Count Then
            lstList.SelectedIndex = selectedIndex
        Else
            lstList.SelectedIndex = -1
        End If
    End Sub

    Private Sub lstList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstList.SelectedIndexChanged
        If lstList.SelectedIndex < 0 Then
            ' With no selection only these fields are blanked; the type, baud rate, device and
            ' delay controls keep their values.
            For Each c As Control In New Control() {txtName, txtSenderId, txtSenderURL, txtSenderURLUnicode, lstDefaultPort, txtManufacturer, txtModel, txtIMSI}
                c.Text = ""
            Next
            Exit Sub
        End If
        Dim r As DataRowView = dvSP(lstList.SelectedIndex)
        ' Appending "" turns a DBNull column into an empty string before it reaches a control.
        txtName.Text = r("Name") & ""
        ' Type 3 selects HTTP only when the list offers it; otherwise GSM Modem is shown.
        lstType.SelectedIndex = IIf(Val(r("Type") & "") = 3 And lstType.Items.Count > 1, 1, 0)
        txtSenderId.Text = r("SenderId") & ""
        txtSenderURL.Text = r("SenderURL") & ""
        txtSenderURLUnicode.Text = r("SenderURLUnicode") & ""
        lstDefaultPort.Text = r("DefaultPort") & ""
        lstBaudrate.Text = r("Baudrate") & ""
        ' Val gives 0 for an empty or non-numeric value.
        nudDevice.Value = Val(r("Device") & "")
        txtManufacturer.Text = r("manufacturer") & ""
        txtModel.Text = r("Model") & ""
        txtIMSI.Text = r("imsi") & ""
        nudDelay.Value = Val(r("SMSSendingDelay") & "")
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Profile Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Adds a profile from the form's fields; only the name is checked.
        SenderProfiles.AddNew(txtName.Text, ProfileType, txtSenderId.Text, txtSenderURL.Text, txtSenderURLUnicode.Text, txtModel.Text, lstBaudrate.Text, nudDevice.Value, txtManufacturer.Text, txtIMSI.Text, lstDefaultPort.Text, nudDelay.Value)
        IsChanged = True
        PopulateLists()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtName.Text.Length = 0 Then
            MessageBox.Show("Please, Enter Profile Name", "Saving", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf lstList.SelectedIndex >= 0 Then
            ' Updates the selected row by its ProfileId with every field on the form.
            SenderProfiles.Update(CInt(dvSP(lstList.SelectedIndex)("ProfileId")), txtName.Text, ProfileType, txtSenderId.Text, txtSenderURL.Text, txtSenderURLUnicode.Text, txtModel.Text, lstBaudrate.Text, nudDevice.Value, txtManufacturer.Text, txtIMSI.Text, lstDefaultPort.Text, nudDelay.Value)
            IsChanged = True
            PopulateLists()
        Else
            MessageBox.Show("Please, select Item to Update")
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstList.SelectedIndex >= 0 Then
            ' Delete takes the id as a string, while Update takes it as an integer.
            SenderProfiles.Delete(CStr(dvSP(lstList.SelectedIndex)("ProfileId")))
            IsChanged = True
            PopulateLists()
        Else
            MessageBox.Show("Please, select Item to Delete")
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        lstList.SelectedIndex = -1
        ' Setting SelectedIndex to -1 raises no change event when nothing was selected, so the
        ' handler is called directly to blank the fields anyway.
        lstList_SelectedIndexChanged(lstList, EventArgs.Empty)
    End Sub

    Private Sub btnReadPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadPort.Click
        If lstDefaultPort.Text.Length = 0 Then
            MessageBox.Show("Please, select the Default Port", "Read Port", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The button stays disabled until the tester reports Connected or Failed.
        btnReadPort.Enabled = False
        mTester = New PortTester(lstDefaultPort.Text, Me, True)
        mTester.Start()
    End Sub

    Private Sub mTester_Connected(ByVal sender As Object, ByVal e As PortTester.ConnectionSuccessfullEvtArgs) Handles mTester.Connected
        ' Only IMSI, model and manufacturer are copied; nothing is saved until Add or Update.
        txtIMSI.Text = e.IMSI
        txtModel.Text = e.Model
        txtManufacturer.Text = e.Manufacturer
        btnReadPort.Enabled = True
    End Sub

    Private Sub mTester_Failed(ByVal sender As Object, ByVal e As PortTester.ConnectionFailureEvtArgs) Handles mTester.Failed
        btnReadPort.Enabled = True
        MessageBox.Show(e.ErrorMessage, "Failed to connect: " & e.Port, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub btncClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncClose.Click
        If IsChanged Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Public Shared Sub ShowMeModal()
        UIManager.ShowModal(New frmManageSenderProfiles)
    End Sub
End Class
