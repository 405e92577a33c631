' Tests one serial port on a CallBackThread. The worker opens a CService at 115200 baud, reads the
' modem's details, closes the port and passes a keyed result to the callback. The callback raises
' Connected with those details or Failed with the error text, then disposes the thread. The owner
' attaches its handlers before calling Start. The detail fields are shared: the worker writes them
' and the callback reads them.
Imports MobUtils

Public Class PortTester
    Public Class ConnectionFailureEvtArgs
        Inherits EventArgs

        Public Sub New(ByVal vport As String, ByVal vErrorMessage As String)
            Me.ErrorMessage = vErrorMessage
            Me.Port = vport
        End Sub

        Public ReadOnly ErrorMessage As String
        Public ReadOnly Port As String
    End Class

    Public Class ConnectionSuccessfullEvtArgs
        Inherits EventArgs

        Public Sub New(ByVal vport As String, ByVal vimsi As String, ByVal vsignallevel As Integer, ByVal vBatteryLevel As Integer, ByVal vmodel As String, ByVal vSerialNo As String, ByVal vManufacturer As String, ByVal vSwVersion As String)
            Me.Port = vport
            Me.IMSI = vimsi
            Me.SignalLevel = vsignallevel
            Me.BatteryLevel = vBatteryLevel
            Me.Model = vmodel
            Me.SerialNo = vSerialNo
            Me.Manufacturer = vManufacturer
            Me.SwVersion = vSwVersion
        End Sub

        Public ReadOnly Port As String
        Public ReadOnly IMSI As String
        Public ReadOnly SignalLevel As Integer
        Public ReadOnly BatteryLevel As Integer
        Public ReadOnly Model As String
        Public ReadOnly SerialNo As String
        Public ReadOnly Manufacturer As String
        Public ReadOnly SwVersion As String
    End Class

    Public Event Connected(ByVal sender As Object, ByVal e As ConnectionSuccessfullEvtArgs)
    Public Event Failed(ByVal sender As Object, ByVal e As ConnectionFailureEvtArgs)

    Friend Const cNetwork = "YOUR_MOBUTILS_NETWORK_KEY"
    Private cbt As CallBackThread
    Private mQueryForm As Form
    Private mPort As String
    ''' <summary>
    ''' The tests always use this fixed rate. Connection's sending service uses the profile's own
    ''' baud rate instead.
    ''' </summary>
    Private mBaudRate As Integer = 115200
    Private mAutoClose As Boolean

    Public Sub New(ByVal port As String, ByVal frm As Form, ByVal autoclose As Boolean)
        mPort = port
        mQueryForm = frm
        mAutoClose = autoclose
    End Sub

    Public Sub Start()
        ' The port name serves as the thread key, and tm_QueryPort receives it as its argument.
        cbt = New CallBackThread(mQueryForm, mPort, AddressOf tm_QueryPort, AddressOf tc_QueryPort)
        cbt.Start()
    End Sub
    Public Sub StopAndKill()
        If Not cbt Is Nothing Then
            cbt.Dispose()
        End If
    End Sub

    Private IMSI As String
    Private SignalLevel, BatteryLevel As Integer
    Private Model, SubscriberNo As String
    Private SerialNo, Manufacturer, SwVersion As String
    ''' <summary>
    ''' Still holds the service after the test has closed it. The manual-port path in Connection
    ''' does not take it over.
    ''' </summary>
    Public srv As CService
    ''' <summary>
    ''' Runs on the worker thread; key is the port name given to CallBackThread. An exception after
    ''' the connection opened still closes the port and reports Done, with any fields not yet read
    ''' left at their earlier values.
    ''' </summary>
    Public Sub tm_QueryPort(ByVal key As String)
        srv = New CService(key, mBaudRate, "", "", cNetwork)
        Try
            srv.Connect()
            srv.RefreshDeviceInfo()
            IMSI = srv.DeviceInfo.Imsi
            BatteryLevel = srv.DeviceInfo.BatteryLevel
            Model = srv.DeviceInfo.Model
            SignalLevel = srv.DeviceInfo.SignalLevel
            SubscriberNo = srv.DeviceInfo.SubscriberNumber
            SerialNo = srv.DeviceInfo.SerialNo
            Manufacturer = srv.DeviceInfo.Manufacturer
            SwVersion = srv.DeviceInfo.SwVersion

            srv.Disconnect()
            cbt.UpdateUI("Done", "Connected to " & key)

        Catch ex As Exception
            ' Once Connect has succeeded, a failure while reading the details still counts as a
            ' success, because the port itself answered.
            If srv.Connected Then
                'Connection is already successfull
                srv.Disconnect()
                cbt.UpdateUI("Done", "Connected to " & key)
            Else
                ' The key begins with Failed: and names the port. tc_QueryPort treats every key
                ' other than Done as a failure.
                cbt.UpdateUI("Failed:" & key, ex.Message)
            End If
        End Try
    End Sub
    Public Sub tc_QueryPort(ByVal key As String, ByVal msg As String)
        ' Runs once, for the worker's single UpdateUI call. The event uses mPort, which is the
        ' same name the worker used as its key.
        If key = "Done" Then
            RaiseEvent Connected(Me, New ConnectionSuccessfullEvtArgs(mPort, IMSI, SignalLevel, BatteryLevel, Model, SerialNo, Manufacturer, SwVersion))
            ' The thread is disposed on both outcomes, but cbt is set to Nothing only on success.
            cbt.Dispose()
            cbt = Nothing
        Else
            RaiseEvent Failed(Me, New ConnectionFailureEvtArgs(mPort, msg))
            cbt.Dispose()
        End If
    End Sub
End Class
