' Stand-in for System.Management (WMI), which throws NotImplementedException on Mono. Only the
' members denglvbufen.mac, ypanh and cpuxlh call, compiled into the program in place of the
' framework assembly. It answers from this machine's own facts: network interfaces, the machine
' id, /proc/cpuinfo.
Imports System.Collections.Generic

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly chaxun As String

        Public Sub New(ByVal queryString As String)
            chaxun = queryString
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim jieguo As New List(Of ManagementObject)
            ' Only the class name is looked for in the query, so a WHERE clause has no effect and
            ' any other class yields an empty list, where WMI evaluates the whole query.
            If InStr(chaxun, "Win32_NetworkAdapterConfiguration", CompareMethod.Text) <> 0 Then
                For Each ka In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                    Dim dizhi As String = ka.GetPhysicalAddress().ToString()
                    If dizhi = "" Or ka.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Loopback Then Continue For
                    Dim duan As New List(Of String)
                    For i As Integer = 0 To dizhi.Length - 2 Step 2
                        duan.Add(dizhi.Substring(i, 2))
                    Next
                    Dim wo As New ManagementObject()
                    wo.shuxing("MACAddress") = String.Join(":", duan)
                    wo.shuxing("IPEnabled") = (ka.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up)
                    jieguo.Add(wo)
                Next
            ElseIf InStr(chaxun, "Win32_Processor", CompareMethod.Text) <> 0 Then
                Dim wo As New ManagementObject()
                wo.shuxing("ProcessorId") = ProcessorId()
                jieguo.Add(wo)
            End If
            Return jieguo
        End Function

        ' Family, model and stepping of the first processor in /proc/cpuinfo, as 16 hex digits.
        Private Shared Function ProcessorId() As String
            Dim zhi As New Dictionary(Of String, Integer)
            If IO.File.Exists("/proc/cpuinfo") Then
                For Each hang In IO.File.ReadAllLines("/proc/cpuinfo")
                    Dim bufen() As String = hang.Split(":"c)
                    Dim ming As String = bufen(0).Trim()
                    If bufen.Length = 2 AndAlso Not zhi.ContainsKey(ming) AndAlso IsNumeric(bufen(1)) Then zhi(ming) = CInt(bufen(1))
                Next
            End If
            Dim du = Function(ming As String) If(zhi.ContainsKey(ming), zhi(ming), 0)
            Return (du("cpu family") * 256 + du("model") * 16 + du("stepping")).ToString("X16")
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly shuxing As New Dictionary(Of String, Object)

        Public Sub New()
        End Sub

        ' Only the logical disk path is read: its serial number comes from the machine id.
        Public Sub New(ByVal path As String)
            Dim id As String = ""
            For Each wenjian In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If IO.File.Exists(wenjian) Then id = IO.File.ReadAllText(wenjian).Trim() : Exit For
            Next
            ' Other object paths leave this object with no properties, where WMI binds to the
            ' object the path names.
            If InStr(path, "Win32_LogicalDisk", CompareMethod.Text) <> 0 Then shuxing("VolumeSerialNumber") = UCase(Left(id, 8))
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' An unknown name gives Nothing here, where WMI throws a ManagementException.
                Return If(shuxing.ContainsKey(propertyName), shuxing(propertyName), Nothing)
            End Get
        End Property

        Public ReadOnly Property Properties(ByVal propertyName As String) As PropertyData
            Get
                Return New PropertyData(Item(propertyName))
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public ReadOnly Value As Object

        Public Sub New(ByVal zhi As Object)
            Value = zhi
        End Sub
    End Class

End Namespace
