Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Newtonsoft.Json.Linq

''' <summary>
''' Saada, with the report web service stand-in on this machine: the program reaches it through
''' http_proxy, as the README starts it.
''' </summary>
Public Class SendTests
  Implements IDisposable

  Const Port = 18089
  ''' <summary>
  ''' NewProfile runs in this field initializer, so each test instance gets its own empty profile
  ''' folder, which holds both the store file and Problem.ini.
  ''' </summary>
  Private ReadOnly Store As String = Path.Combine(NewProfile(), "reports.jsonl")
  Private Service As Process

  Public Sub New()
    ' The program's requests go to the proxy named here, so whatever listens on this port receives
    ' them: the stub, or the 500 test's own listener.
    Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
  End Sub

  Private Sub StartService()
    Dim Exe = Path.Combine(Path.GetDirectoryName(GetType(SendTests).Assembly.Location), "ReportService.exe")
    ' Runs the stub under mono, with the port and the store file as its two arguments.
    Service = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ " & Port & " """ & Store & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
    ' Tries a TCP connection up to 100 times, 100 ms apart, so the steps start only once the stub
    ' listens. After about ten seconds it stops trying without failing.
    For Try_ = 1 To 100
      Try
        Using Probe As New TcpClient("127.0.0.1", Port)
        End Using
        Return
      Catch ex As SocketException
        Thread.Sleep(100)
      End Try
    Next
  End Sub

  Private Function Reports() As List(Of JObject)
    If Not File.Exists(Store) Then Return New List(Of JObject)
    ' The stub appends one JSON object per line for each report it accepts, so the number of lines
    ' is the number of reports kept.
    Return File.ReadAllLines(Store).Select(Function(Line) JObject.Parse(Line)).ToList()
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    ' The stub's loop never ends, so it is killed here. Tests that never start it leave Service as
    ' Nothing.
    If Service IsNot Nothing Then Service.Kill() : Service.WaitForExit()
  End Sub

  Private Shared Function Send(Comment As String, Sender As String) As FormStep
    Return OnForm("frmReport", Sub(Form)
                                 Dim Dialog = CType(Form, frmReport)
                                 Dialog.txComment.Text = Comment
                                 Dialog.txFrom.Text = Sender
                                 Dialog.cmdSend.PerformClick()
                               End Sub)
  End Function

  <Fact>
  Sub SaadaPostsTheReportWithItsLogTailAndModuleList()
    StartService()
    Dim Tail = String.Join(vbCrLf, Enumerable.Range(1, 200).Select(Function(i) "kirje " & i))
    Dim Log = Path.Combine(Path.GetDirectoryName(Store), "viga.log")
    ' The log is 5000 characters and a marker, then a blank line, then 200 numbered lines. The
    ' checks below expect the tail in full and the marker left out.
    File.WriteAllText(Log, New String("a"c, 5000) & "lõigatud" & vbCrLf & vbCrLf & Tail)
    Dim Report As New SAFBugReport With {.PType = SAFBugReport.enuSAFProblemType.espError, .ErrNum = 91, .ErrText = "Object not set", .ErrSource = "Arved",
      .Version = "7.00.12.3456", .hApp = Process.GetCurrentProcess().Id, .Actions = "Avas arve", .CallStack = "frmArve.Salvesta", .OpenForms = "frmArve", .LogFilePath = Log}
    Dim Id = ""
    Run(Sub() Report.Show(),
        OnForm("frmReport", Sub(Form) Id = CType(Form, frmReport).lblReportID.Text),
        Send("Arve salvestamine jäi seisma", "mari@firma.ee"),
        Message("Vearaport edukalt saadetud"),
        Cancel)

    Dim Sent = Reports().Single()
    Assert.Equal("mari@firma.ee", CStr(Sent("from")))
    ' With Version 7.00.12.3456, the subject begins with SAF 7.0 and ends with the ID that the
    ' dialog showed.
    Assert.StartsWith("SAF 7.0", CStr(Sent("subject")))
    Assert.EndsWith(Id, CStr(Sent("subject")))
    Assert.StartsWith("ID=", Id)
    Dim Data = CStr(Sent("data"))
    For Each Part In {"Viga #91 (5BH)", "Kommentaar:" & vbCrLf & "Arve salvestamine jäi seisma", "Tegevused:" & vbCrLf & "Avas arve",
                      "Funktsioonid:" & vbCrLf & "frmArve.Salvesta", "Avatud vormid:" & vbCrLf & "frmArve", "Vealogi:" & vbCrLf & Tail & vbCrLf}
      Assert.Contains(Part, Data)
    Next
    Assert.DoesNotContain("lõigatud", Data)
    ' After the module heading, some line must have 60 characters before a dd.mm.yyyy date and a
    ' space, so the date column starts at the 61st character.
    Assert.Matches("\n.{60}\d\d\.\d\d\.\d{4} ", Data.Substring(Data.IndexOf("Moodulid:")))
  End Sub

  <Fact>
  Sub SaadaWithAShortCommentOrABadSenderSendsNothing()
    StartService()
    ' A short comment is refused first, then a sender with no at sign. Each refusal shows a
    ' message, and the store stays empty.
    Run(Sub() Call New SAFBugReport().Show(),
        Send("Lühike", "mari@firma.ee"),
        Message("Palun kirjeldada kommentaari väljas"),
        Send("Arve salvestamine jäi seisma", "mari.firma.ee"),
        Message("Palun täita saatja e-maili aadress"),
        Cancel)
    Assert.Empty(Reports())
  End Sub

  <Fact>
  Sub AnAnswerOtherThan200ShowsVigaSaatmisel()
    ' Stands in for the service on the same port and answers the one request it takes with status
    ' 500. The program shows this as a sending error with the exception text.
    Using Listener As New HttpListener
      Listener.Prefixes.Add("http://*:" & Port & "/")
      Listener.Start()
      Listener.BeginGetContext(Sub(Result)
                                 Dim Context = Listener.EndGetContext(Result)
                                 Context.Response.StatusCode = 500
                                 Context.Response.Close()
                               End Sub, Nothing)
      Run(Sub() Call New SAFBugReport().Show(),
          Send("Arve salvestamine jäi seisma", "mari@firma.ee"),
          Message("Viga saatmisel" & vbCrLf & "The remote server returned an error: (500)"),
          Cancel)
    End Using
  End Sub

  <Fact>
  Sub SaadaRemembersTheUsersDetailsForTheNextDialog()
    StartService()
    ' Both dialogs open one after another on the same thread, so the second appears only after the
    ' first is cancelled, and it must show the details saved by the send.
    Run(Sub()
          Call New SAFBugReport().Show()
          Call New SAFBugReport().Show()
        End Sub,
        OnForm("frmReport", Sub(Form)
                              Dim Dialog = CType(Form, frmReport)
                              Dialog.txUser.Text = "Mari"
                              Dialog.txOwner.Text = "Firma OÜ"
                              Dialog.txContact.Text = "5551234"
                            End Sub),
        Send("Arve salvestamine jäi seisma", "mari@firma.ee"),
        Message("Vearaport edukalt saadetud"),
        Cancel,
        OnForm("frmReport", Sub(Form)
                              Dim Dialog = CType(Form, frmReport)
                              Assert.Equal({"mari@firma.ee", "Mari", "Firma OÜ", "5551234"}, {Dialog.txFrom.Text, Dialog.txUser.Text, Dialog.txOwner.Text, Dialog.txContact.Text})
                              Dialog.cmdCancel.PerformClick()
                            End Sub))
    Dim Ini = File.ReadAllText(Path.Combine(Path.GetDirectoryName(Store), "Problem.ini"))
    Assert.Matches("\[Mail\]\s+Sender=mari@firma.ee", Ini)
    ' The three ProblemData entries may be written in any order.
    Assert.Matches("\[ProblemData\](\s+(Contact=5551234|Owner=Firma OÜ|User=Mari)){3}", Ini)
  End Sub

End Class
