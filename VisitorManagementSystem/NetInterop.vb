Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

''' <summary>This machine's own network addresses.</summary>
Public Class NetInterop

    ''' <summary>The IPv4 addresses of the interfaces that are up, other interfaces' before loopback.</summary>
    Public Shared Function GetAddresses() As IPAddress()
        Dim lstAddresses As New List(Of IPAddress)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If nic.OperationalStatus = OperationalStatus.Up OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then
                For Each objAddress As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    If objAddress.Address.AddressFamily = AddressFamily.InterNetwork Then lstAddresses.Add(objAddress.Address)
                Next
            End If
        Next
        Return lstAddresses.OrderBy(Function(a) IPAddress.IsLoopback(a)).ToArray()
    End Function

    ''' <summary>This machine's own address, "" when it has none.</summary>
    Public Shared Function GetLocalIP() As String
        Dim objAddresses() As IPAddress = GetAddresses()
        Return If(objAddresses.Length > 0, objAddresses(0).ToString(), "")
    End Function
End Class
