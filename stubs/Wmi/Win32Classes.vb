' Stand-in for WMI's System.Management: the Win32_ classes it answers, read from this machine's /proc, /sys,
' /etc/os-release and Environment. A fact that can't be read stays empty; a class not named here has no instances.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.System.Management

    Friend NotInheritable Class Win32Classes
        Private Const Dmi As String = "/sys/class/dmi/id/"

        Friend Shared Function Instances(className As String) As List(Of ManagementBaseObject)
            Select Case className.ToUpperInvariant()
                Case "WIN32_COMPUTERSYSTEM" : Return ComputerSystems()
                Case "WIN32_PROCESSOR" : Return Processors()
                Case "WIN32_DISKDRIVE" : Return DiskDrives()
                Case "WIN32_OPERATINGSYSTEM" : Return OperatingSystems()
                Case "WIN32_NETWORKADAPTER" : Return NetworkAdapters()
                Case "WIN32_BIOS" : Return Bioses()
                ' A class not listed gives an empty result here, whereas real WMI fails the query
                ' with an "Invalid class" ManagementException.
                Case Else : Return New List(Of ManagementBaseObject)
            End Select
        End Function

        Private Shared Function ComputerSystems() As List(Of ManagementBaseObject)
            Dim domain = Fact("/proc/sys/kernel/domainname")
            If domain = "(none)" Then domain = ""
            Return New List(Of ManagementBaseObject) From {NewObject("Caption", Environment.MachineName,
                "Name", Environment.MachineName, "Domain", domain, "Manufacturer", Fact(Dmi & "sys_vendor"),
                "Model", Fact(Dmi & "product_name"), "NumberOfLogicalProcessors", CUInt(Environment.ProcessorCount),
                "TotalPhysicalMemory", MemInfo("MemTotal") * 1024UL, "UserName", Environment.UserName)}
        End Function

        ' One instance per physical package of /proc/cpuinfo.
        Private Shared Function Processors() As List(Of ManagementBaseObject)
            Dim firstCpu As New Dictionary(Of String, Dictionary(Of String, String))
            Dim logicalCpus As New Dictionary(Of String, UInteger)
            For Each block In Fact("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim fields As New Dictionary(Of String, String)
                For Each line In block.Split(ChrW(10))
                    Dim colon = line.IndexOf(":"c)
                    If colon > 0 Then fields(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                Next
                If Not fields.ContainsKey("processor") Then Continue For
                Dim id = Field(fields, "physical id")
                If Not firstCpu.ContainsKey(id) Then
                    firstCpu(id) = fields
                    logicalCpus(id) = 0
                End If
                logicalCpus(id) += 1UI
            Next

            Dim result As New List(Of ManagementBaseObject)
            For Each id In firstCpu.Keys
                Dim fields = firstCpu(id)
                Dim deviceId = "CPU" & If(id = "", "0", id)
                Dim name = Field(fields, "model name")
                Dim mhz As Double
                Dim clock As Object = Nothing
                If Double.TryParse(Field(fields, "cpu MHz"), NumberStyles.Float, CultureInfo.InvariantCulture, mhz) Then clock = CUInt(mhz)
                ' NumberOfCores is boxed as a UInt64 here, where real WMI gives a UInt32.
                result.Add(NewObject("Caption", If(name = "", deviceId, name), "DeviceID", deviceId, "Name", name,
                    "Manufacturer", Field(fields, "vendor_id"), "NumberOfCores", Number(Field(fields, "cpu cores")),
                    "NumberOfLogicalProcessors", logicalCpus(id), "CurrentClockSpeed", clock,
                    "AddressWidth", If(Environment.Is64BitOperatingSystem, 64US, 32US)))
            Next
            Return result
        End Function

        ' The disks of /sys/block in name order: the first is Index 0.
        Private Shared Function DiskDrives() As List(Of ManagementBaseObject)
            Dim result As New List(Of ManagementBaseObject)
            Dim names = Directory.GetDirectories("/sys/block").Select(Function(d) Path.GetFileName(d)).ToArray()
            Array.Sort(names, StringComparer.Ordinal)
            For Each name In names
                Dim dir = "/sys/block/" & name & "/"
                ' loop, ram, zram and dm- have no device behind them; sr are optical drives
                If Not Directory.Exists(dir & "device") OrElse name.StartsWith("sr") Then Continue For
                Dim model = Fact(dir & "device/model")
                Dim serial = Fact(dir & "serial")
                If serial = "" Then serial = Fact(dir & "device/serial")
                For Each line In Fact("/run/udev/data/b" & Fact(dir & "dev")).Split(ChrW(10))
                    If serial = "" AndAlso line.StartsWith("E:ID_SERIAL_SHORT=") Then serial = line.Substring(18)
                Next
                ' DeviceID and Name are Linux device paths such as /dev/sda, not the
                ' \\.\PHYSICALDRIVE0 form real WMI gives; BytesPerSector is a UInt64 here but a
                ' UInt32 in real WMI.
                result.Add(NewObject("Index", CUInt(result.Count), "Caption", If(model = "", name, model),
                    "DeviceID", "/dev/" & name, "Name", "/dev/" & name, "Model", model,
                    "PNPDeviceID", DevicePath("/sys/block/" & name), "SerialNumber", serial,
                    "Signature", MbrSignature("/dev/" & name), "Size", Number(Fact(dir & "size")) * 512UL,
                    "BytesPerSector", Number(Fact(dir & "queue/logical_block_size")),
                    "Partitions", CUInt(Directory.GetDirectories(dir).Count(Function(d) File.Exists(d & "/partition")))))
            Next
            Return result
        End Function

        Private Shared Function OperatingSystems() As List(Of ManagementBaseObject)
            Dim caption = ""
            For Each line In Fact("/etc/os-release").Split(ChrW(10))
                If line.StartsWith("PRETTY_NAME=") Then caption = line.Substring(12).Trim(""""c)
            Next
            If caption = "" Then caption = Fact("/proc/sys/kernel/ostype")
            Dim bootTime As Object = Nothing
            For Each line In Fact("/proc/stat").Split(ChrW(10))
                ' LastBootUpTime is a local DateTime here; real WMI returns CIM datetime
                ' properties as DMTF-formatted strings.
                If line.StartsWith("btime ") Then bootTime = DateTimeOffset.FromUnixTimeSeconds(CLng(line.Substring(6))).LocalDateTime
            Next
            Return New List(Of ManagementBaseObject) From {NewObject("Caption", caption,
                "Version", Fact("/proc/sys/kernel/osrelease"), "CSName", Environment.MachineName,
                "OSArchitecture", If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit"),
                "TotalVisibleMemorySize", MemInfo("MemTotal"), "FreePhysicalMemory", MemInfo("MemFree"),
                "LastBootUpTime", bootTime,
                "NumberOfProcesses", CUInt(Directory.GetDirectories("/proc").Count(Function(d) Path.GetFileName(d).All(AddressOf Char.IsDigit))))}
        End Function

        Private Shared Function NetworkAdapters() As List(Of ManagementBaseObject)
            Dim result As New List(Of ManagementBaseObject)
            Dim names = Directory.GetDirectories("/sys/class/net").Select(Function(d) Path.GetFileName(d)).ToArray()
            Array.Sort(names, StringComparer.Ordinal)
            For Each name In names
                Dim dir = "/sys/class/net/" & name & "/"
                ' speed is in Mbit/s, -1 or unreadable without a link
                result.Add(NewObject("Index", CUInt(result.Count), "DeviceID", CStr(result.Count), "Caption", name,
                    "Name", name, "MACAddress", Fact(dir & "address").ToUpperInvariant(),
                    "Speed", Number(Fact(dir & "speed")) * 1000000UL, "NetEnabled", Fact(dir & "operstate") = "up",
                    "PhysicalAdapter", Directory.Exists(dir & "device")))
            Next
            Return result
        End Function

        Private Shared Function Bioses() As List(Of ManagementBaseObject)
            Dim result As New List(Of ManagementBaseObject)
            If Directory.Exists(Dmi) Then
                Dim version = Fact(Dmi & "bios_version")
                ' ReleaseDate is the DMI file's raw text, not the DMTF datetime string real WMI
                ' gives.
                result.Add(NewObject("Caption", version, "Name", version, "SMBIOSBIOSVersion", version,
                    "Manufacturer", Fact(Dmi & "bios_vendor"), "ReleaseDate", Fact(Dmi & "bios_date"),
                    "SerialNumber", Fact(Dmi & "product_serial")))
            End If
            Return result
        End Function

        ' ---------------------------------------------------------------------------

        Private Shared Function NewObject(ParamArray namesAndValues As Object()) As ManagementObject
            Dim properties As New List(Of PropertyData)
            For i = 0 To namesAndValues.Length - 2 Step 2
                properties.Add(New PropertyData(CStr(namesAndValues(i)), namesAndValues(i + 1)))
            Next
            Return New ManagementObject(properties)
        End Function

        ' The trimmed text of a /proc or /sys file, "" where it can't be read.
        Private Shared Function Fact(file As String) As String
            Try
                Return IO.File.ReadAllText(file).Trim()
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Private Shared Function Field(fields As Dictionary(Of String, String), key As String) As String
            Dim value As String = Nothing
            Return If(fields.TryGetValue(key, value), value, "")
        End Function

        Private Shared Function Number(text As String) As ULong?
            Dim value As ULong
            If ULong.TryParse(text.Trim(), value) Then Return value
            Return Nothing
        End Function

        ' A /proc/meminfo line in kB.
        Private Shared Function MemInfo(key As String) As ULong?
            For Each line In Fact("/proc/meminfo").Split(ChrW(10))
                If line.StartsWith(key & ":") Then Return Number(line.Substring(key.Length + 1).Replace("kB", ""))
            Next
            Return Nothing
        End Function

        <DllImport("libc")>
        Private Shared Function readlink(path As String, buffer As Byte(), size As IntPtr) As IntPtr
        End Function

        ' The device path behind /sys/block/<name> (e.g. pci0000:00\0000:00:02.0\virtio1): the instance path a PNPDeviceID holds.
        Private Shared Function DevicePath(blockLink As String) As String
            Dim buffer(4095) As Byte
            Dim length = readlink(blockLink, buffer, New IntPtr(buffer.Length)).ToInt32()
            If length <= 0 Then Return ""
            Dim target = Encoding.UTF8.GetString(buffer, 0, length)   ' ../devices/<device>[/block]/<name>
            target = target.Substring(0, target.LastIndexOf("/"c))
            If target.EndsWith("/block") Then target = target.Substring(0, target.Length - 6)
            Return target.Replace("../devices/", "").Replace("/"c, "\"c)
        End Function

        ' The disk signature of an MBR partition table; none for a GPT (protective MBR), blank or unreadable disk.
        Private Shared Function MbrSignature(device As String) As Object
            Dim sector(511) As Byte
            Try
                Using disk = IO.File.OpenRead(device)
                    If disk.Read(sector, 0, 512) < 512 Then Return Nothing
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
            If sector(510) <> &H55 OrElse sector(511) <> &HAA OrElse sector(450) = &HEE Then Return Nothing
            Return BitConverter.ToUInt32(sector, 440)
        End Function

    End Class

End Namespace
