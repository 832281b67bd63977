' Stand-in for System.Management (WMI), which Mono does not implement. It serves only the class
' Win32_NetworkAdapterConfiguration with the properties IPEnabled and MacAddress, read from this
' machine's real network adapters through System.Net.NetworkInformation.
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly m_sPath As String

        Public Sub New(ByVal path As String)
            m_sPath = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            If m_sPath <> "Win32_NetworkAdapterConfiguration" Then Throw New NotSupportedException(m_sPath)
            Dim oList As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim oProps As New Dictionary(Of String, Object)
                oProps("IPEnabled") = nic.OperationalStatus = OperationalStatus.Up AndAlso
                    nic.Supports(NetworkInterfaceComponent.IPv4) AndAlso
                    nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback
                ' WMI writes the address as six colon-separated hex pairs, e.g. 02:FC:00:00:00:01.
                oProps("MacAddress") = String.Join(":", nic.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
                oList.Add(New ManagementObject(oProps))
            Next
            Return New ManagementObjectCollection(oList)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)
        Private ReadOnly m_oItems As List(Of ManagementObject)

        Friend Sub New(ByVal oItems As List(Of ManagementObject))
            m_oItems = oItems
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return m_oItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Private ReadOnly m_oProps As Dictionary(Of String, Object)

        Friend Sub New(ByVal oProps As Dictionary(Of String, Object))
            m_oProps = oProps
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return m_oProps(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
