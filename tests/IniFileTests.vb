''' <summary>
''' Checks that clsIniFile keeps values apart by section and matches section and key names without
''' regard to case.
''' </summary>
Public Class IniFileTests

  <Fact>
  Sub ValuesStandInTheirOwnSectionAndNamesIgnoreCase()
    Dim Ini As New SAFShared.clsIniFile With {.FileName = Path.Combine(NewProfile(), "Problem.ini"), .Section = "ProblemData"}
    Assert.Equal("puudub", Ini.Value(, "User", "puudub"))
    Ini.Value("Mail", "Sender") = "mari@firma.ee"
    Ini.Value(, "User") = "Mari"
    Ini.Value(, "Owner") = "Firma OÜ"
    Ini.Value("problemdata", "USER") = "Juhan"
    ' The Mail section and its entry, then ProblemData and User, give four lines. Owner is
    ' inserted into that section, and the USER write replaces a line, so there are five.
    Assert.Equal(5, File.ReadAllLines(Ini.FileName).Length)
    Assert.Equal({"mari@firma.ee", "Juhan", "Firma OÜ", "puudub", "puudub"},
                 {Ini.Value("MAIL", "sender"), Ini.Value(, "user"), Ini.Value(, "Owner"), Ini.Value("Mail", "User", "puudub"), Ini.Value("Muu", "Sender", "puudub")})
  End Sub

End Class
