' Stand-in for WMI (System.Management), a Windows service that Mono does not implement. Only the
' members the licence code (ActivationCode.CodeGen) calls, answered from this machine:
' Win32_LogicalDisk gives the root file system's device number as its VolumeSerialNumber, whatever
' drive it is asked for; Win32_NetworkAdapterConfiguration gives one instance per network interface
' but loopback, with its MacAddress and IPEnabled.
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class PropertyData

        Private m_Value As Object

        Friend Sub New(ByVal Value As Object)
            m_Value = Value
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return m_Value
            End Get
        End Property

    End Class

    Public Class ManagementObject

        Private m_Properties As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Path is CLASS.KEY="VALUE"; only Win32_LogicalDisk is answered.</summary>
        Public Sub New(ByVal Path As String)
            If Not Path.StartsWith("Win32_LogicalDisk.", StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("Not found: " & Path)
            ' The line of /proc/self/mountinfo for "/" names its device as MAJOR:MINOR; the last
            ' one is what is mounted there now.
            Dim Device As String() = Nothing
            For Each Line As String In File.ReadAllLines("/proc/self/mountinfo")
                Dim Fields As String() = Line.Split(" "c)
                If Fields(4) = "/" Then Device = Fields(2).Split(":"c)
            Next
            m_Properties("VolumeSerialNumber") = New PropertyData(((CInt(Device(0)) << 20) Or CInt(Device(1))).ToString("X8"))
        End Sub

        Friend Sub New(ByVal Adapter As NetworkInterface)
            m_Properties("MacAddress") = New PropertyData(String.Join(":", Adapter.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2"))))
            m_Properties("IPEnabled") = New PropertyData(Adapter.OperationalStatus = OperationalStatus.Up AndAlso Adapter.GetIPProperties().UnicastAddresses.Count > 0)
        End Sub

        Public ReadOnly Property Properties() As Dictionary(Of String, PropertyData)
            Get
                Return m_Properties
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return m_Properties(Name).Value
            End Get
        End Property

    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementClass

        Private m_Name As String

        Public Sub New(ByVal Name As String)
            m_Name = Name
        End Sub

        ''' <summary>Only Win32_NetworkAdapterConfiguration has instances.</summary>
        Public Function GetInstances() As ManagementObjectCollection
            Dim Instances As New ManagementObjectCollection
            If m_Name <> "Win32_NetworkAdapterConfiguration" Then Return Instances
            For Each Adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If Adapter.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then Instances.Add(New ManagementObject(Adapter))
            Next
            Return Instances
        End Function

    End Class

End Namespace
