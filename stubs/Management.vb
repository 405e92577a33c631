' Stand-in for WMI (System.Management), which Mono leaves unimplemented. It answers the one query the
' program makes, Win32_PhysicalMedia, with the serial numbers of this machine's disks where Linux
' shows them (/sys/block/*/device/serial), and with no objects otherwise.
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly mProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                ' An unknown property gives Nothing here, whereas WMI's indexer throws a
                ' ManagementException.
                mProperties.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property

        Friend Sub SetValue(ByVal propertyName As String, ByVal value As Object)
            mProperties(propertyName) = value
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly mQuery As String

        Public Sub New(ByVal queryString As String)
            mQuery = queryString
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            ' Only Win32_PhysicalMedia is answered; any other query returns empty, and any WHERE
            ' clause is ignored.
            If mQuery.IndexOf("Win32_PhysicalMedia", StringComparison.OrdinalIgnoreCase) < 0 OrElse Not Directory.Exists("/sys/block") Then Return result
            Dim disks As String() = Directory.GetDirectories("/sys/block")
            Array.Sort(disks, StringComparer.Ordinal)
            For Each disk As String In disks
                Dim serialFile As String = Path.Combine(disk, "device/serial")
                If File.Exists(serialFile) Then
                    Dim o As New ManagementObject
                    o.SetValue("SerialNumber", File.ReadAllText(serialFile).Trim())
                    result.Add(o)
                End If
            Next
            Return result
        End Function
    End Class
End Namespace
