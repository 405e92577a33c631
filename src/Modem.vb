' Lists the machine's serial ports as Modem objects, each paired with a display name found in the
' registry. GetModems walks the serial port names and calls GetModemNameFromPortName for each one.
' That function scans the modem entries and matches each driver's AttachedTo value against the
' port name.
Imports System.Collections.ObjectModel
Imports Microsoft.Win32

Public Class Modem
    Private mName As String
    Private mPort As String

    Public ReadOnly Property Name() As String
        Get
            Return mName
        End Get
    End Property
    Public ReadOnly Property Port() As String
        Get
            Return mPort
        End Get
    End Property

    ''' <summary>
    ''' Repeats the registry lookup on every read instead of returning the stored Name.
    ''' </summary>
    Public ReadOnly Property GetModemName() As String
        Get
            Return GetModemNameFromPortName(Me.Port)
        End Get
    End Property

    Public Sub New(ByVal name As String, ByVal port As String)
        Me.mName = name
        Me.mPort = port
    End Sub

    ''' <summary>
    ''' Leaves Name and Port as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Shared Function GetModems() As ReadOnlyCollection(Of Modem)
        Dim list As New List(Of Modem)

        For Each port As String In My.Computer.Ports.SerialPortNames
            list.Add(New Modem(GetModemNameFromPortName(port), port))
        Next

        Return New ReadOnlyCollection(Of Modem)(list)
    End Function

    ''' <summary>
    ''' Returns the FriendlyName of the first modem whose driver key names this port in AttachedTo.
    ''' Returns the literal &lt;Unknown&gt; when the modem key is missing or nothing matches. With
    ''' no declared return type, the function returns Object.
    ''' </summary>
    Private Shared Function GetModemNameFromPortName(ByVal pPort As String)
        Dim ModemSubKeyName, serviceTypeName As String, slist As String()
        Dim ModemKey, ModemSubKey, serviceTypeKey As RegistryKey
        ' Reads the fixed ControlSet001 path under the local machine hive, opened read-only.
        ModemKey = Registry.LocalMachine.OpenSubKey("SYSTEM\ControlSet001\Enum\Root\MODEM")
        If Not ModemKey Is Nothing Then
            Using ModemKey
                slist = ModemKey.GetSubKeyNames()
                For Each ModemSubKeyName In slist
                    ModemSubKey = ModemKey.OpenSubKey(ModemSubKeyName)
                    Using ModemSubKey
                        ' Entries without a FriendlyName, or whose driver key is missing, are skipped.
                        If Not ModemSubKey.GetValue("FriendlyName") Is Nothing Then
                            serviceTypeName = ModemSubKey.GetValue("FriendlyName")
                            serviceTypeKey = Registry.LocalMachine.OpenSubKey("SYSTEM\ControlSet001\Control\Class\" & ModemSubKey.GetValue("Driver"))
                            If Not serviceTypeKey Is Nothing Then
                                Using serviceTypeKey
                                    ' Case-sensitive comparison with the registry value: a port
                                    ' named COM3 matches only an AttachedTo of exactly COM3.
                                    If pPort = serviceTypeKey.GetValue("AttachedTo") Then Return serviceTypeName
                                End Using
                            End If
                        End If
                    End Using
                Next
            End Using
        End If
        Return "<Unknown>"
    End Function
End Class
