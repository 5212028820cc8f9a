' スタブ: Windows の WMI（System.Management）の代わり。
' WMI は Windows のサービスで、Mono の System.Management は NotImplementedException を投げるため、
' Mac_Get が呼ぶ型とメンバーだけを持ち、Win32_NetworkAdapterConfiguration の MACAddress として
' このマシンのネットワークアダプタの実際の MAC アドレスを WMI の形式（AA:BB:CC:DD:EE:FF）で返す。
' MAC アドレスの無いアダプタ（ループバック）は含めない。

Namespace System.Management

    Public Class ManagementObjectSearcher
        ' Mac_Get の問い合わせ（MACAddress のある Win32_NetworkAdapterConfiguration）だけに答える
        Public Sub New(ByVal queryString As String)
        End Sub

        ''' <summary>
        ''' The query given to the constructor is ignored here, and every non-loopback adapter with
        ''' an address is returned, whereas WMI would evaluate the query.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim oList As New List(Of ManagementObject)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim bMac() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                If nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso bMac.Length > 0 Then
                    Dim oMo As New ManagementObject
                    oMo.Properties("MACAddress") = String.Join(":", Array.ConvertAll(bMac, Function(b) b.ToString("X2")))
                    oList.Add(oMo)
                End If
            Next
            Return New ManagementObjectCollection(oList)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly oList As List(Of ManagementObject)

        Friend Sub New(ByVal objects As List(Of ManagementObject))
            oList = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return oList.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        ' WMI のプロパティ名は大文字小文字を区別しない
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

End Namespace
