' Keeps the sender mail address and the service address. Load reads the sender from the Mail
' section of Problem.ini in the user profile, and Save writes it back there. The constructor fixes
' the service address.
Option Compare Text
Imports Mellaria.SAF.SAFShared
Friend Class clsConfig
  'Saatja (sinu) e-post
  Public MailFrom As String
  'teenuse aadress
  Public WEBService As String

  Public Sub Load()
    ' Any error while reading is ignored, so a missing or unreadable file leaves MailFrom
    ' unchanged.
    On Error Resume Next

    Dim Ini As New clsIniFile, TmpValue As String
    With Ini
      .FileName = Environ("USERPROFILE") & "\Problem.ini"
      .Section = "Mail"
      TmpValue = .Value("", "Sender", "")
      ' An empty stored value never overwrites MailFrom.
      If Len(TmpValue) > 0 Then
        MailFrom = TmpValue
      End If
    End With
    Ini = Nothing
  End Sub

  ''' <summary>
  ''' Save has no error handler, so a failure raised while writing reaches the caller.
  ''' </summary>
  Public Sub Save()
    Dim Ini As New clsIniFile
    With Ini
      .FileName = Environ("USERPROFILE") & "\Problem.ini"
      .Section = "Mail"
      .Value("", "Sender", "") = MailFrom
    End With
    Ini = Nothing
  End Sub

  Private Sub Class_Initialize_Renamed()
    WEBService = "http://www.vendor.example/teenus/probleem"
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

End Class
