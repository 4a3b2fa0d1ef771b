' Reports facts about the running Windows system and does small path, file and SQL Server lookups
' for the partial NebulaClass. Version tests read Environment.OSVersion through 查作業系統大或等於. That
' test decides whether 取作業系統名稱, 讀系統資料 and the administrator check may use WMI or must fall back to
' version numbers. 取作業系統名稱 feeds the Home and Starter edition checks, and 取文件夾路徑 and 取連線字串值 serve
' the two SQL Server methods, which both overwrite the shared sMasterString field. Most failures
' end in an empty string, False or a Hashtable flag, sometimes after a message box.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Web
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net.Mail
Imports System.Web.UI.WebControls

Imports Microsoft.VisualBasic

Partial Public Class NebulaClass

#Region "操作系統 Operation System"
    ''' <summary>
    ''' Returns a display name for the running Windows version. On ME or later it comes from WMI; on
    ''' older systems it comes from the version numbers and platform.
    ''' </summary>
    Public Function 取作業系統名稱() As String
        Dim Result As String = ""

        Try
            Dim OS As System.OperatingSystem = Nothing

            OS = System.Environment.OSVersion
            If Me.查作業系統大或等於(eOS.WINME) Then
                Dim managementObjectSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                For Each managementObject As ManagementObject In managementObjectSearcher.Get
                    ' WMI's Win32_OperatingSystem.Name joins the caption, Windows directory and
                    ' boot device with '|', and the text goes to 取指定資料 with index 0 and that
                    ' separator. If WMI returns several instances, the last one sets Result.
                    Result = Me.取指定資料(managementObject.Item("Name").ToString, 0, New Char() {"|"c})
                Next
            Else
                ' Reached when 查作業系統大或等於(WINME) is False, for example on 95, 98 or NT4, or on a
                ' platform other than Win32Windows and Win32NT.
                Select Case OS.Version.Major
                    Case 4
                        Select Case OS.Version.Minor
                            ' Case order matters here: 4.90 matches first, 4.10 falls to the next
                            ' case, and only minor 0 reaches the NT4 / 95 test.
                            Case Is >= 90
                                Result = "Microsoft Windows Me"
                            Case Is > 0
                                ' The build number and the trimmed service-pack text are joined,
                                ' so build 2222 with service pack "A" gives "2222A". Any other
                                ' pair is plain 98.
                                Select Case OS.Version.Build.ToString & OS.ServicePack.Trim
                                    Case "2222A"
                                        Result = "Microsoft Windows 98 Second Edition"
                                    Case Else
                                        Result = "Microsoft Windows 98"
                                End Select
                            Case 0
                                ' Minor 0 is shared by NT4 and 95, so the platform tells them
                                ' apart.
                                If OS.Platform = PlatformID.Win32NT Then
                                    Result = "Microsoft Windows NT4.0"
                                Else
                                    Result = "Microsoft Windows 95"
                                End If
                            Case Else
                                Result = OS.Platform.ToString
                        End Select
                    Case 5
                        Select Case OS.Version.Minor
                            Case 0
                                Result = "Microsoft Windows 2000"
                            Case 1
                                Result = "Microsoft Windows XP"
                            Case 2
                                Result = "Microsoft Windows Server 2003"
                            Case Else
                                Result = OS.Platform.ToString
                        End Select
                    Case 6
                        Select Case OS.Version.Minor
                            Case 0
                                Result = "Microsoft Windows Vista / Server 2008"
                            Case 1
                                Result = "Microsoft Windows 7"
                            Case Else
                                Result = OS.Platform.ToString
                        End Select
                    Case Else
                        ' An unknown major version falls back to the platform name, such as
                        ' "Win32NT", instead of a product name.
                        Result = OS.Platform.ToString
                End Select
            End If
            Return (Result)
        Catch ex As Exception
            ' Any exception is shown in a message box, and the method then returns what Result
            ' held, which is "" if nothing was assigned yet.
            MsgBox(ex.Message)
            Return (Result)
        End Try
    End Function
    ''' <summary>
    ''' True when the current Windows identity is in the built-in Administrators role. On any non-NT
    ''' platform it returns True without checking.
    ''' </summary>
    Public Function 查是作業系統行政官() As Boolean

        If System.Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' This changes how principals attach to threads across the whole application domain,
            ' not just for this call; the guest check makes the same call.
            System.AppDomain.CurrentDomain.SetPrincipalPolicy(Security.Principal.PrincipalPolicy.WindowsPrincipal)
            Dim WI As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()

            Dim WP As New System.Security.Principal.WindowsPrincipal(WI)
            If WP.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator) Then '內建角色枚舉提供給管理員群組的系統管理員角色
                Return (True)
            Else
                ' On Vista or later a non-elevated administrator holds the Administrators group
                ' (S-1-5-32-544) only for denying; anyone else, or a failing check, is no administrator.
                If Me.查作業系統大或等於(eOS.VISTA) Then
                    Try
                        'Vista
                        If WI.HasClaim(System.Security.Claims.ClaimTypes.DenyOnlySid, "S-1-5-32-544") Then
                            Return (True)
                        Else
                            Return (False)
                        End If
                    Catch ex As Exception
                        Return (False)
                    End Try
                Else
                    Return (False)
                End If
            End If
        Else
            Return (True)
        End If

    End Function
    ''' <summary>
    ''' True only when the identity is in the built-in Guests role on an NT platform. Other
    ''' platforms return False, the opposite default from the administrator check.
    ''' </summary>
    Public Function 查是作業系統客人() As Boolean

        If System.Environment.OSVersion.Platform = PlatformID.Win32NT Then
            System.AppDomain.CurrentDomain.SetPrincipalPolicy(Security.Principal.PrincipalPolicy.WindowsPrincipal)
            Dim WI As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()

            Dim WP As New System.Security.Principal.WindowsPrincipal(WI)

            If WP.IsInRole(System.Security.Principal.WindowsBuiltInRole.Guest) Then
                Return (True)
            Else
                Return (False)
            End If
        Else
            Return (False)
        End If

    End Function
    ''' <summary>
    ''' Calls 取作業系統名稱 on every use, so a failing WMI query can show its message box here too. The
    ''' answer is whatever 查句子含字 reports for the word "Home" in that name.
    ''' </summary>
    Public Function 查是家庭版() As Boolean
        If Me.查句子含字(Me.取作業系統名稱, New String() {"Home"}) Then
            Return (True)
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' Works like the Home check but looks for the word "Starter", and it also queries the OS name
    ''' afresh on each call.
    ''' </summary>
    Public Function 查是入門版() As Boolean
        If Me.查句子含字(Me.取作業系統名稱, New String() {"Starter"}) Then
            Return (True)
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' Joins all four version parts with dots; for example Major 6, Minor 1, Build 7601 and
    ''' Revision 0 give "6.1.7601.0".
    ''' </summary>
    Public Function 取作業系統版本() As String
        Dim OSInfo As OperatingSystem = System.Environment.OSVersion
        Dim Version As Version = OSInfo.Version

        Return Version.Major.ToString + "." + Version.Minor.ToString + "." + Version.Build.ToString + "." + Version.Revision.ToString
    End Function
    ''' <summary>
    ''' Members are numbered 0 to 9 in release order, but the version tests give each member its own
    ''' condition rather than comparing these numbers.
    ''' </summary>
    Enum eOS As Integer
        WIN95
        NT4
        WIN98
        WINME
        WIN2K
        WINXP
        SVR03
        VISTA
        SVR08
        WIN7
    End Enum
    ''' <summary>
    ''' Returns one Hashtable keyed by WMI property name, and a key is left out when its property is
    ''' null. Hashtable.Add throws on a repeated key, so a second instance of any class other than
    ''' Win32_Processor (only its first instance is read) and Win32_DesktopMonitor ends the read in
    ''' the Catch. The table then keeps the keys added so far
    ''' plus SystemRead = "False".
    ''' </summary>
    Public Function 讀系統資料(ByVal bPopMessage As Boolean) As System.Collections.Hashtable
        ' sOSName holds the WMI Name text until it is split after all the queries.
        Dim sOSName As String = ""
        Dim sMBIt As String()
        Dim Returnht As New Hashtable

        ' Only ME or later queries WMI; older systems get fixed placeholder values in the Else
        ' branch.
        If Me.查作業系統大或等於(eOS.WINME) Then
            Try
                ' All six searchers are created up front, and each query runs only when its Get is
                ' enumerated below.
                Dim Searcher As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                Dim CsSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
                Dim CsProductSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystemProduct")
                Dim ProcessSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                Dim MoBoSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
                Dim DeMonSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_DesktopMonitor")
                Dim OS As ManagementObject, CS As ManagementObject, CSp As ManagementObject, PRO As ManagementObject, MoBo As ManagementObject, DeMo As ManagementObject
                ' iMonitorCount starts at 0 and numbers the monitor keys from 1.
                Dim iMonitorCount As Integer
                With Returnht
                    .Clear()
                    For Each OS In Searcher.Get()
                        ' If Name is null, sOSName stays "" and the later split yields one part.
                        ' sMBIt(1) then throws, and the Catch marks the read as failed.
                        If Not (OS("Name") Is Nothing) Then sOSName = OS("Name").ToString
                        If Not (OS("CSName") Is Nothing) Then .Add("CSName", OS("CSName").ToString)
                        If Me.查作業系統大或等於(eOS.WIN2K) Then
                            If Not (OS("ServicePackMajorVersion") Is Nothing) Then .Add("ServicePackMajorVersion", OS("ServicePackMajorVersion").ToString)
                            If Not (OS("ServicePackMinorVersion") Is Nothing) Then .Add("ServicePackMinorVersion", OS("ServicePackMinorVersion").ToString)
                        Else
                            ' This fallback runs only on ME. It stores the OS major and minor as
                            ' Integer values, not strings like the other keys.
                            .Add("ServicePackMajorVersion", System.Environment.OSVersion.Version.Major)
                            .Add("ServicePackMinorVersion", System.Environment.OSVersion.Version.Minor)
                        End If
                        If Not (OS("FreePhysicalMemory") Is Nothing) Then .Add("FreePhysicalMemory", OS("FreePhysicalMemory").ToString)
                        If Not (OS("Version") Is Nothing) Then .Add("Version", OS("Version").ToString)
                        If Not (OS("Organization") Is Nothing) Then .Add("Organization", OS("Organization").ToString)
                        If Not (OS("RegisteredUser") Is Nothing) Then .Add("RegisteredUser", OS("RegisteredUser").ToString)
                    Next
                    For Each CS In CsSearcher.Get()
                        If Me.查作業系統大或等於(eOS.WIN2K) Then
                            If Not (CS("Domain") Is Nothing) Then .Add("Domain", CS("Domain").ToString)
                        End If
                        If Not (CS("PrimaryOwnerName") Is Nothing) Then .Add("PrimaryOwnerName", CS("PrimaryOwnerName").ToString)
                        If Not (CS("SystemType") Is Nothing) Then .Add("SystemType", CS("SystemType").ToString)
                        If Not (CS("Description") Is Nothing) Then .Add("CSDescription", CS("Description").ToString)
                        If Not (CS("TotalPhysicalMemory") Is Nothing) Then .Add("TotalPhysicalMemory", CS("TotalPhysicalMemory").ToString)
                        ' Converts bytes to MiB: 8589934592 / 2^20 = 8192. The result is a
                        ' Decimal, so an uneven total keeps its fraction.
                        If Not (CS("TotalPhysicalMemory") Is Nothing) Then .Add("TotalPhysicalMemoryMB", (Decimal.Divide(CDec(CS("TotalPhysicalMemory").ToString), 2 ^ 20)).ToString)
                    Next
                    For Each CSp In CsProductSearcher.Get()
                        If Not (CSp("Vendor") Is Nothing) Then .Add("SysVendor", CSp("Vendor").ToString)
                        If Not (CSp("Name") Is Nothing) Then .Add("SysName", CSp("Name").ToString)
                        If Not (CSp("Caption") Is Nothing) Then .Add("SysCaption", CSp("Caption").ToString)
                        If Not (CSp("Version") Is Nothing) Then .Add("SysVersion", CSp("Version").ToString)
                        If Not (CSp("Description") Is Nothing) Then .Add("SysDescription", CSp("Description").ToString)
                        If Not (CSp("IdentifyingNumber") Is Nothing) Then .Add("SysIdentifyingNumber", CSp("IdentifyingNumber").ToString)
                        If Not (CSp("UUID") Is Nothing) Then .Add("UUID", CSp("UUID").ToString)
                    Next
                    For Each PRO In ProcessSearcher.Get()
                        If Not (PRO("Name") Is Nothing) Then .Add("CPUName", Trim(PRO("Name").ToString))
                        If Not (PRO("Manufacturer") Is Nothing) Then .Add("CPUManufacturer", PRO("Manufacturer").ToString)
                        If Not (PRO("ProcessorID") Is Nothing) Then .Add("ProcessorID", Trim(PRO("ProcessorID").ToString))
                        If Not (PRO("CurrentClockSpeed") Is Nothing) Then .Add("CurrentClockSpeed", PRO("CurrentClockSpeed").ToString)
                        ' The MHz keys repeat the same values under a second name with no
                        ' conversion, because WMI already reports these clocks in megahertz.
                        If Not (PRO("CurrentClockSpeed") Is Nothing) Then .Add("CurrentClockSpeedMHz", PRO("CurrentClockSpeed").ToString)
                        If Not (PRO("MaxClockSpeed") Is Nothing) Then .Add("MaxClockSpeed", PRO("MaxClockSpeed").ToString)
                        If Not (PRO("MaxClockSpeed") Is Nothing) Then .Add("MaxClockSpeedMHz", PRO("MaxClockSpeed").ToString)
                        If Not (PRO("ExtClock") Is Nothing) Then .Add("ExtClock", PRO("ExtClock").ToString)
                        If Not (PRO("ExtClock") Is Nothing) Then .Add("ExtClockMHz", PRO("ExtClock").ToString)
                        Exit For
                    Next
                    For Each MoBo In MoBoSearcher.Get()
                        If Not (MoBo("Manufacturer") Is Nothing) Then .Add("BaseBoardManufacturer", MoBo("Manufacturer").ToString)
                        If Not (MoBo("SerialNumber") Is Nothing) Then .Add("MoBoSerialNumber", MoBo("SerialNumber").ToString)
                    Next
                    For Each DeMo In DeMonSearcher.Get()
                        iMonitorCount += 1
                        ' Numbered keys such as ScreenWidth1 and ScreenWidth2 keep monitors apart.
                        ' DirectCast needs the boxed value to be exactly UInt32, or it throws into
                        ' the Catch.
                        If Not (DeMo("ScreenWidth") Is Nothing) Then .Add("ScreenWidth" & iMonitorCount.ToString, DirectCast(DeMo("ScreenWidth"), UInteger).ToString)
                        If Not (DeMo("ScreenHeight") Is Nothing) Then .Add("ScreenHeight" & iMonitorCount.ToString, DirectCast(DeMo("ScreenHeight"), UInteger).ToString)
                    Next
                    ' MonitorCount is "0" when WMI lists no desktop monitor.
                    .Add("MonitorCount", iMonitorCount.ToString)
                    ' Parts 0, 1 and 2 of the split Name become OSName, WindowsDirectory and
                    ' Device. If the split gives fewer than three parts, it throws into the Catch.
                    sMBIt = sOSName.Split(Delimiters)
                    .Add("OSName", sMBIt(0))
                    .Add("WindowsDirectory", sMBIt(1))
                    .Add("Device", sMBIt(2))
                    .Add("SystemRead", "True")
                    Return (Returnht)
                End With
            Catch ex As Exception
                ' Only this WMI branch lets bPopMessage suppress the message box; the older-system
                ' Catch always shows it.
                Returnht.Add("SystemRead", "False")
                If bPopMessage = True Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Read System Information")
                End If
                Return (Returnht)
            End Try
        Else
            Try
                With Returnht
                    .Clear()
                    ' The older-system placeholders are Integer values: "ScreenWidth1" and
                    ' "ScreenHeight1" set to 0 and MonitorCount set to 1. This path adds no
                    ' SystemRead key on success.
                    .Add("ServicePackMajorVersion", System.Environment.OSVersion.Version.Major)
                    .Add("ServicePackMinorVersion", System.Environment.OSVersion.Version.Minor)
                    .Add("ScreenWidth" & 1, 0)
                    .Add("ScreenHeight" & 1, 0)
                    .Add("MonitorCount", 1)
                    Return (Returnht)
                End With
            Catch ex As Exception
                Returnht.Add("SystemRead", "False")
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Read System Information")
                Return (Returnht)
            End Try
        End If
    End Function
    ''' <summary>
    ''' True when the running system is at or above the named release, judged only by the
    ''' Environment.OSVersion platform and major/minor numbers. A platform other than Win32Windows
    ''' or Win32NT, or a major below 4, gives False. An argument outside the enum matches no case,
    ''' so the function returns its default False.
    ''' </summary>
    Public Function 查作業系統大或等於(ByVal OS As eOS) As Boolean
        Dim OSInfo As OperatingSystem = System.Environment.OSVersion
        If (OSInfo.Platform = PlatformID.Win32Windows Or OSInfo.Platform = PlatformID.Win32NT) And OSInfo.Version.Major >= 4 Then
            Select Case OS
                Case eOS.WIN95
                    If OSInfo.Version.Major >= 4 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.NT4
                    If OSInfo.Version.Major >= 4 And OSInfo.Platform = PlatformID.Win32NT Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN98
                    ' And binds tighter than Or, so this reads (major ≥ 4 and minor ≥ 10) or major
                    ' ≥ 5. 98's 4.10 passes, 95's 4.0 fails, and 5.0 passes through the second
                    ' test even with minor 0.
                    If OSInfo.Version.Major >= 4 And OSInfo.Version.Minor >= 10 Or OSInfo.Version.Major >= 5 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WINME
                    If OSInfo.Version.Major >= 4 And OSInfo.Version.Minor >= 90 Or OSInfo.Version.Major >= 5 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN2K
                    If OSInfo.Version.Major >= 5 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WINXP
                    ' Same pattern: 5.1 and any 6.x pass, while 5.0 fails.
                    If OSInfo.Version.Major >= 5 And OSInfo.Version.Minor >= 1 Or OSInfo.Version.Major >= 6 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.SVR03
                    If OSInfo.Version.Major >= 5 And OSInfo.Version.Minor >= 2 Or OSInfo.Version.Major >= 6 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.VISTA
                    If OSInfo.Version.Major >= 6 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.SVR08
                    ' SVR08 uses the same test as VISTA, so the two always agree.
                    If OSInfo.Version.Major >= 6 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN7
                    ' 6.0 fails, 6.1 and 6.2 pass, and any major of 7 or more passes.
                    If OSInfo.Version.Major >= 6 And OSInfo.Version.Minor >= 1 Or OSInfo.Version.Major >= 7 Then
                        Return True
                    Else
                        Return False
                    End If
            End Select

        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' True only when major and minor equal the release's own numbers. 95 and NT4 are both 4.0 and
    ''' differ only by platform. A later release such as 6.2 matches no member and returns False.
    ''' </summary>
    Public Function 查是作業系統(ByVal OS As eOS) As Boolean
        Dim OSInfo As OperatingSystem = System.Environment.OSVersion

        If (OSInfo.Platform = PlatformID.Win32Windows Or OSInfo.Platform = PlatformID.Win32NT) And OSInfo.Version.Major >= 4 Then
            Select Case OS
                Case eOS.WIN95
                    If OSInfo.Version.Major = 4 And OSInfo.Version.Minor = 0 And OSInfo.Platform = PlatformID.Win32Windows Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.NT4
                    If OSInfo.Version.Major = 4 And OSInfo.Version.Minor = 0 And OSInfo.Platform = PlatformID.Win32NT Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN98
                    ' The 98 and ME tests do not check the platform, only the 4.10 and 4.90
                    ' numbers.
                    If OSInfo.Version.Major = 4 And OSInfo.Version.Minor = 10 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WINME
                    If OSInfo.Version.Major = 4 And OSInfo.Version.Minor = 90 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN2K
                    If OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WINXP
                    If OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.SVR03
                    If OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 2 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.VISTA
                    If OSInfo.Version.Major = 6 And OSInfo.Version.Minor = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.SVR08
                    ' VISTA and SVR08 both test 6.0, so each returns True on either system.
                    If OSInfo.Version.Major = 6 And OSInfo.Version.Minor = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Case eOS.WIN7
                    If OSInfo.Version.Major = 6 And OSInfo.Version.Minor = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Case Else
                    Return False
            End Select

        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns everything up to and including the last backslash of the trimmed path, so
    ''' "C:\Data\a.txt" gives "C:\Data\". A path with no backslash gives "", because LastIndexOf
    ''' returns -1 and Substring(0, 0) is empty. VB also treats "" = Nothing as True, so an empty
    ''' argument returns "".
    ''' </summary>
    Public Function 取文件夾路徑(ByVal pathFilePath As String) As String
        If pathFilePath = Nothing Then
            Return ""
        Else
            Return (pathFilePath.Trim.Substring(0, pathFilePath.Trim.LastIndexOf("\"c) + 1))
        End If
    End Function
    ''' <summary>
    ''' An empty or Nothing path returns "". Any other path goes to 取最後資料 with the backslash as
    ''' separator.
    ''' </summary>
    Public Function 取路徑文件名(ByVal pathFilePath As String) As String
        If pathFilePath = Nothing Then
            Return ""
        Else
            Return (取最後資料(pathFilePath, New Char() {"\"c}))
        End If
    End Function
    ''' <summary>
    ''' Accepts only a drive-letter form: at least three characters after trimming, with the first
    ''' ':' at index 1 and the first '\' at index 2. "C:\" and "D:\Data" pass; "C:Data", "C:/Data"
    ''' and "\\server\share" fail. A Nothing argument throws at Trim.
    ''' </summary>
    Public Function 檢文件夾格式正確(ByVal dirDirectory As String) As Boolean
        If dirDirectory.Trim.Length >= 3 Then
            If dirDirectory.Trim.IndexOf(":"c) = 1 And dirDirectory.Trim.IndexOf("\"c) = 2 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A valid folder comes back trimmed with one trailing backslash, so "C:\Data" gives "C:\Data\"
    ''' and "C:\Data\" is unchanged. Invalid input gives "".
    ''' </summary>
    Public Function 檢改文件夾格式(ByVal dirDirectory As String) As String
        If 檢文件夾格式正確(dirDirectory) = True Then
            If dirDirectory.Trim.LastIndexOf("\"c) = (dirDirectory.Trim.Length - 1) Then
                Return (dirDirectory.Trim)
            Else
                Return (dirDirectory.Trim + "\")
            End If
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Replaces each of the nine characters Windows forbids in file names with "_", so "a:b?.txt"
    ''' gives "a_b_.txt". Every other character passes through unchanged, and a Nothing argument
    ''' throws at the first Replace.
    ''' </summary>
    Public Function 檢改檔名(ByVal sFileName As String) As String
        sFileName = sFileName.Replace("\", "_")
        sFileName = sFileName.Replace("/", "_")
        sFileName = sFileName.Replace(":", "_")
        sFileName = sFileName.Replace("*", "_")
        sFileName = sFileName.Replace("?", "_")
        sFileName = sFileName.Replace("""", "_")
        sFileName = sFileName.Replace("<", "_")
        sFileName = sFileName.Replace(">", "_")
        sFileName = sFileName.Replace("|", "_")
        Return (sFileName)
    End Function
    Public Function 查是圖畫文件(ByVal sFolderFileName As String) As Boolean
        If Not sFolderFileName.Trim = "" Then
            ' The name reaches 查句含字 only through the _Sentence field, because the call passes just
            ' the extension list. This assignment must therefore stay before the call.
            _Sentence = sFolderFileName.Trim
            If Me.查句含字(New String() {".jpg", ".jpeg", ".bmp", ".gif", ".png", ".tif", ".tiff", ".ico"}) = True Then
                Return (True)
            Else
                Return (False)
            End If
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' Reads the whole file with File.OpenText, which decodes as UTF-8. ePopMessage picks the
    ''' failure behavior: NONE returns "" silently, THROW_EX throws, and any other value shows a
    ''' message box and then returns "".
    ''' </summary>
    Public Function 開文件檔至字串(ByVal pathFilePath As String, ByVal ePopMessage As ePOP) As String
        Dim FileSR As StreamReader
        Dim FileSTR As String
        Dim exp As Exception
        ' And does not short-circuit, so File.Exists also runs for an empty path. It returns False
        ' there, which leads to the not-found branch.
        If Not pathFilePath = "" And File.Exists(pathFilePath) Then
            Try
                FileSR = File.OpenText(pathFilePath)
                FileSTR = FileSR.ReadToEnd
                FileSR.Close()

                Return FileSTR

            Catch exp
                Select Case ePopMessage
                    Case ePOP.NONE
                    Case ePOP.THROW_EX
                        Throw (exp)

                    Case Else
                        MsgBox(exp.Message, MsgBoxStyle.OkOnly, "Reading file") '執行Message
                End Select
                Return ""
            End Try
        Else
            Select Case ePopMessage
                Case ePOP.NONE
                Case ePOP.THROW_EX
                    ' A missing file is reported as a NullReferenceException with the text "File
                    ' not found.", so callers catching FileNotFoundException will not see it.
                    Throw (New NullReferenceException("File not found."))

                Case Else
                    MsgBox("File not found") '執行Message
            End Select
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Wraps a connection-string value in double quotes and doubles any quote inside, so ab"c
    ''' becomes "ab""c". A value holding ';' or '"' therefore stays one value.
    ''' </summary>
    Public Shared Function 取連線字串值(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", """""") & """"
    End Function
    ''' <summary>
    ''' Asks the server for the file path of the master database and returns its folder with a
    ''' trailing backslash, so "D:\SQL\DATA\master.mdf" gives "D:\SQL\DATA\". An empty user ID
    ''' selects Windows integrated security; otherwise the quoted user and password are used.
    ''' </summary>
    Public Function 取資料庫路徑(ByVal sServerInstanceName As String, ByVal sUserID As String, ByVal sPassword As String) As String

        If sUserID = "" Then
            ' The connection string is stored in the class field sMasterString, which 取資料庫主文件夾
            ' also overwrites. The 5-second Connect Timeout limits how long an unreachable server
            ' blocks the call.
            sMasterString = "Server=" & sServerInstanceName & "; DataBase = Master; integrated security=SSPI; Trusted_Connection=yes; Connect Timeout=5; "
        Else
            sMasterString = "Server=" & sServerInstanceName & "; DataBase = Master;  User ID=" & 取連線字串值(sUserID) & "; Password=" & 取連線字串值(sPassword) & "; Connect Timeout=5; "
        End If

        Dim conn As SqlConnection = New SqlConnection(sMasterString)
        Dim strSQL As String = "SELECT filename FROM sysdatabases WHERE name = N'master'"
        Dim command As SqlCommand = New SqlCommand(strSQL, conn)

        Try
            conn.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()
            If reader.Read = True Then
                Return 取文件夾路徑(reader.GetString(0))
            Else
                Return ""
            End If
        Catch ex As Exception
            ' Any failure, including a refused login or a timeout, returns "" instead of throwing.
            ' Finally closes the connection on every path, after the return value has been
            ' computed.
            Return ""
        Finally
            conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds the same connection and runs the same master-file query as 取資料庫路徑, but cuts the path
    ''' at the text "Microsoft SQL Server" instead of at the last backslash.
    ''' </summary>
    Public Function 取資料庫主文件夾(ByVal sServerInstanceName As String, ByVal sUserID As String, ByVal sPassword As String) As String

        If sUserID = "" Then
            sMasterString = "Server=" & sServerInstanceName & "; DataBase = Master; integrated security=SSPI; Trusted_Connection=yes; Connect Timeout=5; "
        Else
            sMasterString = "Server=" & sServerInstanceName & "; DataBase = Master;  User ID=" & 取連線字串值(sUserID) & "; Password=" & 取連線字串值(sPassword) & "; Connect Timeout=5; "
        End If

        Dim conn As SqlConnection = New SqlConnection(sMasterString)
        Dim strSQL As String = "SELECT filename FROM sysdatabases WHERE name = N'master'"
        Dim command As SqlCommand = New SqlCommand(strSQL, conn)

        Try
            conn.Open()

            Dim reader As SqlDataReader = command.ExecuteReader()
            If reader.Read = True Then
                ' The Replace turns "C:\Program Files\Microsoft SQL Server\MSSQL\DATA\master.mdf"
                ' into "C:\Program Files\|\MSSQL\DATA\master.mdf" before 取指定資料 takes index 0 with
                ' '|'. A path without that text is passed unchanged.
                Return 取指定資料(reader.GetString(0).Replace("Microsoft SQL Server", "|"), 0, New Char() {"|"c})
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        Finally
            conn.Close()
        End Try
    End Function
#End Region

End Class
