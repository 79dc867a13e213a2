' Stand-in for System.Management (WMI): under Mono ManagementObjectSearcher.Get is not implemented.
' It answers the one query the programs make, Win32_NetworkAdapterConfiguration where MACAddress is
' not null, from this machine's real network adapters (System.Net.NetworkInformation).
Imports System.Net.NetworkInformation

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Inherits ComponentModel.Component
        ''' <summary>
        ''' The query string is ignored in this stub, unlike System.Management, which runs it as a
        ''' WMI query; Get returns the same adapter objects whatever query was given.
        ''' </summary>
        Public Sub New(ByVal queryString As String)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim adapters As New ManagementObjectCollection
            For Each nic In NetworkInterface.GetAllNetworkInterfaces()
                Dim mac = nic.GetPhysicalAddress().GetAddressBytes()
                If mac.Length = 0 OrElse mac.All(Function(b) b = 0) Then Continue For
                Dim addresses = nic.GetIPProperties().UnicastAddresses
                Dim adapter As New ManagementObject
                adapter.Properties("MacAddress") = String.Join(":", mac.Select(Function(b) b.ToString("X2")))
                adapter.Properties("IPEnabled") = addresses.Count > 0
                adapter.Properties("IPAddress") = addresses.Select(Function(a) a.Address.ToString()).ToArray()
                adapter.Properties("IPSubnet") = addresses.Select(Function(a) If(a.IPv4Mask Is Nothing, "", a.IPv4Mask.ToString())).ToArray()
                adapter.Properties("DNSHostName") = Net.Dns.GetHostName()
                adapters.Add(adapter)
            Next
            Return adapters
        End Function
    End Class

    ' Enumerated only, as the real collection: it has no indexer.
    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable
        Friend ReadOnly Items As New List(Of ManagementObject)

        Friend Sub Add(ByVal adapter As ManagementObject)
            Items.Add(adapter)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Items.Clear()
        End Sub
    End Class

    Public Class ManagementObject
        Public ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

End Namespace
