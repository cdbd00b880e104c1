' Main fills a SAFBugReport with preset text, version and problem type, stores the current process
' id in hApp and shows the report modally. GetSystemVersion builds the OS description that the
' report's constructor reads. UTF8_Encode turns a string into one character per UTF-8 byte.
Option Compare Text
Option Explicit On
Option Strict On
Option Infer On

Imports System.Environment

Module StartUp

    ''' <summary>
    ''' Set only while Main runs and cleared once the dialog has closed.
    ''' </summary>
    Private mBugRep As SAFBugReport


    <STAThread>
    Public Sub Main()
        mBugRep = New SAFBugReport
        With mBugRep
            .ErrText = "Palun kõik väljad täita!"
            .Version = "7.00.xx.xxxx"
            .PType = SAFBugReport.enuSAFProblemType.espProblem
            .hApp = Process.GetCurrentProcess().Id
            .Show()
        End With
        mBugRep = Nothing
    End Sub

    Public Function GetSystemVersion() As String
        Dim OSInfo As System.OperatingSystem
        Dim sVersion As String = ""
        Dim sSPack As String
        sSPack = ""
        ' With Resume Next, a failing step is skipped and the parts already built are still
        ' returned.
        On Error Resume Next
        OSInfo = System.Environment.OSVersion
        Select Case OSInfo.Platform
            Case PlatformID.Win32NT
                ' NT versions map to names by major.minor. A 6.x minor above 3 matches no case and
                ' leaves the name empty, and majors other than 4 or below, 5, 6 and 10 fall back
                ' to VersionString.
                If OSInfo.Version.Major <= 4 Then
                    sVersion = "Windows NT"
                ElseIf OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 0 Then
                    sVersion = "Windows 2000"
                ElseIf OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 1 Then
                    sVersion = "Windows XP"
                ElseIf OSInfo.Version.Major = 5 And OSInfo.Version.Minor = 2 Then
                    sVersion = "Windows 2003"
                ElseIf OSInfo.Version.Major = 6 Then
                    Select Case OSInfo.Version.Minor
                        Case Is = 0 : sVersion = "Windows Vista"
                        Case Is = 1 : sVersion = "Windows 7"
                        Case Is = 2 : sVersion = "Windows 8"
                        Case Is = 3 : sVersion = "Windows 8.1"
                    End Select
                ElseIf OSInfo.Version.Major = 10 Then
                    sVersion = "Windows 10"
                Else
                    sVersion = OSInfo.VersionString
                End If
            Case Else
                sVersion = "(unknown)"
        End Select
        ' sSPack stays "", so the build number is always used; for example, major 10 with build
        ' 19045 and an empty ServicePack gives "Windows 10 (build 19045)".
        sVersion = sVersion & " " & OSInfo.ServicePack & "(build " & If(sSPack = "", CStr(OSInfo.Version.Build), sSPack) & ")"
        Return sVersion
    End Function

    ' warn../SharePoint_UTF8_External.asp UTF-8 C-impementation
    ' functions like Asc("ö") and Chr$(Asc("ö")) in VBA are Unicode-aware
    ' Unicode2 - UTF-8 correspondency:
    '   00000000 0xxxxxxx => 0xxxxxxx
    '   00000xxx xxyyyyyy => 110xxxxx 10yyyyyy
    '   xxxxyyyy yyzzzzzz => 1110xxxx 10yyyyyy 10zzzzzz
    ' where xxx... is bin representation of Unicode char code and x..., y... is bin representation of UTF-8 byte
    Public Function UTF8_Encode(ByRef inp As String) As String
        Dim ch As String
        Dim i As Integer
        Dim cc As Integer
        Dim bb2 As String
        Dim bb1 As String
        Dim bb0 As String
        UTF8_Encode = ""
        ch = ""
        ' Each UTF-16 code unit is encoded on its own, and every output byte becomes one character
        ' through Chr.
        For i = 1 To Len(inp)
            ch = Mid(inp, i, 1)
            cc = AscW(ch) ' consider only simple case of plane 0 (narrow code page if no double-byte-character-set)
            If (cc < &H80) Then
                UTF8_Encode = UTF8_Encode & ch
            ElseIf (cc < &H800) Then ' / && > 0x07ff ???
                bb1 = Chr(((cc \ &H40) Or &HC0))
                bb0 = Chr(((cc And &H3F) Or &H80))
                UTF8_Encode = UTF8_Encode & bb1 & bb0
            Else
                ' Three bytes: € (8364) gives 8364\4096=2 Or &HE0 = &HE2, (8364\64) And 63 = 2 Or
                ' &H80 = &H82, and 8364 And 63 = 44 Or &H80 = &HAC.
                bb2 = Chr(((cc \ &H1000) Or &HE0))
                bb1 = Chr(((cc \ &H40) And &H3F) Or &H80)
                bb0 = Chr(((cc And &H3F) Or &H80))
                UTF8_Encode = UTF8_Encode & bb2 & bb1 & bb0
            End If
        Next
        Return UTF8_Encode
    End Function

End Module
