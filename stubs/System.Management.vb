' Stand-in for System.Management (WMI), which throws under Mono: answers the WMI classes the licence check asks
' for (Win32_Processor, Win32_DiskDrive, Win32_LogicalDisk, Win32_DiskPartition) from this machine's /proc and /sys.
Imports System.IO
Imports System.Linq

Namespace System.Management

    Public Class PropertyData
        Public Name As String
        Public Value As Object
    End Class

    Public Class ManagementObject
        Implements IDisposable
        Public ReadOnly Properties As New List(Of PropertyData)

        Public Sub New()
        End Sub

        ' A path such as Win32_LogicalDisk='C:' or Win32_LogicalDisk.DeviceID='C:': the instance of that class
        ' whose DeviceID starts with the quoted key.
        Public Sub New(ByVal path As String)
            Dim cls As String = path.Split("."c, "="c)(0)
            Dim key As String = path.Substring(path.IndexOf("'") + 1).TrimEnd("'"c)
            For Each o As ManagementObject In Machine.Instances(cls)
                ' Any DeviceID that starts with the key matches. If nothing matches, Properties
                ' stays empty and every lookup then gives Nothing, whereas WMI matches the key
                ' exactly and fails on an object it cannot find.
                If CStr(o("DeviceID")).StartsWith(key) Then
                    Properties.AddRange(o.Properties)
                    Exit For
                End If
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For Each p As PropertyData In Properties
                    ' A name that the object lacks gives Nothing here, while System.Management
                    ' throws a ManagementException.
                    If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) Then Return p.Value
                Next
                Return Nothing
            End Get
        End Property

        ' Logical disk -> the partition (block device) it is mounted from -> the whole disk holding it.
        Public Function GetRelated(ByVal relatedClass As String) As ManagementObjectCollection
            Dim found As New ManagementObjectCollection()
            ' A logical disk names its block device in VolumeName, a partition its disk in DiskDevice.
            Dim dev As String = If(CStr(Me("VolumeName")), CStr(Me("DiskDevice")))
            For Each o As ManagementObject In Machine.Instances(relatedClass)
                If dev IsNot Nothing AndAlso CStr(o("DeviceID")) = dev Then found.Add(o)
            Next
            Return found
        End Function

        Friend Sub Add(ByVal name As String, ByVal value As Object)
            If value IsNot Nothing Then Properties.Add(New PropertyData With {.Name = name, .Value = value})
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable
        Private ReadOnly cls As String

        ' Only the class after FROM is read from the query; every instance is returned with all its properties.
        Public Sub New(ByVal queryString As String)
            Dim words() As String = queryString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To words.Length - 2
                If words(i).ToLower = "from" Then cls = words(i + 1)
            Next
        End Sub
        Public Function [Get]() As ManagementObjectCollection
            Return Machine.Instances(cls)
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementClass
        Private ReadOnly cls As String
        Public Sub New(ByVal path As String)
            cls = path
        End Sub
        Public Function GetInstances() As ManagementObjectCollection
            Return Machine.Instances(cls)
        End Function
    End Class

    ' Reads the instances of a class from this machine.
    Friend Module Machine
        ' CPUID leaf 1 EDX feature bits, in bit order, as /proc/cpuinfo names them.
        Private ReadOnly EdxFlags() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
            "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss",
            "ht", "tm", "ia64", "pbe"}

        Friend Function Instances(ByVal cls As String) As ManagementObjectCollection
            Dim list As New ManagementObjectCollection()
            ' An unknown class gives an empty collection, where WMI reports an invalid class.
            Select Case If(cls, "").ToLower
                Case "win32_processor"
                    Dim cpu As New Dictionary(Of String, String)
                    Dim seen As New List(Of String)
                    For Each line As String In File.ReadAllLines("/proc/cpuinfo").Concat({""})
                        If line.Contains(":") Then
                            cpu(line.Split(":"c)(0).Trim) = line.Substring(line.IndexOf(":") + 1).Trim
                        ElseIf cpu.Count > 0 Then
                            Dim phys As String = If(cpu.ContainsKey("physical id"), cpu("physical id"), "0")
                            If Not seen.Contains(phys) Then
                                seen.Add(phys)
                                Dim o As New ManagementObject()
                                o.Add("DeviceID", "CPU" & phys)
                                o.Add("ProcessorId", ProcessorId(cpu))
                                list.Add(o)
                            End If
                            cpu = New Dictionary(Of String, String)
                        End If
                    Next
                Case "win32_diskdrive", "win32_diskpartition"
                    ' Disks are /sys/block entries with a device; their partitions are the subfolders holding "partition".
                    For Each blk As String In Directory.GetDirectories("/sys/block")
                        If Not Directory.Exists(blk & "/device") Then Continue For
                        Dim name As String = Path.GetFileName(blk)
                        If cls.ToLower = "win32_diskpartition" Then
                            For Each part As String In Directory.GetDirectories(blk)
                                If Not File.Exists(part & "/partition") Then Continue For
                                Dim p As New ManagementObject()
                                p.Add("DeviceID", "/dev/" & Path.GetFileName(part))
                                p.Add("DiskDevice", "/dev/" & name)
                                list.Add(p)
                            Next
                            Continue For
                        End If
                        Dim serial As String = ReadFirst(blk & "/serial", blk & "/device/serial", blk & "/device/vpd_pg80")
                        Dim model As String = ReadFirst(blk & "/device/model")
                        Dim bus As String = If(ReadFirst(blk & "/removable") = "1", "USBSTOR", "SCSI")
                        Dim o As New ManagementObject()
                        ' DeviceID is a /dev path such as /dev/sda rather than Windows'
                        ' \\.\PHYSICALDRIVE0 form, and the PnPDeviceID below only imitates the
                        ' Windows layout.
                        o.Add("DeviceID", "/dev/" & name)
                        o.Add("SerialNumber", serial)
                        o.Add("Model", model)
                        o.Add("PnPDeviceID", bus & "\" & If(model, name).Replace(" ", "_") & "\" & If(serial, name) & "&0")
                        list.Add(o)
                    Next
                Case "win32_logicaldisk"
                    For Each d As DriveInfo In DriveInfo.GetDrives()
                        Dim o As New ManagementObject()
                        ' DeviceID is a mount point such as "/" rather than a drive letter like
                        ' "C:".
                        o.Add("DeviceID", d.Name)
                        o.Add("DriveType", CInt(d.DriveType))
                        Dim source As String = MountSource(d.Name)
                        ' VolumeName carries the block device the disk is mounted from, which is
                        ' the link GetRelated follows. In WMI, VolumeName is the volume's label.
                        o.Add("VolumeName", source)
                        If source IsNot Nothing AndAlso Directory.Exists("/dev/disk/by-uuid") Then
                            For Each u As String In Directory.GetFiles("/dev/disk/by-uuid")
                                If Path.GetFullPath(Path.Combine("/dev/disk/by-uuid", ResolveLink(u))) = source Then
                                    ' The serial is the first eight hex digits of the filesystem
                                    ' UUID whose by-uuid link resolves to the mount source, not a
                                    ' volume serial number. Without such a link, the property is
                                    ' absent.
                                    o.Add("VolumeSerialNumber", Path.GetFileName(u).Replace("-", "").ToUpper.Substring(0, 8))
                                End If
                            Next
                        End If
                        list.Add(o)
                    Next
            End Select
            Return list
        End Function

        ' Windows' ProcessorId: EDX feature bits then the EAX signature (family, model, stepping) of CPUID leaf 1.
        Private Function ProcessorId(ByVal cpu As Dictionary(Of String, String)) As String
            If Not cpu.ContainsKey("cpu family") Then Return Nothing
            Dim family As Integer = CInt(cpu("cpu family")), model As Integer = CInt(cpu("model"))
            Dim eax As Long = CInt(cpu("stepping")) Or ((model And 15) << 4) Or ((model >> 4) << 16)
            eax = eax Or (Math.Min(family, 15) << 8) Or (Math.Max(family - 15, 0) << 20)
            Dim edx As Long = 0
            Dim flags() As String = If(cpu.ContainsKey("flags"), cpu("flags"), "").Split(" "c)
            For bit As Integer = 0 To 31
                If EdxFlags(bit) <> "" AndAlso Array.IndexOf(flags, EdxFlags(bit)) >= 0 Then edx = edx Or (1L << bit)
            Next
            Return edx.ToString("X8") & eax.ToString("X8")
        End Function

        ' The block device a mount point is mounted from, as /proc/mounts names it.
        Private Function MountSource(ByVal mountPoint As String) As String
            For Each line As String In File.ReadAllLines("/proc/mounts")
                Dim f() As String = line.Split(" "c)
                If f.Length > 1 AndAlso f(1) = mountPoint.TrimEnd("/"c).PadRight(1, "/"c) AndAlso f(0).StartsWith("/dev/") Then Return f(0)
            Next
            Return Nothing
        End Function

        <Runtime.InteropServices.DllImport("libc")>
        Private Function readlink(ByVal p As String, ByVal buf() As Byte, ByVal size As IntPtr) As IntPtr
        End Function

        ' The target a symbolic link points at (as written in the link).
        Private Function ResolveLink(ByVal p As String) As String
            Dim buf(4095) As Byte
            Dim n As Integer = readlink(p, buf, New IntPtr(buf.Length)).ToInt32
            Return If(n > 0, Text.Encoding.UTF8.GetString(buf, 0, n), "")
        End Function

        Private Function ReadFirst(ByVal ParamArray files() As String) As String
            For Each f As String In files
                If File.Exists(f) Then
                    Dim s As String = File.ReadAllText(f).Trim
                    If s <> "" Then Return s
                End If
            Next
            Return Nothing
        End Function
    End Module

End Namespace
