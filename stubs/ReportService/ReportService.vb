' Stand-in for the vendor's report web service, which can't be had here. It takes the reports that
' SAFProblemNET posts as JSON {key, from, subject, data}, appends each to a store file as one line of
' JSON with the time it came, and answers 200 "OK"; a body that isn't a JSON object, or a field that
' is missing or empty, gets 400 and the reason.
' Usage: ReportService [port] [store file], by default 8089 and reports.jsonl. It listens under
' http://*:port/, so that it answers the requests sent to it as the program's http_proxy.
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module ReportService

  Sub Main(Args As String())
    Dim Port = If(Args.Length > 0, Args(0), "8089")
    Dim Store = Path.GetFullPath(If(Args.Length > 1, Args(1), "reports.jsonl"))
    Dim Listener As New HttpListener
    Listener.Prefixes.Add("http://*:" & Port & "/")
    Listener.Start()
    Console.WriteLine("Report service on port " & Port & ", keeping the reports in " & Store)
    Do
      Dim Context = Listener.GetContext()
      Dim Body As String
      Using Reader As New StreamReader(Context.Request.InputStream, Encoding.UTF8)
        Body = Reader.ReadToEnd()
      End Using
      Dim Report As JObject = Nothing
      Dim Reason = Check(Body, Report)
      If Reason = "" Then
        Report.AddFirst(New JProperty("received", DateTime.Now.ToString("o")))
        File.AppendAllText(Store, Report.ToString(Formatting.None) & Environment.NewLine)
        Console.WriteLine("Kept the report from " & CStr(Report("from")) & ": " & CStr(Report("subject")))
        Answer(Context, 200, "OK")
      Else
        Console.WriteLine("Refused: " & Reason)
        Answer(Context, 400, Reason)
      End If
    Loop
  End Sub

  ''' <summary>Why the body is refused, or "" when it is a report.</summary>
  Private Function Check(Body As String, ByRef Report As JObject) As String
    Try
      Report = TryCast(JToken.Parse(Body), JObject)
    Catch ex As JsonReaderException
      Return "The body is not JSON: " & ex.Message
    End Try
    If Report Is Nothing Then Return "The body is not a JSON object"
    For Each Name In {"key", "from", "subject", "data"}
      Dim Field = Report(Name)
      If Field Is Nothing OrElse Field.Type <> JTokenType.String OrElse CStr(Field) = "" Then Return "The field """ & Name & """ is missing or empty"
    Next
    Return ""
  End Function

  Private Sub Answer(Context As HttpListenerContext, Status As Integer, Text As String)
    Dim Bytes = Encoding.UTF8.GetBytes(Text)
    Context.Response.StatusCode = Status
    Context.Response.ContentType = "text/plain; charset=utf-8"
    Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
    Context.Response.Close()
  End Sub

End Module
