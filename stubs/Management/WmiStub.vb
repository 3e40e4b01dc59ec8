' Stand-in for Windows WMI (System.Management), which mono does not implement. It answers only the
' class Win32_NetworkAdapterConfiguration, with one object per network interface of this machine
' (System.Net.NetworkInformation): "MacAddress" as WMI writes it ("00:1A:2B:3C:4D:5E", Nothing where
' the interface has none, such as loopback) and "IPEnabled", True for an interface that is up and
' has an IP address.
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class ManagementClass

        Private strClase As String

        Public Sub New(ByVal path As String)
            strClase = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            If Not String.Equals(strClase, "Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Clase WMI no disponible: " & strClase)
            End If
            Dim lstObjetos As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                lstObjetos.Add(New ManagementObject(nic))
            Next
            Return New ManagementObjectCollection(lstObjetos)
        End Function

    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        Private lstObjetos As List(Of ManagementObject)

        Friend Sub New(ByVal objetos As List(Of ManagementObject))
            lstObjetos = objetos
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return lstObjetos.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstObjetos.GetEnumerator()
        End Function

    End Class

    Public Class ManagementObject

        Private dicPropiedades As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal nic As NetworkInterface)
            Dim bytMac As Byte() = nic.GetPhysicalAddress().GetAddressBytes()
            Dim strMac As String = Nothing
            If bytMac.Any(Function(b) b <> 0) Then
                strMac = String.Join(":", bytMac.Select(Function(b) b.ToString("X2")))
            End If
            dicPropiedades("MacAddress") = strMac
            dicPropiedades("IPEnabled") = nic.OperationalStatus = OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return dicPropiedades(propertyName)
            End Get
        End Property

    End Class

End Namespace
