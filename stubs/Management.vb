' Stand-in for System.Management (WMI, a Windows service; Mono throws NotImplementedException):
' answers the Win32_ classes the program queries from this machine's /sys and /proc.
Imports System.IO
Imports System.Linq

Namespace Global.System.Management
    Public Class SelectQuery
        Friend ReadOnly ClassName As String
        ' "SELECT * FROM Win32_X" or just "Win32_X".
        Public Sub New(query As String)
            ' Unlike WMI, no WQL is parsed: the class name is just the last space-separated word,
            ' so a WHERE clause is not applied ("SELECT * FROM Win32_X WHERE a=1" gives "a=1").
            ClassName = query.Trim().Substring(query.Trim().LastIndexOf(" "c) + 1)
        End Sub
    End Class

    Public Class PropertyData
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
        Friend Sub New(name As String, value As Object)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    Public Class ManagementObject
        Public ReadOnly Properties As New List(Of PropertyData)
        ' Pairs name, value, in Windows' (alphabetical) order.
        Friend Sub New(ParamArray nv As Object())
            For i = 0 To nv.Length - 1 Step 2
                Properties.Add(New PropertyData(CStr(nv(i)), nv(i + 1)))
            Next
        End Sub
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                ' A property the object lacks gives Nothing here, whereas System.Management throws
                ' ManagementException (not found).
                Return Properties.Find(Function(p) p.Name = name)?.Value
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly q As SelectQuery
        Public Sub New()
        End Sub
        Public Sub New(query As String)
            q = New SelectQuery(query)
        End Sub
        Public Sub New(query As SelectQuery)
            q = query
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim r As New List(Of ManagementObject)
            ' An unknown class, or a searcher made without a query, gives an empty list here,
            ' while WMI throws for an invalid class; here the class name must also match case
            ' exactly.
            Select Case q?.ClassName
                Case "Win32_BaseBoard"
                    r.Add(New ManagementObject("Manufacturer", Rd("/sys/class/dmi/id/board_vendor"), "Model", Nothing, "Name", "Base Board",
                        "Product", Rd("/sys/class/dmi/id/board_name"), "SerialNumber", Rd("/sys/class/dmi/id/board_serial"), "Version", Rd("/sys/class/dmi/id/board_version")))
                Case "Win32_Processor"
                    ' One per physical package, from its first /proc/cpuinfo block.
                    Dim seen As New List(Of String)
                    For Each blk In File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim c = blk.Split(CChar(vbLf)).Where(Function(l) l.Contains(":")).ToDictionary(Function(l) l.Split(":"c)(0).Trim(), Function(l) l.Substring(l.IndexOf(":"c) + 1).Trim())
                        Dim pid = If(c.ContainsKey("physical id"), c("physical id"), "0")
                        If seen.Contains(pid) Then Continue For
                        seen.Add(pid)
                        r.Add(New ManagementObject("DeviceID", "CPU" & (seen.Count - 1), "Manufacturer", V(c, "vendor_id"), "Name", V(c, "model name"),
                            "ProcessorId", CpuId(c), "SerialNumber", Nothing, "Version", Nothing))
                    Next
                Case "Win32_DiskDrive", "Win32_PhysicalMedia"
                    ' Whole disks only (they have a device link); CD drives left out as on Windows.
                    For Each d In New DirectoryInfo("/sys/block").GetDirectories().OrderBy(Function(x) x.Name)
                        If Not Directory.Exists(d.FullName & "/device") Or d.Name.StartsWith("sr") Then Continue For
                        If q.ClassName = "Win32_PhysicalMedia" Then
                            Dim s = Rd(d.FullName & "/device/serial")
                            r.Add(New ManagementObject("SerialNumber", If(s = "", Nothing, s)))
                        Else
                            Dim lt(4095) As Byte, path = Text.Encoding.UTF8.GetString(lt, 0, Math.Max(0, readlink(d.FullName, lt, lt.Length)))
                            r.Add(New ManagementObject("InterfaceType", If(path.Contains("/usb"), "USB", If(path.Contains("/ata"), "IDE", "SCSI")), "Model", Rd(d.FullName & "/device/model")))
                        End If
                    Next
            End Select
            Return r
        End Function

        <Runtime.InteropServices.DllImport("libc")>
        Private Shared Function readlink(path As String, buf As Byte(), size As Integer) As Integer
        End Function

        Private Shared Function Rd(f As String) As String
            Try
                Return File.ReadAllText(f).Trim()
            Catch
                Return ""
            End Try
        End Function

        Private Shared Function V(c As Dictionary(Of String, String), k As String) As String
            Return If(c.ContainsKey(k), c(k), "")
        End Function

        ' As Windows: CPUID leaf 1 EDX (from the flags) then EAX (signature), in hex.
        Private Shared Function CpuId(c As Dictionary(Of String, String)) As String
            Dim bits = "fpu vme de pse tsc msr pae mce cx8 apic - sep mtrr pge mca cmov pat pse36 pn clflush - dts acpi mmx fxsr sse sse2 ss ht tm ia64 pbe".Split(" "c)
            Dim fl = V(c, "flags").Split(" "c), edx As UInteger = 0
            For i = 0 To 31
                If fl.Contains(bits(i)) Then edx = edx Or (1UI << i)
            Next
            Dim fam = CInt("0" & V(c, "cpu family")), mdl = CInt("0" & V(c, "model")), stp = CInt("0" & V(c, "stepping"))
            Dim eax = stp Or (mdl And 15) << 4 Or Math.Min(fam, 15) << 8 Or If(fam >= 6, mdl >> 4, 0) << 16 Or Math.Max(fam - 15, 0) << 20
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function
    End Class
End Namespace
