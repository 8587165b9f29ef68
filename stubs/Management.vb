' Stand-in for WMI (System.Management), a Windows service that Mono does not have. It answers the
' one query the registration window makes, Win32_NetworkAdapterConfiguration, from this machine's
' network adapters (System.Net.NetworkInformation).
Imports System.Net.NetworkInformation

Namespace System.Management
    Public Class ManagementObjectSearcher
        Public Sub New(ByVal queryString As String)
        End Sub

        ''' <summary>One object per network adapter of this machine, loopback left out.</summary>
        Public Function [Get]() As ManagementObject()
            Dim adapters As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                    adapters.Add(New ManagementObject(nic))
                End If
            Next
            Return adapters.ToArray()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly nic As NetworkInterface

        Public Sub New(ByVal adapter As NetworkInterface)
            nic = adapter
        End Sub

        ''' <summary>IPEnabled: up with an IP address. MACAddress: as WMI writes it, 00:1A:2B:3C:4D:5E.</summary>
        Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Select Case propertyName
                    Case "IPEnabled"
                        Return nic.OperationalStatus = OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0
                    Case "MACAddress"
                        Return String.Join(":", nic.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
                End Select
                Return Nothing
            End Get
        End Property
    End Class
End Namespace
