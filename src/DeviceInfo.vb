''' <summary>
''' Gives named text values for a port's connection states, and a read-only event-argument record
''' describing one modem. The record's values are all fixed in its constructor, so handlers that
''' receive it cannot change them.
''' </summary>
Public Class Port
    'Port States
    Public Const STATUS_UNVERIFIED = ""
    Public Const STATUS_CONNECTING = "Connecting"
    Public Const STATUS_CLOSING = "Closing"
    Public Const STATUS_SUCCESSFULL = "Successfull"
    Public Const STATUS_FAILED = "Failed"
    Public Const STATUS_CONNECTED = "Connected"
    Public Const STATUS_FINISHED = "Finished"
    Public Const STATUS_FETCHING_DETAILS = "Populating details"
End Class
''' <summary>
''' Every field is ReadOnly and assigned only in the constructor.
''' </summary>
Public Class DeviceInfo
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
