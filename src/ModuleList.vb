' Builds a plain-text list of the files loaded by a process, one entry per file, with the padded
' path, the last-write date as day.month.year and the product version. GetModuleList passes the
' PID to FillModuleListNT. That function emits the main executable first. It then adds loaded
' non-dynamic assemblies whose folder contains the executable's folder, and then every process
' module except the main executable. FormatFI formats each entry, and any error stops the scan and
' returns the text gathered so far.
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Mellaria.SAF.VB6Helper

Module ModuleList
    Private Const LEN_FNAME = 60
    Private Const LEN_VERINFO As Integer = 16

    Private Function FillModuleListNT(ByRef PID As Integer) As String
        Dim Retval As String = ""
        On Error GoTo OnErr
        Dim Process As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessById(PID)
        If Process Is Nothing Then Return ""

        Dim mainModule As System.Diagnostics.ProcessModule = Process.MainModule    ' aka App. EXE
        Dim exePath As String = mainModule.FileName
        ' Everything before the last separator, so "C:\App\x.exe" gives "C:\App".
        Dim exeDir As String = exePath.Substring(0, exePath.LastIndexOf(Path.DirectorySeparatorChar))

        If Trim(exePath) <> "" Then
            Retval &= FormatFI(exePath, File.GetLastWriteTime(mainModule.FileName), mainModule.FileVersionInfo.ProductVersion)
        End If

        ' add .net references 1st - first unique only, then specific ones from same root dir
        For Each assem As Assembly In My.Application.Info.LoadedAssemblies
            If assem.IsDynamic Then Continue For

            exePath = assem.Location
            If exePath = mainModule.FileName Then Continue For
            ' InStr with text comparison is case-insensitive and returns 0 when there is no match,
            ' so only assemblies in the executable's folder or its sub-folders, such as
            ' "C:\App\lib", pass.
            If Not File.Exists(assem.Location) OrElse (InStr(assem.Location.Substring(0, assem.Location.LastIndexOf(Path.DirectorySeparatorChar)), exeDir, CompareMethod.Text) <= 0) Then Continue For

            Retval &= FormatFI(assem.Location, File.GetLastWriteTime(assem.Location), FileVersionInfo.GetVersionInfo(assem.Location).ProductVersion)
        Next

        ' now add ALL other app modules
        For Each myMod As ProcessModule In Process.Modules
            exePath = myMod.FileName
            If exePath = mainModule.FileName Then Continue For

            Retval &= FormatFI(exePath, File.GetLastWriteTime(myMod.FileName), myMod.FileVersionInfo.ProductVersion)
        Next
        Return Retval

' On Error jumps here, so callers receive the partial list instead of an exception.
OnErr:
        Return Retval
    End Function

    Public Function GetModuleList(ByRef PID As Integer) As String
        GetModuleList = FillModuleListNT(PID)
    End Function

    Private Function FormatFI(ByRef fName As String, ByVal FDate As Date, ByRef FVersion As String) As String
        ' A path of 59 or more characters is written whole, then a line break and "..." plus 57
        ' spaces, which is 60 characters, so the date lines up with the date of short entries.
        If Len(fName) >= 59 Then
            FormatFI = fName + vbCrLf & "..." & Space(57)
        Else
            ' In a VB6 format string, "!" fills left to right, so the path is left-aligned and
            ' padded to LEN_FNAME (60) characters.
            FormatFI = VB6Helper.VB6Helper.Vb6Format(fName, "!" & New String("@"c, LEN_FNAME))
        End If
        FormatFI = FormatFI & VB6Helper.VB6Helper.Vb6Format(FDate, "dd.mm.yyyy") & " " & FVersion & vbCrLf
    End Function
End Module
