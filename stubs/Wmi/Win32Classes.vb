' Stand-in for WMI (System.Management): the Win32 classes Business Suite queries, read from this
' machine (/etc/os-release, /proc, /sys, Environment, the screens). Only the properties the program
' reads are filled; what the machine does not tell stays Nothing.

Imports System.Globalization
Imports System.Windows.Forms

Namespace System.Management

    Friend Module Win32Classes

        ''' <summary>
        ''' The instances of one class; an unknown class throws "Invalid class", as WMI does.
        ''' </summary>
        Friend Function Instances(ByVal className As String) As List(Of ManagementObject)
            Select Case className.ToLowerInvariant
                Case "win32_operatingsystem" : Return fcnOperatingSystem()
                Case "win32_computersystem" : Return fcnComputerSystem()
                Case "win32_computersystemproduct" : Return fcnComputerSystemProduct()
                Case "win32_processor" : Return fcnProcessor()
                Case "win32_baseboard" : Return fcnBaseBoard()
                Case "win32_desktopmonitor" : Return fcnDesktopMonitor()
                Case Else : Throw New ArgumentException("Invalid class: " & className)
            End Select
        End Function

#Region "Classes"
        Private Function fcnOperatingSystem() As List(Of ManagementObject)
            Dim mo As New ManagementObject("Win32_OperatingSystem")
            ' Name is "caption|system folder|boot device" as WMI gives it; here the distribution's
            ' name, the root folder and the device mounted on it.
            Dim sCaption As String = fcnOsRelease("PRETTY_NAME")
            If sCaption Is Nothing Then sCaption = Environment.OSVersion.VersionString
            mo.SetProperty("Name", sCaption & "|/|" & fcnRootDevice())
            mo.SetProperty("CSName", Environment.MachineName)
            mo.SetProperty("ServicePackMajorVersion", CUShort(0))
            mo.SetProperty("ServicePackMinorVersion", CUShort(0))
            ' In kilobytes, as WMI gives it.
            mo.SetProperty("FreePhysicalMemory", fcnMemInfoKB("MemFree"))
            mo.SetProperty("Version", fcnReadLine("/proc/sys/kernel/osrelease"))
            mo.SetProperty("Organization", Nothing)
            mo.SetProperty("RegisteredUser", Nothing)
            Return New List(Of ManagementObject) From {mo}
        End Function

        Private Function fcnComputerSystem() As List(Of ManagementObject)
            Dim mo As New ManagementObject("Win32_ComputerSystem")
            Dim sDomain As String = fcnReadLine("/proc/sys/kernel/domainname")
            If sDomain = "(none)" Then sDomain = Nothing
            mo.SetProperty("Domain", sDomain)
            mo.SetProperty("PrimaryOwnerName", Nothing)
            mo.SetProperty("SystemType", fcnReadLine("/proc/sys/kernel/arch"))
            mo.SetProperty("Description", Nothing)
            ' In bytes, as WMI gives it.
            Dim oTotal As Object = fcnMemInfoKB("MemTotal")
            If oTotal IsNot Nothing Then oTotal = CULng(oTotal) * 1024UL
            mo.SetProperty("TotalPhysicalMemory", oTotal)
            Return New List(Of ManagementObject) From {mo}
        End Function

        Private Function fcnComputerSystemProduct() As List(Of ManagementObject)
            Dim mo As New ManagementObject("Win32_ComputerSystemProduct")
            mo.SetProperty("Vendor", fcnReadLine("/sys/class/dmi/id/sys_vendor"))
            mo.SetProperty("Name", fcnReadLine("/sys/class/dmi/id/product_name"))
            mo.SetProperty("Caption", "Computer System Product")
            mo.SetProperty("Version", fcnReadLine("/sys/class/dmi/id/product_version"))
            mo.SetProperty("Description", "Computer System Product")
            mo.SetProperty("IdentifyingNumber", fcnReadLine("/sys/class/dmi/id/product_serial"))
            Dim sUUID As String = fcnReadLine("/sys/class/dmi/id/product_uuid")
            If sUUID IsNot Nothing Then sUUID = sUUID.ToUpperInvariant
            mo.SetProperty("UUID", sUUID)
            Return New List(Of ManagementObject) From {mo}
        End Function

        ''' <summary>
        ''' One instance per processor package ("physical id" in /proc/cpuinfo).
        ''' </summary>
        Private Function fcnProcessor() As List(Of ManagementObject)
            Dim lstResult As New List(Of ManagementObject)
            Dim lstPackages As New List(Of String)
            For Each dicCpu As Dictionary(Of String, String) In fcnCpuInfo()
                Dim sPackage As String = fcnValue(dicCpu, "physical id")
                If sPackage Is Nothing Then sPackage = "0"
                If lstPackages.Contains(sPackage) Then Continue For
                lstPackages.Add(sPackage)

                Dim mo As New ManagementObject("Win32_Processor")
                mo.SetProperty("Name", fcnValue(dicCpu, "model name"))
                mo.SetProperty("Manufacturer", fcnValue(dicCpu, "vendor_id"))
                mo.SetProperty("ProcessorID", fcnProcessorID(dicCpu))
                Dim oCurrent As Object = Nothing
                Dim dMHz As Double
                If Double.TryParse(fcnValue(dicCpu, "cpu MHz"), NumberStyles.Float, CultureInfo.InvariantCulture, dMHz) Then oCurrent = CUInt(Math.Round(dMHz))
                mo.SetProperty("CurrentClockSpeed", oCurrent)
                Dim oMax As Object = oCurrent
                Dim sMaxKHz As String = fcnReadLine("/sys/devices/system/cpu/cpu" & fcnValue(dicCpu, "processor") & "/cpufreq/cpuinfo_max_freq")
                If sMaxKHz IsNot Nothing Then oMax = CUInt(CULng(sMaxKHz) \ 1000UL)
                mo.SetProperty("MaxClockSpeed", oMax)
                mo.SetProperty("ExtClock", Nothing)
                lstResult.Add(mo)
            Next
            Return lstResult
        End Function

        Private Function fcnBaseBoard() As List(Of ManagementObject)
            Dim mo As New ManagementObject("Win32_BaseBoard")
            mo.SetProperty("Manufacturer", fcnReadLine("/sys/class/dmi/id/board_vendor"))
            mo.SetProperty("SerialNumber", fcnReadLine("/sys/class/dmi/id/board_serial"))
            Return New List(Of ManagementObject) From {mo}
        End Function

        ''' <summary>
        ''' One instance per screen, with its size in pixels as UInt32; none without a display.
        ''' </summary>
        Private Function fcnDesktopMonitor() As List(Of ManagementObject)
            Dim lstResult As New List(Of ManagementObject)
            Dim aScreens() As Screen
            Try
                aScreens = Screen.AllScreens
            Catch ex As Exception
                Return lstResult
            End Try
            For Each scr As Screen In aScreens
                Dim mo As New ManagementObject("Win32_DesktopMonitor")
                mo.SetProperty("ScreenWidth", CUInt(scr.Bounds.Width))
                mo.SetProperty("ScreenHeight", CUInt(scr.Bounds.Height))
                lstResult.Add(mo)
            Next
            Return lstResult
        End Function
#End Region

#Region "Machine"
        ''' <summary>The first line of a file, trimmed; Nothing when it cannot be read or is empty.</summary>
        Private Function fcnReadLine(ByVal sPath As String) As String
            Try
                Dim sLine As String = File.ReadAllText(sPath).Trim
                If sLine = "" Then Return Nothing
                Return sLine.Split(ControlChars.Lf)(0).Trim
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function fcnOsRelease(ByVal sKey As String) As String
            If Not File.Exists("/etc/os-release") Then Return Nothing
            For Each sLine As String In File.ReadAllLines("/etc/os-release")
                If sLine.StartsWith(sKey & "=") Then Return sLine.Substring(sKey.Length + 1).Trim(""""c)
            Next
            Return Nothing
        End Function

        ''' <summary>The device mounted on "/" in /proc/mounts.</summary>
        Private Function fcnRootDevice() As String
            If File.Exists("/proc/mounts") Then
                For Each sLine As String In File.ReadAllLines("/proc/mounts")
                    Dim aField() As String = sLine.Split(" "c)
                    If aField.Length > 1 AndAlso aField(1) = "/" Then Return aField(0)
                Next
            End If
            Return ""
        End Function

        ''' <summary>A /proc/meminfo value in kB as UInt64; Nothing when missing.</summary>
        Private Function fcnMemInfoKB(ByVal sKey As String) As Object
            If Not File.Exists("/proc/meminfo") Then Return Nothing
            For Each sLine As String In File.ReadAllLines("/proc/meminfo")
                If sLine.StartsWith(sKey & ":") Then
                    Return CULng(sLine.Substring(sKey.Length + 1).Trim.Split(" "c)(0))
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The blocks of /proc/cpuinfo, one per logical processor.</summary>
        Private Function fcnCpuInfo() As List(Of Dictionary(Of String, String))
            Dim lstResult As New List(Of Dictionary(Of String, String))
            If Not File.Exists("/proc/cpuinfo") Then Return lstResult
            Dim dicCpu As Dictionary(Of String, String) = Nothing
            For Each sLine As String In File.ReadAllLines("/proc/cpuinfo")
                Dim iColon As Integer = sLine.IndexOf(":"c)
                If iColon < 0 Then
                    dicCpu = Nothing
                    Continue For
                End If
                If dicCpu Is Nothing Then
                    dicCpu = New Dictionary(Of String, String)
                    lstResult.Add(dicCpu)
                End If
                dicCpu(sLine.Substring(0, iColon).Trim) = sLine.Substring(iColon + 1).Trim
            Next
            Return lstResult
        End Function

        Private Function fcnValue(ByVal dicCpu As Dictionary(Of String, String), ByVal sKey As String) As String
            If dicCpu.ContainsKey(sKey) Then Return dicCpu(sKey)
            Return Nothing
        End Function

        ''' <summary>
        ''' WMI's ProcessorID: the CPUID leaf 1 EDX feature bits then EAX signature, 16 hex digits,
        ''' rebuilt from the flags, family, model and stepping in /proc/cpuinfo (x86 only).
        ''' </summary>
        Private Function fcnProcessorID(ByVal dicCpu As Dictionary(Of String, String)) As String
            Dim sFlags As String = fcnValue(dicCpu, "flags")
            Dim iFamily, iModel, iStepping As Integer
            If sFlags Is Nothing OrElse Not Integer.TryParse(fcnValue(dicCpu, "cpu family"), iFamily) _
               OrElse Not Integer.TryParse(fcnValue(dicCpu, "model"), iModel) _
               OrElse Not Integer.TryParse(fcnValue(dicCpu, "stepping"), iStepping) Then Return Nothing

            Dim aEdxBits() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", _
                                        "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", _
                                        "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
            Dim lstFlags As New List(Of String)(sFlags.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
            Dim lEdx As Long = 0
            For iBit As Integer = 0 To 31
                If aEdxBits(iBit) <> "" AndAlso lstFlags.Contains(aEdxBits(iBit)) Then lEdx = lEdx Or (1L << iBit)
            Next

            Dim lEax As Long = iStepping And &HF
            lEax = lEax Or ((iModel And &HF) << 4) Or (((iModel >> 4) And &HF) << 16)
            If iFamily < 15 Then
                lEax = lEax Or (iFamily << 8)
            Else
                lEax = lEax Or (15 << 8) Or (CLng(iFamily - 15) << 20)
            End If
            Return lEdx.ToString("X8") & lEax.ToString("X8")
        End Function
#End Region

    End Module

End Namespace
