' Stand-in for System.Management (WMI), which Mono does not serve (its ManagementClass.GetInstances throws
' NotImplementedException). Compiled into the program in the namespace System.Management, so these classes are
' used instead of the framework's. Only the members the program calls, and only the WMI class it queries:
' Win32_NetworkAdapterConfiguration, one object per network interface of this machine, read through
' System.Net.NetworkInformation.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Global.System.Management

    Public Class ManagementClass
        Private ReadOnly mPath As String

        Public Sub New(ByVal path As String)
            mPath = path
        End Sub

        ''' <summary>The instances of the class: for Win32_NetworkAdapterConfiguration, one per network interface.</summary>
        Public Function GetInstances() As ManagementObjectCollection
            If Not String.Equals(mPath, "Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("WMI class " & mPath & " is not served here.")
            End If
            Dim lst As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim ips As New List(Of String), v6 As New List(Of String)
                For Each a As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    If a.Address.AddressFamily = AddressFamily.InterNetwork Then ips.Add(a.Address.ToString()) Else v6.Add(a.Address.ToString())
                Next
                ' TCP/IP is bound when the interface is not down and has an IPv4 address (Mono reports the
                ' loopback's status as Unknown); WMI gives no address list to the other adapters.
                Dim enabled As Boolean = nic.OperationalStatus <> OperationalStatus.Down AndAlso ips.Count > 0
                ips.AddRange(v6)
                Dim mac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
                If mac.Length = 0 Then mac = New Byte(5) {}
                Dim o As New ManagementObject
                o.Props("IPEnabled") = enabled
                o.Props("IPAddress") = If(enabled, ips.ToArray(), Nothing)
                o.Props("MacAddress") = BitConverter.ToString(mac).Replace("-", ":")
                o.Props("Description") = nic.Description
                lst.Add(o)
            Next
            Return New ManagementObjectCollection(lst)
        End Function

        ''' <summary>WMI releases the class here; the stand-in holds nothing to release.</summary>
        Public Sub Dispose()
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        Private ReadOnly mItems As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            mItems = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        ''' <summary>Releases the objects it holds.</summary>
        Public Sub Dispose()
            mItems.Clear()
        End Sub
    End Class

    Public Class ManagementObject
        Friend ReadOnly Props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A property of the WMI object by name.</summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Props(propertyName)
            End Get
        End Property

        ''' <summary>Releases the properties it holds.</summary>
        Public Sub Dispose()
            Props.Clear()
        End Sub
    End Class

End Namespace
