Imports System.IO

Namespace Global.Mellaria.SAF.SAFShared

  ''' <summary>
  ''' Reads and writes an INI file of [Section] lines and Key=Value lines; section and key names
  ''' are compared without regard to case. An empty Section argument means the Section property.
  ''' </summary>
  Public Class clsIniFile
    Public FileName As String
    Public Section As String

    ''' <summary>
    ''' Reading a missing file, section or key gives Default. Writing creates the file, the section
    ''' and the key as needed and keeps every other line.
    ''' </summary>
    Public Property Value(Optional Section As String = "", Optional Key As String = "", Optional [Default] As String = "") As String
      Get
        Dim Lines = ReadLines(), SectionEnd As Integer
        Dim Index = FindKey(Lines, If(Section = "", Me.Section, Section), Key, SectionEnd)
        If Index < 0 Then Return [Default]
        Return Lines(Index).Substring(Lines(Index).IndexOf("="c) + 1).Trim()
      End Get
      Set(NewValue As String)
        Dim Lines = ReadLines(), SectionEnd As Integer, Entry = Key & "=" & NewValue
        Dim SectionName = If(Section = "", Me.Section, Section)
        Dim Index = FindKey(Lines, SectionName, Key, SectionEnd)
        If Index >= 0 Then
          Lines(Index) = Entry
        ElseIf SectionEnd >= 0 Then
          Lines.Insert(SectionEnd, Entry)
        Else
          Lines.Add("[" & SectionName & "]")
          Lines.Add(Entry)
        End If
        File.WriteAllLines(FileName, Lines)
      End Set
    End Property

    Private Function ReadLines() As List(Of String)
      If Not File.Exists(FileName) Then Return New List(Of String)
      Return New List(Of String)(File.ReadAllLines(FileName))
    End Function

    ''' <summary>
    ''' The index of the key's line in the section, or -1. SectionEnd is the index after the
    ''' section's last line that isn't blank, or -1 where there is no such section.
    ''' </summary>
    Private Shared Function FindKey(Lines As List(Of String), SectionName As String, Key As String, ByRef SectionEnd As Integer) As Integer
      Dim InSection = False
      SectionEnd = -1
      For i = 0 To Lines.Count - 1
        Dim Line = Lines(i).Trim()
        If Line.StartsWith("[") Then
          If InSection Then Exit For
          InSection = String.Equals(Line, "[" & SectionName & "]", StringComparison.OrdinalIgnoreCase)
          If InSection Then SectionEnd = i + 1
        ElseIf InSection AndAlso Line <> "" Then
          SectionEnd = i + 1
          Dim EqualsAt = Line.IndexOf("="c)
          If EqualsAt > 0 AndAlso String.Equals(Line.Substring(0, EqualsAt).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
        End If
      Next
      Return -1
    End Function
  End Class

End Namespace
