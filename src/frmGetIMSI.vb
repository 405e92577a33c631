Imports MobUtils

''' <summary>
''' Finds the port of a sender profile's modem: tests the default port, then the others, and stops
''' at the first modem with the profile's IMSI.
''' </summary>
Public Class frmGetIMSI
    ''' <summary>
    ''' Carries the details of the modem whose IMSI matched, built from the tester's Connected
    ''' arguments.
    ''' </summary>
    Public Class SuccessfullEventArgs
        Inherits EventArgs

        Public Sub New(ByVal vDeviceInfo As DeviceInfo)
            Me.DeviceInfo = vDeviceInfo
        End Sub

        Public ReadOnly DeviceInfo As DeviceInfo
    End Class

    ''' <summary>
    ''' Raised when a port's IMSI matches, just before the form closes; callers of
    ''' ShowMeForAutoSelect get the result here.
    ''' </summary>
    Public Event Successfull(ByVal sender As Object, ByVal e As SuccessfullEventArgs)

    ''' <summary>
    ''' The service connected to the modem that was found.
    ''' </summary>
    Public CurrentService As CService

    Private mIMSI As String
    ''' <summary>
    ''' Ports in test order; mIndex points at the one being tested, and the same index addresses its
    ''' row in lstPorts.
    ''' </summary>
    Private mPorts As New List(Of String)
    Private mIndex As Integer
    Private WithEvents mTester As PortTester

    Public Sub New()
        InitializeComponent()
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
    End Sub

    ''' <summary>
    ''' Returns at once with the form shown and the first test running; the outcome comes later,
    ''' through Successfull or the red message.
    ''' </summary>
    Public Shared Function ShowMeForAutoSelect(ByVal ProfileName As String, ByVal IMSI As String, ByVal DefaultPort As String) As frmGetIMSI
        Dim f As New frmGetIMSI
        f.mIMSI = IMSI
        f.lblMessage.Text = String.Format("Searching the device of {0} (IMSI {1})", ProfileName, IMSI)
        ' The default port goes first and ports already listed are skipped, so with default COM3
        ' and modems on COM1 and COM3 the order is COM3, COM1.
        If DefaultPort <> "" Then f.mPorts.Add(DefaultPort)
        For Each m As Modem In Modem.GetModems()
            If Not f.mPorts.Contains(m.Port) Then f.mPorts.Add(m.Port)
        Next
        For i As Integer = 0 To f.mPorts.Count - 1
            f.lstPorts.Items.Add("")
            f.SetStatus(i, Port.STATUS_UNVERIFIED)
        Next
        f.Show()
        f.TestNextPort()
        Return f
    End Function

    Private Sub SetStatus(ByVal index As Integer, ByVal status As String)
        lstPorts.Items(index) = String.Format("{0}   {1}", mPorts(index), status)
    End Sub

    ''' <summary>
    ''' Once past the last port, the search ends with a message and Cancel turns into Close.
    ''' </summary>
    Private Sub TestNextPort()
        If mIndex >= mPorts.Count Then
            lblMessage.ForeColor = Color.Red
            lblMessage.Text = String.Format("No device with IMSI {0} was found.", mIMSI)
            btnCancel.Text = "&Close"
            Exit Sub
        End If
        SetStatus(mIndex, Port.STATUS_CONNECTING)
        mTester = New PortTester(mPorts(mIndex), Me, True)
        mTester.Start()
    End Sub

    Private Sub mTester_Connected(ByVal sender As Object, ByVal e As PortTester.ConnectionSuccessfullEvtArgs) Handles mTester.Connected
        ' On a match the tester's service is kept and connected, and the form closes after raising
        ' Successfull; any other IMSI marks the port finished and moves on.
        If e.IMSI = mIMSI Then
            SetStatus(mIndex, Port.STATUS_SUCCESSFULL)
            CurrentService = mTester.srv
            CurrentService.Connect()
            RaiseEvent Successfull(Me, New SuccessfullEventArgs(New DeviceInfo(e.Port, e.IMSI, e.SignalLevel, e.BatteryLevel, e.Model, e.SerialNo, e.Manufacturer, e.SwVersion)))
            Me.Close()
        Else
            SetStatus(mIndex, Port.STATUS_FINISHED)
            mIndex += 1
            TestNextPort()
        End If
    End Sub

    ''' <summary>
    ''' A failed port is skipped the same way, so one dead port does not stop the search.
    ''' </summary>
    Private Sub mTester_Failed(ByVal sender As Object, ByVal e As PortTester.ConnectionFailureEvtArgs) Handles mTester.Failed
        SetStatus(mIndex, Port.STATUS_FAILED)
        mIndex += 1
        TestNextPort()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Stops a test that is still running before closing.
        If mTester IsNot Nothing Then mTester.StopAndKill()
        Me.Close()
    End Sub
End Class
