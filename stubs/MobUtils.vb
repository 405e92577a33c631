' Stand-in for the MobUtils GSM modem library and for the modem itself (a device), which cannot be
' had here. CService plays the modems listed in modems.txt in the data folder (the DataDirectory, else
' the program's folder), one line each:
'   port;IMSI;manufacturer;model;serial no;software version;signal;battery;subscriber number
' SendMessage appends one line per SMS to sent.log in the same folder.
Imports System.IO

Namespace Global.MobUtils

    Public Enum QueryStatus
        StatusOk
        StatusError
    End Enum

    Public Class QueryEventArgs
        Inherits EventArgs

        Public Sub New(ByVal status As QueryStatus, ByVal message As String)
            Me.Status = status
            Me.Message = message
        End Sub

        Public ReadOnly Status As QueryStatus
        Public ReadOnly Message As String
    End Class

    Public Class CDeviceInfo
        Public Imsi, Manufacturer, Model, SerialNo, SwVersion, SubscriberNumber As String
        Public SignalLevel, BatteryLevel As Integer
    End Class

    Public Class COutgoingMessage
        Public Sub New(ByVal receiver As String, ByVal text As String)
            Me.Receiver = receiver
            Me.Text = text
        End Sub

        Public Receiver, Text As String
        Public FlashSms, StatusReport As Boolean
        Public ValidityPeriod, Encoding As Short
    End Class

    Public Class CService
        Public Event QueryStatusChanged(ByVal sender As Object, ByVal e As QueryEventArgs)

        Private mPort As String
        Private mConnected As Boolean
        Public ReadOnly DeviceInfo As New CDeviceInfo

        Public Sub New(ByVal port As String, ByVal baudRate As Integer, ByVal pin As String, ByVal smsc As String, ByVal networkKey As String)
            mPort = port
        End Sub

        Public ReadOnly Property Connected() As Boolean
            Get
                Return mConnected
            End Get
        End Property

        Public Shared ReadOnly Property DataFolder() As String
            Get
                Dim folder As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
                If String.IsNullOrEmpty(folder) Then folder = AppDomain.CurrentDomain.BaseDirectory
                Return folder
            End Get
        End Property

        ''' <summary>
        ''' The file or folder that this path names whatever the case of its letters, as Windows finds
        ''' it (the stand-ins of the data drivers share this rule); the path itself when none exists.
        ''' </summary>
        Friend Shared Function FindPath(ByVal name As String) As String
            Dim parent As String = Path.GetDirectoryName(name)
            If File.Exists(name) OrElse Directory.Exists(name) OrElse String.IsNullOrEmpty(parent) Then Return name
            parent = FindPath(parent)
            If Directory.Exists(parent) Then
                For Each entry As String In Directory.GetFileSystemEntries(parent)
                    If String.Equals(Path.GetFileName(entry), Path.GetFileName(name), StringComparison.OrdinalIgnoreCase) Then Return entry
                Next
            End If
            Return Path.Combine(parent, Path.GetFileName(name))
        End Function

        ''' <summary>
        ''' The fields of the modem listed at this port, or Nothing when none is.
        ''' </summary>
        Private Function FindModem() As String()
            Dim file As String = Path.Combine(DataFolder, "modems.txt")
            If Not IO.File.Exists(file) Then Return Nothing
            For Each line As String In IO.File.ReadAllLines(file)
                Dim fields() As String = line.Split(";"c)
                If fields.Length >= 9 AndAlso String.Equals(fields(0).Trim(), mPort, StringComparison.OrdinalIgnoreCase) Then Return fields
            Next
            Return Nothing
        End Function

        Public Sub Connect()
            If FindModem() Is Nothing Then Throw New IOException(String.Format("No modem answers at port {0}.", mPort))
            mConnected = True
        End Sub

        Public Sub Disconnect()
            mConnected = False
        End Sub

        Public Sub RefreshDeviceInfo()
            Dim f() As String = CheckModem()
            DeviceInfo.Imsi = f(1).Trim()
            DeviceInfo.Manufacturer = f(2).Trim()
            DeviceInfo.Model = f(3).Trim()
            DeviceInfo.SerialNo = f(4).Trim()
            DeviceInfo.SwVersion = f(5).Trim()
            DeviceInfo.SignalLevel = CInt(Val(f(6)))
            DeviceInfo.BatteryLevel = CInt(Val(f(7)))
            DeviceInfo.SubscriberNumber = f(8).Trim()
        End Sub

        ''' <summary>
        ''' A modem that is no longer listed has gone away: the connection drops with StatusError.
        ''' </summary>
        Private Function CheckModem() As String()
            If Not mConnected Then Throw New IOException(String.Format("Port {0} is not connected.", mPort))
            Dim f() As String = FindModem()
            If f Is Nothing Then
                mConnected = False
                Dim msg As String = String.Format("The modem at port {0} does not answer.", mPort)
                RaiseEvent QueryStatusChanged(Me, New QueryEventArgs(QueryStatus.StatusError, msg))
                Throw New IOException(msg)
            End If
            Return f
        End Function

        ''' <summary>
        ''' The network refuses a receiver that is not a phone number, as a modem reports +CMS ERROR.
        ''' </summary>
        Public Sub SendMessage(ByVal m As COutgoingMessage)
            CheckModem()
            Dim number As String = If(m.Receiver, "").Trim()
            If number.StartsWith("+") Then number = number.Substring(1)
            If number.Length = 0 OrElse Not number.All(AddressOf Char.IsDigit) Then
                Throw New IOException(String.Format("+CMS ERROR: invalid destination address {0}", m.Receiver))
            End If
            Dim line As String = String.Join(vbTab, New String() {Now.ToString("yyyy-MM-dd HH:mm:ss"), mPort, m.Receiver, m.FlashSms.ToString(), m.StatusReport.ToString(), m.ValidityPeriod.ToString(), m.Encoding.ToString(), m.Text.Replace(vbCr, " ").Replace(vbLf, " ")})
            IO.File.AppendAllText(Path.Combine(DataFolder, "sent.log"), line & Environment.NewLine)
        End Sub
    End Class
End Namespace
