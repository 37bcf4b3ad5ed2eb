' Builds a bug report and describes the operating system it runs on. m puts together a header with
' the date and time, where the report file went, the logged-on user and admin state, and the
' program, operating system and .NET versions. It shows that header with the caller's two texts in
' a message box, appends the same text to the bug file, and may compress the save folder into an
' archive. IsXP tests for Windows XP using Environment.OSVersion. OS_Version instead fills the
' structures below through kernel32 calls and maps the major version, minor version, product type
' and suite mask to a name.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Runtime.InteropServices

Public Class mydebug
''' <summary>
''' A Declare with no charset modifier marshals strings as Ansi. The ByValTStr field of
''' OSVERSIONINFO is therefore a 128-byte buffer, which fits the Ansi entry point named in the
''' alias.
''' </summary>
Private Declare Function GetVersionAdv Lib "kernel32" _
   Alias "GetVersionExA" (ByRef lpVersionInformation _
   As OSVERSIONINFO) As Integer
''' <summary>
''' Used only on the NT branch of OS_Version. It fills the extended structure, which adds the
''' service pack, suite mask and product type.
''' </summary>
Private Declare Function GetVersionEx Lib "kernel32" _
                                Alias "GetVersionEx" (ByRef lpVersionInformation _
     As OSVERSIONINFOEX) As Integer
Private Declare Function GetLastError Lib "kernel32" _
                                Alias "GetLastError" () As Integer

''' <summary>
''' The index passed to GetSystemMetrics at 368 and 374, where a result of 1 selects the R2 name.
''' </summary>
Private Const SM_SERVERR2 As Integer = 89
    <runtime.interopservices.dllimport("user32")> _
    Private Shared Function GetSystemMetrics(ByVal nIndex As Int32) As Int32
    End Function

    Public Shared Sub DebugMessage(ByVal [str] As String)
    End Sub

    ''' <summary>
    ''' MsgBox is modal, so the caller waits until the user dismisses the box.
    ''' </summary>
    Public Shared Sub NewDebugMessage(ByVal [str] As String)

        MsgBox([str])
    End Sub
    ''' <summary>
    ''' str and str1 are shown and saved as given. close only chooses the closing sentence of the
    ''' box; this method itself closes nothing.
    ''' </summary>
    Public Shared Sub m(ByVal [str] As String, ByVal str1 As String, ByVal close As Boolean)
        'Uses Microsoft.VisualBasic
        Dim head As String
        head = "Date: " & Now().ToLongDateString & vbNewLine
        head = head & "Time: " & Now().ToLongTimeString & vbNewLine
        head = head & "Sorry, you have uncovered a bug in SAR T-Cards." & vbNewLine & vbNewLine
        ' The same flag decides, at 170, whether the save folder is compressed after the text is
        ' written.
        If Globals.ResourcesExist Then
            head = head & "The file SART-CardsBugReport.rar has been created in the folder " & Globals.FolderSaveName & "." & vbNewLine
        Else
            ' On XP the text says the report went to the desktop. On any other system it names the
            ' drive of the application folder.
            If IsXP() Then
                head = head & "This error message has been copied to the file SART-CardsBugReport.txt on your desktop." & vbNewLine
            Else
                head = head & "The file SART-CardsBugReport.txt has been created in " & FileOperations.CurrentDrive(Globals.ApplicationFolder) & "." & vbNewLine
            End If
        End If
        head = head & "Please email it to Sam Carter, sam.carter@mail.example. " & vbNewLine
        head = head & "In the email, also please describe what you were doing that revealed this bug.  Thank you." & vbNewLine
        head = head & "You are logged on as " & AdminPrivileges.LogonUser()
        If AdminPrivileges.AuthCheck() Then
            head = head & " with administrator privileges." & vbNewLine
        Else
            head = head & " without administrator privileges." & vbNewLine
        End If
        Dim version As String
        Dim os As String
        ' The & operator turns a Nothing from OS_Version into an empty string, so the sentence is
        ' still built.
        version = "You are using SAR T-Cards Version " & Globals.Version & " under " & OS_Version() & "." & vbNewLine

        version = version & "You are using NET Version " & Environment.Version.ToString & "." & vbNewLine
        head = head & version
        If close Then
            MsgBox(head & vbNewLine & [str] & vbNewLine & str1 & vbNewLine & vbNewLine & "I will now close SAR T-Cards.")
        Else
            MsgBox(head & vbNewLine & [str] & vbNewLine & str1 & vbNewLine & vbNewLine & "You can carry on using SAR T-Cards.")
        End If
        ' These writes come after the modal box, so nothing reaches the bug file until the user
        ' dismisses it. str and str1 each start on a new line after the header.
        FileOperations.WriteToBugFile(head)
        FileOperations.WriteToBugFile(vbNewLine & [str])
        FileOperations.WriteToBugFile(vbNewLine & str1)
        If Globals.ResourcesExist Then
            ' Any archive from an earlier report at this path is deleted before Compress.ZipIt
            ' writes the save folder to it. The archive path lies inside the folder being
            ' compressed.
            os = FileOperations.CombinePathAndBaseFileName(Globals.FolderSaveName, "SART-CardsBugReport.rar")
            If FileOperations.FileExists(os) Then System.IO.File.Delete(os)
            Compress.ZipIt(Globals.FolderSaveName, os)
        End If
    End Sub
    ''' <summary>
    ''' Values of the wProductType byte, compared at 332, 364 and 383.
    ''' </summary>
    Public Enum WinPlatform As Byte
        VER_NT_WORKSTATION = 1 'OSVERSIONINFOEX.wProductType
        VER_NT_DOMAIN_CONTROLLER = 2
        VER_NT_SERVER = 3
    End Enum

    ''' <summary>
    ''' Returns True only when the platform is Win32NT, the major version is 5 and the minor version
    ''' is 1. Every other branch keeps the False set at 186.
    ''' </summary>
    Public Shared Function IsXP() As Boolean
        'uses System
        Dim o As OperatingSystem
        Dim v As String
        IsXP = False
        o = Environment.OSVersion
        Select Case o.Platform
            Case PlatformID.Win32Windows
                Select Case o.Version.Minor
                    Case 0
                        v = "Windows 95"
                    Case 10
                        Select Case o.Version.Revision.ToString()
                            Case "2222A"
                                v = "Windows 98 Second Edition"
                            Case Else
                                v = "Windows 98"
                        End Select
                    Case 90
                        v = "Windows Me"
                    Case Else
                        v = "Unidentified"
                End Select
            Case PlatformID.Win32NT
                Select Case o.Version.Major
                    Case 3
                        v = "Windows NT 3.51"
                    Case 4
                        v = "Windows NT 4.0"
                    Case 5
                        If o.Version.Minor = 0 Then
                            v = "Windows 2000"
                        ElseIf (o.Version.Minor = 1) Then
                            IsXP = True
                            v = "Windows XP"
                        ElseIf (o.Version.Minor = 2) Then
                            v = "Windows Server 2003"
                        Else
                            v = "Unknown Windows Version"
                        End If
                    Case Else
                        v = "Unidentified"
                End Select
            Case Else
                v = "Unidentified"
        End Select
        o = Nothing

    End Function
#Region "needed by OS_Version"

    Public Structure SYSTEM_INFO
        Dim dwOemID As Integer
        Dim dwPageSize As Integer
        Dim wProcessorArchitecture As Integer
        Dim lpMinimumApplicationAddress As Integer
        Dim lpMaximumApplicationAddress As Integer
        Dim dwActiveProcessorMask As Integer
        Dim dwNumberOrfProcessors As Integer
        Dim dwProcessorType As Integer
        Dim dwAllocationGranularity As Integer
        Dim dwReserved As Integer
    End Structure
    ''' <summary>
    ''' Field order and widths follow the native layout that the API writes into.
    ''' dwOSVersionInfoSize must hold the structure's size before the call (see 307).
    ''' </summary>
    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformID As Integer
        ''' <summary>
        ''' MarshalAs sets the layout for the interop call: a fixed 128-character inline buffer.
        ''' VBFixedString sets the fixed length for Visual Basic file I/O.
        ''' </summary>
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> _
        Public szCSDVersion As String
    End Structure
    ''' <summary>
    ''' Extends OSVERSIONINFO with trailing fields. Short and Byte match the native word and byte
    ''' widths, so Marshal.SizeOf gives the native size and the fields line up.
    ''' </summary>
    Public Structure OSVERSIONINFOEX
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformID As Integer
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> _
        Public szCSDVersion As String
        Dim wServicePackMajor As Short
        Dim wServicePackMinor As Short
        Dim wSuiteMask As Short
        Dim wProductType As Byte
        Dim wReserved As Byte
    End Structure

    ''' <summary>
    ''' Compared against dwMajorVersion at 326. 4 is NT 4, 5 covers 2000, XP and Server 2003, and 6
    ''' covers Vista and Longhorn server.
    ''' </summary>
    Public Enum OSMajorVersion As Byte
        VER_OS_NT4 = &H4
        VER_OS_2K_XP_2K3 = &H5
        VER_OS_VISTA_LONGHORN = &H6
    End Enum

    ''' <summary>
    ''' Bit flags read from wSuiteMask. A flag counts as set when masking with it leaves the flag
    ''' itself. For example, a mask of &amp;H82 And &amp;H80 gives &amp;H80, so the Datacenter name
    ''' is chosen. Datacenter is tested first, so it wins over the Enterprise bit &amp;H2 that is
    ''' also set.
    ''' </summary>
    Public Enum WinSuiteMask As Integer
        VER_SUITE_SMALLBUSINESS = &H1 ' = 00000000 00000000 00000000 00000001
        VER_SUITE_ENTERPRISE = &H2 ' = 00000000 00000000 00000000 00000010
        VER_SUITE_BACKOFFICE = &H4 ' = 00000000 00000000 00000000 00000100
        VER_SUITE_COMMUNICATIONS = &H8 ' = 00000000 00000000 00000000 00001000
        VER_SUITE_TERMINAL = &H10 ' = 00000000 00000000 00000000 00010000
        VER_SUITE_SMALLBUSINESS_RESTRICTED = &H20 ' = 00000000 00000000 00000000 00100000
        VER_SUITE_EMBEDDEDNT = &H40 ' = 00000000 00000000 00000000 01000000
        VER_SUITE_DATACENTER = &H80 ' = 00000000 00000000 00000000 10000000
        VER_SUITE_SINGLEUSERTS = &H100 ' = 00000000 00000000 00000001 00000000
        VER_SUITE_PERSONAL = &H200 ' = 00000000 00000000 00000010 00000000
        VER_SUITE_BLADE = &H400 ' = 00000000 00000000 00000100 00000000
        VER_SUITE_STORAGE_SERVER = &H2000 ' = 00000000 00000000 00100000 00000000
        VER_SUITE_COMPUTE_SERVER = &H4000 ' = 00000000 00000000 01000000 00000000
    End Enum

#End Region
    ''' <summary>
    ''' Returns a name plus a version suffix. A major, minor or product-type combination not listed
    ''' leaves the Select without a Return, and the result is Nothing. Where the Windows calls fail
    ''' (no kernel32, as under Mono) it returns .NET's own name of the system.
    ''' </summary>
    Public Shared Function OS_Version() As String
        'Fixed: Now works under NT flavours earlier than 2000
        Dim vi As OSVERSIONINFO
        Dim vix As OSVERSIONINFOEX
        Dim svi, op As String
        Dim res As Integer
        vi = Nothing
        vix = Nothing
        res = 0
        svi = String.Empty
        ' Each structure's size is stored before any call. The API uses this size to tell the
        ' plain layout from the extended one.
        vi.dwOSVersionInfoSize = Marshal.SizeOf(GetType(OSVERSIONINFO))
        vix.dwOSVersionInfoSize = Marshal.SizeOf(GetType(OSVERSIONINFOEX))

        Try
            ' The PlatformID enum widens to its Integer value, and 1 is PlatformID.Win32Windows.
            ' Any other platform, NT included, takes the extended-structure branch.
            res = Environment.OSVersion.Platform
            If res = 1 Then 'It is Win98 or less or ME
                res = GetVersionAdv(vi)
                ' Gives a new line, then "Version: major.minor.build", then the service pack text
                ' on its own line. For example, "Version: 4.10.2222".
                svi = vbNewLine & "Version: " & vi.dwMajorVersion & "." & vi.dwMinorVersion & "." & vi.dwBuildNumber & vbNewLine & vi.szCSDVersion
                Select Case vi.dwMinorVersion
                    Case 0
                        Return "Windows 95" & svi
                    Case 10
                        Return "Windows 98" & svi
                    Case 90
                        Return "Windows ME" & svi
                End Select
            Else ' It is win2000 or higher (Win2k, Winxp or Win2003)
                res = GetVersionEx(vix)
                ' For example, ", Version: 5.1.2600, Service Pack 3 (3.0)": the build number, the
                ' service pack text, then the numeric major and minor service pack in brackets.
                svi = ", Version: " & vix.dwMajorVersion & "." & vix.dwMinorVersion & "." & vix.dwBuildNumber & ", " & vix.szCSDVersion & " (" & vix.wServicePackMajor & "." & vix.wServicePackMinor & ")"
                Select Case vix.dwMajorVersion
                    Case OSMajorVersion.VER_OS_NT4
                        Return "Windows NT 4" & svi
                    Case OSMajorVersion.VER_OS_2K_XP_2K3
                        Select Case vix.dwMinorVersion
                            Case 0
                                Select Case vix.wProductType
                                    Case WinPlatform.VER_NT_WORKSTATION
                                        Return "Windows 2000 Pro" & svi
                                    Case WinPlatform.VER_NT_SERVER
                                        If (vix.wSuiteMask And WinSuiteMask.VER_SUITE_DATACENTER) = WinSuiteMask.VER_SUITE_DATACENTER Then
                                            Return "Windows 2000 Datacenter Server" & svi
                                        ElseIf (vix.wSuiteMask And WinSuiteMask.VER_SUITE_ENTERPRISE) = WinSuiteMask.VER_SUITE_ENTERPRISE Then
                                            Return "Windows 2000 Advanced Server" & svi
                                        ElseIf (vix.wSuiteMask And WinSuiteMask.VER_SUITE_SMALLBUSINESS) = WinSuiteMask.VER_SUITE_SMALLBUSINESS Then
                                            Return "Windows 2000 Small Business Server" & svi
                                        Else
                                            Return "Windows 2000 Server" & svi
                                        End If
                                    Case WinPlatform.VER_NT_DOMAIN_CONTROLLER
                                        If (vix.wSuiteMask And WinSuiteMask.VER_SUITE_DATACENTER) = WinSuiteMask.VER_SUITE_DATACENTER Then
                                            Return "Windows 2000 Datacenter Server Domain Controller" & svi
                                        ElseIf (vix.wSuiteMask And WinSuiteMask.VER_SUITE_ENTERPRISE) = WinSuiteMask.VER_SUITE_ENTERPRISE Then
                                            Return "Windows 2000 Advanced Server Domain Controller" & svi
                                        ElseIf (vix.wSuiteMask And WinSuiteMask.VER_SUITE_SMALLBUSINESS) = WinSuiteMask.VER_SUITE_SMALLBUSINESS Then
                                            Return "Windows 2000 Small Business Server Domain Controller" & svi
                                        Else
                                            Return "Windows 2000 Server Domain Controller" & svi
                                        End If

                                End Select
                            Case 1
                                ' XP is split only by the Personal bit &H200. Any mask without it,
                                ' including a mask of 0, gives the Professional name.
                                If (vix.wSuiteMask And WinSuiteMask.VER_SUITE_PERSONAL) = WinSuiteMask.VER_SUITE_PERSONAL Then
                                    Return "Windows XP Home Edition" & svi
                                Else
                                    Return "Windows XP Professional Edition" & svi
                                End If
                            Case 2
                                ' Minor 2 is told apart by product type. A workstation is named as
                                ' XP x64, while server and domain controller also ask
                                ' GetSystemMetrics about R2.
                                Select Case vix.wProductType
                                    Case WinPlatform.VER_NT_WORKSTATION 'IA64 or x64
                                        Return "Windows XP Professional x64 Edition" & svi
                                    Case WinPlatform.VER_NT_SERVER
                                        If (GetSystemMetrics(SM_SERVERR2) = 1) Then
                                            Return "Windows Server 2003 R2" & svi
                                        Else
                                            Return "Windows Server 2003" & svi
                                        End If
                                    Case WinPlatform.VER_NT_DOMAIN_CONTROLLER
                                        If (GetSystemMetrics(SM_SERVERR2) = 1) Then
                                            Return "Windows Server 2003 R2 Domain Controller" & svi
                                        Else
                                            Return "Windows Server 2003 Domain Controller" & svi
                                        End If
                                End Select
                        End Select

                    Case OSMajorVersion.VER_OS_VISTA_LONGHORN
                        ' For major version 6, a workstation is split by the Personal bit. Every
                        ' other product type returns the server name.
                        If vix.wProductType = WinPlatform.VER_NT_WORKSTATION Then
                            If (vix.wSuiteMask And WinSuiteMask.VER_SUITE_PERSONAL) = WinSuiteMask.VER_SUITE_PERSONAL Then
                                Return "Windows Vista (Home Premium, Home Basic, or Home Ultimate) Edition" & svi
                            Else
                                Return "Windows Vista (Enterprize or Business)" & svi
                            End If
                        Else
                            Return "Windows Server (Longhorn)" & svi
                        End If
                End Select
            End If
        Catch
            ' The Windows calls (kernel32) are not to be had elsewhere, as under Mono: .NET names
            ' the system instead.
            Return Environment.OSVersion.VersionString
        End Try

    End Function


End Class
