Imports System.Text

Namespace Global.Mellaria.SAF.VB6Helper

  Public Class VB6Helper

    ''' <summary>
    ''' VB6's Format for the formats that the program passes. A format that starts with "!" fills
    ''' its "@" placeholders left to right: the string left-aligned and padded with spaces. Else
    ''' Value is a date and the format holds d, m, yyyy, h, s tokens, not case-sensitive, doubled
    ''' for two digits; m right after an hour token is minutes, else the month. Other characters
    ''' stand as written.
    ''' </summary>
    Public Shared Function Vb6Format(Value As Object, Format As String) As String
      If Format.StartsWith("!") Then Return CStr(Value).PadRight(Format.Length - 1)

      Dim Time = CDate(Value), Result As New StringBuilder, AfterHour = False, i = 0
      Do While i < Format.Length
        Dim Token = Char.ToLowerInvariant(Format(i)), Count = 1
        Do While i + Count < Format.Length AndAlso Char.ToLowerInvariant(Format(i + Count)) = Token
          Count += 1
        Loop
        Dim Digits = New String("0"c, Math.Min(Count, 2))
        Select Case Token
          Case "d"c : Result.Append(Time.Day.ToString(Digits))
          Case "m"c : Result.Append(If(AfterHour, Time.Minute, Time.Month).ToString(Digits))
          Case "y"c : Result.Append(If(Count >= 4, Time.Year.ToString("0000"), (Time.Year Mod 100).ToString("00")))
          Case "h"c : Result.Append(Time.Hour.ToString(Digits))
          Case "s"c : Result.Append(Time.Second.ToString(Digits))
          Case Else : Result.Append(Format, i, Count)
        End Select
        If "dmysh".IndexOf(Token) >= 0 Then AfterHour = (Token = "h"c)
        i += Count
      Loop
      Return Result.ToString()
    End Function

  End Class

End Namespace
