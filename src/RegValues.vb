''' <summary>
''' Stores licensing and customer details as named string values under one fixed subkey of
''' HKEY_LOCAL_MACHINE. Each shared property maps to one value name. It reads through
''' GetMachineKeyValue and writes through SetMachineKeyValue, and its Get and Set use the same name,
''' so a value that is written reads back.
''' </summary>
Public Class RegValues

#Region " Constants "

    Private Const Manufacturer As String = "Lanvorix Quanefen"
    Private Const ProductName As String = "SMS Frenzy Standard"
    ' No trailing backslash: Mono's registry keeps a key opened with one apart from the same key
    ' read through Registry.GetValue, so a value written would not be read back.
    Private Const PathMachineSubKey As String = "SOFTWARE\" & Manufacturer & "\" & _
     ProductName
    Private Const PathMachine As String = "HKEY_LOCAL_MACHINE\" & PathMachineSubKey

#End Region

#Region " Get Key Value "
    ''' <summary>
    ''' Registry.GetValue returns the empty-string default when the value is missing and Nothing
    ''' when the key itself is missing. Convert.ToString turns Nothing into an empty string, so
    ''' callers never receive Nothing.
    ''' </summary>
    Private Shared Function GetMachineKeyValue(ByVal keyName As String) As String
        Dim objectValue As Object = My.Computer.Registry.GetValue( _
           RegValues.PathMachine, keyName, "")
        Return Convert.ToString(objectValue)
    End Function

    ''' <summary>
    ''' Opens the subkey for writing but never creates it, so if the key does not exist the value is
    ''' silently dropped. Writing under HKEY_LOCAL_MACHINE needs sufficient rights; without them
    ''' OpenSubKey throws.
    ''' </summary>
    Private Shared Sub SetMachineKeyValue(ByVal keyName As String, ByVal value As String)
        Dim subKey As Microsoft.Win32.RegistryKey = _
              My.Computer.Registry.LocalMachine.OpenSubKey( _
              RegValues.PathMachineSubKey, True)

        If subKey IsNot Nothing Then
            ' The handle is closed only on this path, since a missing key yields no handle to
            ' release.
            subKey.SetValue(keyName, value)
            subKey.Close()
        End If
    End Sub

    Public Shared Property ProductSerialNumber() As String
        Get
            Return GetMachineKeyValue("Product Serial Number")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Product Serial Number", value)
        End Set
    End Property

    Public Shared Property Location() As String
        Get
            Return GetMachineKeyValue("Location")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Location", value)
        End Set
    End Property

    Public Shared Property LastActivationDate() As String
        Get
            Return GetMachineKeyValue("Last Activation Date")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Last Activation Date", value)
        End Set
    End Property

    Public Shared Property CustomerName() As String
        Get
            Return GetMachineKeyValue("Customer Name")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Customer Name", value)
        End Set
    End Property

    Public Shared Property CompanyName() As String
        Get
            Return GetMachineKeyValue("Company Name")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Company Name", value)
        End Set
    End Property

    Public Shared Property ActivationNumber() As String
        Get
            Return GetMachineKeyValue("Activation Number")
        End Get
        Set(ByVal value As String)
            SetMachineKeyValue("Activation Number", value)
        End Set
    End Property

#End Region


End Class
