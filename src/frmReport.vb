Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Net
Imports System.IO
Imports System.Text
Imports Microsoft.Reporting.WinForms
Imports VB = Microsoft.VisualBasic
Imports Newtonsoft.Json


Friend Class frmReport
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set through ErrInfo; holds the problem being reported and is read again by cmdSend_Click,
	''' cmdPrint_Click and GetModules, so those handlers expect ErrInfo to have been assigned first.
	''' </summary>
	Private me_Err As SAFBugReport

	Private me_Report As Microsoft.Reporting.WinForms.ReportViewer

    Private me_Data As clsBugReportData
	''' <summary>
	''' Random report number built in the constructor; it is shown in lblReportID, and that label's
	''' text is appended to the mail subject and copied into the printed report.
	''' </summary>
	Private me_ID As String
	Private me_DTime As Date
	Private me_Actions As String
	Private me_CallStack As String
	Private me_PID As Integer
	Private me_OpenForms As String
	Private me_LogFilePath As String

	''' <summary>
	''' Owner and sender values that came from the error info rather than from the ini file or
	''' config; SaveDefaults compares the text boxes against them so these values are not written
	''' back unchanged.
	''' </summary>
	Private errOwner As String
	Private errFrom As String

	Private Config As clsConfig

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        lblComment.Text = "Kommentaar"
        lblContact.Text = "Kontakt"
        lblDataBase.Text = "Andmebaas"
        lblFrom.Text = "Saatja e-mail"
        ' The timestamp is taken once at construction, so it reflects when the dialog was created,
        ' not when the report is sent.
        me_DTime = VB.Now
        lblDateTime.Text = Mellaria.SAF.VB6Helper.VB6Helper.Vb6Format(me_DTime, "DD.MM.YYYY (HH:MM:SS)")
        lblErrorKind.Text = "Probleem"
        lblOwner.Text = "Firma"
        VB.Randomize()
        ' Rnd returns a value in [0, 1) and CInt rounds the product, so the ID falls between 0 and
        ' 100000; for example Rnd = 0.123456 gives 12345.6, which becomes "12346".
        me_ID = CStr(CInt(100000.0! * VB.Rnd()))
        lblReportID.Text = "ID=" & me_ID
        lblUser.Text = "Kasutaja"
        lblVersion.Text = "Versioon"
        lblOSVersion.Text = StartUp.GetSystemVersion()

        chkModules.Text = "Lisa süsteemne info"
        chkErrLog.Text = "Lisa vealogi"

        cmdCancel.Text = "Katkesta"
        cmdSend.Text = "&Saada"
        cmdPrint.Text = "&Trüki..."

        ' The field starts as Nothing, so a new form always creates and loads its own
        ' configuration here.
        If Config Is Nothing Then
            Config = New clsConfig
            Config.Load()
        End If

        ' The configured sender is filled in before ErrInfo is assigned; the ErrInfo setter only
        ' uses the error's own sender address when this box is still empty, so the config value
        ' takes precedence.
        txFrom.Text = ""
        If Config.MailFrom <> "" Then
            txFrom.Text = Config.MailFrom
        End If
    End Sub

	Protected Overrides Sub OnLoad(ByVal e As EventArgs)
		MyBase.OnLoad(e)
		Dim ctrl As Control
		Dim resizeFactor As Single
		Dim f As Font = CType(SystemFonts.MessageBoxFont.Clone, Font)
		' Each top-level control keeps its size relative to the form font but switches to the
		' message box font family. For example, a 12 pt control on an 8 pt form gives a factor of
		' 1.5, and with a 9 pt message box font the result is 13.5 pt. Controls nested inside
		' containers are not visited.
		For Each ctrl In Me.Controls
			resizeFactor = (ctrl.Font.Size / Me.Font.Size)
			ctrl.Font = New Font(f.FontFamily, f.Size * resizeFactor, f.Style Or ctrl.Font.Style)
		Next
        ' Bold is applied after the scaling loop; if it ran before, the loop would rebuild these
        ' fonts and drop the bold style.
        cmbSeverity.Font = New System.Drawing.Font(cmbSeverity.Font, System.Drawing.FontStyle.Bold)
        cmbFrequency.Font = New System.Drawing.Font(cmbFrequency.Font, System.Drawing.FontStyle.Bold)
        lblDateTime.Font = New System.Drawing.Font(lblDateTime.Font, System.Drawing.FontStyle.Bold)
        lblVersion.Font = New System.Drawing.Font(lblVersion.Font, System.Drawing.FontStyle.Bold)
	End Sub

	Friend Property ErrInfo() As SAFBugReport
		Get
			Return me_Err
		End Get
		Set(ByVal Value As SAFBugReport)
			' The value is stored before the Nothing check, so assigning Nothing clears the report
			' but leaves the controls as they are.
			me_Err = Value
			If Value Is Nothing Then
				Exit Property
			End If
			' From here on, any failure, such as a missing ini file or a missing property, is
			' skipped silently and the remaining fields are still filled.
			On Error Resume Next

			Dim SetupFile As SAFShared.clsIniFile
			SetupFile = New SAFShared.clsIniFile
			' Per-user ini file; its "ProblemData" section is read here and written by
			' SaveDefaults, so values typed once reappear in later reports.
			SetupFile.FileName = Environ("USERPROFILE") & "\Problem.ini"
			SetupFile.Section = "ProblemData"

			With me_Err
				txComment.Text = ""
				txDataBase.Text = .DataBase
				' A field gets a tab stop only when it is empty, so tabbing moves through the
				' fields the user still has to fill in.
				txDataBase.TabStop = (.DataBase = "")

				If (txFrom.Text = "") Then
					txFrom.Text = .FromMail
					errFrom = .FromMail
				End If
                txFrom.TabStop = (txFrom.Text = "")

				' Errors and exceptions get a read-only text with the number in decimal and hex.
				' For example, ErrNum 13 yields "Viga #13 (DH)". Other problem types leave the
				' description editable.
				If .PType = SAFBugReport.enuSAFProblemType.espError OrElse .PType = SAFBugReport.enuSAFProblemType.espException Then
					txErrDesc.Text = "Viga #" & .ErrNum & " (" & Hex(.ErrNum) & "H)" & vbNewLine & .ErrText & vbNewLine & "(" & .ErrSource & ")"
					txErrDesc.ReadOnly = True
					lblErrorKind.Text = "Veateade"
				Else
					txErrDesc.Text = .ErrText
					txErrDesc.ReadOnly = False
					lblErrorKind.Text = "Probleem"
				End If

				If .Contact = "" Then
					txContact.Text = SetupFile.Value(, "Contact")
				Else
					txContact.Text = .Contact
				End If

				' For the owner, the ini value wins over the error info. errOwner is set only when
				' the error info value is used.
				If SetupFile.Value(, "Owner") <> "" Then
					txOwner.Text = SetupFile.Value(, "Owner")
				Else
					txOwner.Text = .Owner
					errOwner = .Owner
				End If
				txOwner.TabStop = (txOwner.Text = "")

				If .User = "" Then
					txUser.Text = SetupFile.Value(, "User")
				Else
					txUser.Text = .User
				End If
				txUser.TabStop = (txUser.Text = "")

				lblVersion.Text = "Versioon " & .Version
				lblOSVersion.Text = .OS_Version

				cmbSeverity.Text = "Probleem"
				cmbFrequency.Text = "Ühekordne mure"

				me_Actions = .Actions
				me_CallStack = .CallStack

				' A zero process handle means no module list can be built, so the system-info
				' option is unchecked and disabled.
				me_PID = .hApp
				If me_PID = 0 Then
					chkModules.CheckState = System.Windows.Forms.CheckState.Unchecked
					chkModules.Enabled = False
				Else
					If .PType = SAFBugReport.enuSAFProblemType.espException Then
						chkModules.CheckState = System.Windows.Forms.CheckState.Checked
					Else
						chkModules.CheckState = System.Windows.Forms.CheckState.Checked
					End If
				End If

				me_OpenForms = .OpenForms

				' The error log checkbox is enabled only when a log path exists; GetErrLog also
				' returns an empty string when no path is stored.
				If .LogFilePath <> "" Then
					chkErrLog.CheckState = System.Windows.Forms.CheckState.Checked
					me_LogFilePath = .LogFilePath
				Else
					chkErrLog.CheckState = System.Windows.Forms.CheckState.Unchecked
					chkErrLog.Enabled = False
				End If
			End With

			SetupFile = Nothing
		End Set
	End Property

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
		Dim Body As String
		Dim sSubject As String

        Dim sVersion As String

		' Any runtime error in the steps below jumps to QuickExit, which restores the cursor and
		' shows a generic send failure.
		On Error GoTo QuickExit
		' Both send and print require a comment of at least 10 characters before anything is saved
		' or sent.
		If VB.Len(txComment.Text) < 10 Then
			MsgBox("Palun kirjeldada kommentaari väljas" & vbNewLine & "viimased tegevused enne vea tekkimist!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "SAF")
			Exit Sub
		End If

        ' Every line that begins with a period gets a leading space. A single Replace covers all
        ' occurrences, and the result no longer matches, so the loop ends after one pass.
        While (InStr(txErrDesc.Text, vbNewLine & ".", CompareMethod.Text) > 0)
            txErrDesc.Text = Replace(txErrDesc.Text, vbNewLine & ".", vbNewLine & " .", , , CompareMethod.Text)
        End While

        While (InStr(txComment.Text, vbNewLine & ".", CompareMethod.Text) > 0)
            txComment.Text = Replace(txComment.Text, vbNewLine & ".", vbNewLine & " .", , , CompareMethod.Text)
        End While

        ' Plain-text body. The actions, call stack and open forms sections appear only when
        ' non-empty, and the log and module sections only when their checkbox is not unchecked.
        ' GetErrLog and GetModules run only in those cases.
        Body = "Olulisus: " & cmbSeverity.Text & " (" & cmbFrequency.Text & ")" & vbNewLine & lblVersion.Text & vbNewLine & lblOSVersion.Text & vbNewLine & vbNewLine & lblErrorKind.Text & ":" & vbNewLine & txErrDesc.Text & vbNewLine & vbNewLine & "Kommentaar:" & vbNewLine & txComment.Text & vbNewLine & vbNewLine & (If(me_Actions <> "", "Tegevused:" & vbNewLine & me_Actions & vbNewLine & vbNewLine, "")) & (If(me_CallStack <> "", "Funktsioonid:" & vbNewLine & me_CallStack & vbNewLine & vbNewLine, "")) & (If(me_OpenForms <> "", "Avatud vormid:" & vbNewLine & me_OpenForms & vbNewLine & vbNewLine, "")) & (If(chkErrLog.CheckState <> System.Windows.Forms.CheckState.Unchecked, "Vealogi:" & vbNewLine & GetErrLog() & vbNewLine & vbNewLine, "")) & (If(chkModules.CheckState <> System.Windows.Forms.CheckState.Unchecked, "Moodulid:" & vbNewLine & GetModules() & vbNewLine & vbNewLine, "")) & "Kasutaja: " & txUser.Text & vbNewLine & (If(me_Err.LicenseInfo <> "", "Litsents: " & me_Err.LicenseInfo & vbNewLine, "")) & "Andmebaas: " & txDataBase.Text & vbNewLine & "Omanik: " & txOwner.Text & vbNewLine & "Kontakt: " & txContact.Text & vbNewLine

        If (txFrom.Text Like "*@*.*") = False Then
            MsgBox("Palun täita saatja e-maili aadress kujul nimi@firma.ee!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "SMTP Mail")
            txFrom.Focus()
            Exit Sub
        End If

        ' Defaults are written to the ini file before sending, so they persist even if the post
        ' fails.
        SaveDefaults()

        If me_Err.Version <> "" Then
            ' Only the first three characters are kept; "7.12.4" becomes "7.1". Without a version,
            ' "7" is used.
            sVersion = VB.Left(me_Err.Version, 3)
        Else
            sVersion = "7"
        End If
		sSubject = "SAF " & sVersion & " " & me_Err.UIType & " Probleem"


        Me.Cursor = Cursors.WaitCursor

        ' The report ID label is appended with no separator, for example "SAF 7.1 X
        ' ProbleemID=12346".
        POSTDataNew(Body, txFrom.Text, sSubject & lblReportID.Text)

        Me.Cursor = Cursors.Default
Exit Sub
QuickExit: 
	Me.Cursor = Cursors.Default
		MsgBox("Viga saatmisel, katkestatud.", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "SMTP Mail")


	End Sub

    ''' <summary>
    ''' Posts the report as URL-encoded form fields. A success message is shown only when the
    ''' response body is exactly "OK".
    ''' </summary>
    Private Function POSTData(ByRef sVal As String, ByRef From As String, ByRef Subject As String) As Boolean
        ' Send/Post some form field data to a Web service server and get response
        '
        ' sVal  -string- Data to save
        ' see more info: http://www.activevb.de/tutorials/tut_webpost/post_better.html

        ' -------------------------------------------------------------------------------
        Dim sPost As String
        Dim byteArray() As Byte
        Dim strResponse As String
        ' Service key sent with every post.
        Dim key As String = "YOUR-SERVICE-KEY"

        ' create a Web client instance
        Dim httpreq As HttpWebRequest = System.Net.WebRequest.Create(Config.WEBService)

        On Error GoTo PostError

        ' define a Web post request: by using method POST
        httpreq.Method = "POST"
        ' define the form contents: The Content-Type property value "application/x-www-form-urlencoded"
        ' represents the standard HTML form content
        httpreq.ContentType = "application/x-www-form-urlencoded; charset=utf-8"
        ' Timeout in milliseconds (20 seconds) for obtaining the request stream and the response.
        httpreq.Timeout = 20000
        ' create a Web POST string (Web server form field name and the new field value)
        sPost = "k=" & URLEncode(key) & "&from=" & URLEncode(From) & "&subject=" & URLEncode(Subject) & "&data=" & URLEncode(sVal) & "&enc=utf8"
        ' convert the post string to the byte array
        byteArray = Encoding.UTF8.GetBytes(sPost)
        ' define the form fields length
        httpreq.ContentLength = byteArray.Length


        ' Get a writable stream
        Using outStream As Stream = httpreq.GetRequestStream()

            ' write the POST byte data to the outstream
            outStream.Write(byteArray, 0, byteArray.Length)
            outStream.Close()

        End Using


        Dim httpresp As HttpWebResponse = httpreq.GetResponse()

        ' read the response stream
        Using inStream As Stream = httpresp.GetResponseStream()
            Dim reader As New StreamReader(inStream)
            strResponse = reader.ReadToEnd()
            inStream.Close()
        End Using
        httpresp.Close()

        ' and show it on the screen
        If strResponse = "OK" Then
            MsgBox("Vearaport edukalt saadetud", MsgBoxStyle.Information)
        Else
            MsgBox("Vearapordi saatmisel tekkis viga:" & vbNewLine & strResponse, MsgBoxStyle.Exclamation)
        End If

        ' Clearing Err before falling into PostError means the error message appears only when a
        ' jump actually occurred; both paths end by aborting the request.
        Err.Clear()
PostError:
        If Err.Number Then
            MsgBox("Viga saatmisel" & vbNewLine & Err.Description, MsgBoxStyle.Exclamation)
        End If
        ' clean up
        On Error Resume Next
        httpreq.Abort()

    End Function

    ''' <summary>
    ''' Same flow as POSTData, but the four values go out as one JSON object with properties key,
    ''' from, subject and data, and success is judged by an HTTP 200 status rather than the body
    ''' text.
    ''' </summary>
    Private Function POSTDataNew(ByRef sVal As String, ByRef From As String, ByRef Subject As String) As Boolean

        Dim sPost As String
        Dim byteArray() As Byte
        Dim strResponse As String
        Dim key As String = "YOUR-SERVICE-KEY"

        Dim request As HttpWebRequest = System.Net.WebRequest.Create(Config.WEBService)

        On Error GoTo PostError

        request.Method = "POST"
        request.ContentType = "application/json"
        request.Timeout = 20000

        Dim sb As StringBuilder = New StringBuilder()
        Dim sw As StringWriter = New StringWriter(sb)
        Using writer As JsonTextWriter = New JsonTextWriter(sw)
            ' Indented formatting only adds whitespace; the JSON content is the same either way.
            writer.Formatting = Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("key")
            writer.WriteValue(key)

            writer.WritePropertyName("from")
            writer.WriteValue(From)

            writer.WritePropertyName("subject")
            writer.WriteValue(Subject)

            writer.WritePropertyName("data")
            writer.WriteValue(sVal)
            writer.WriteEndObject()

        End Using

        sPost = sb.ToString
        byteArray = Encoding.UTF8.GetBytes(sPost)
        ' ContentLength must equal the UTF-8 byte count, not the string length, because non-ASCII
        ' characters take several bytes.
        request.ContentLength = byteArray.Length

        Using outStream As Stream = request.GetRequestStream()
            outStream.Write(byteArray, 0, byteArray.Length)
            outStream.Close()
        End Using

        Dim httpresp As HttpWebResponse = request.GetResponse()

        ' read the response stream
        Using s As Stream = httpresp.GetResponseStream()
            Dim reader As New StreamReader(s)
            strResponse = reader.ReadToEnd()
            s.Close()
        End Using

        If httpresp.StatusCode = HttpStatusCode.OK Then
            MsgBox("Vearaport edukalt saadetud", MsgBoxStyle.Information)
        Else
            MsgBox("Vearapordi saatmisel tekkis viga:" & vbNewLine & strResponse, MsgBoxStyle.Exclamation)
        End If
        httpresp.Close()

        Err.Clear()
PostError:
        If Err.Number Then
            MsgBox("Viga saatmisel" & vbNewLine & Err.Description, MsgBoxStyle.Exclamation)
        End If
        ' clean up
        On Error Resume Next
        request.Abort()
    End Function

	''' <summary>
	''' Builds the encoded string one character at a time: letters and digits (as
	''' Char.IsLetterOrDigit defines them), ".", "!" and "-" are kept, a space becomes "%20", and
	''' everything else becomes "%" plus two hex digits.
	''' </summary>
	Public Function URLEncode(ByVal Value As String) As String
		Dim i As Integer
		Dim sTmp As String
		URLEncode = ""
		For i = 1 To VB.Len(Value)
			sTmp = VB.Mid(Value, i, 1)
			If Char.IsLetterOrDigit(sTmp, 0) Then
				'No problem
			ElseIf sTmp = "." Or sTmp = "!" Or sTmp = "-" Then
				'No problem
			ElseIf sTmp = " " Then
				sTmp = "%20"
			Else
				' The leading "0" pads single-digit hex codes; a line feed (code 10) gives Hex
				' "A", so "0A" yields "%0A", and "&" (code 38) gives "%26".
				sTmp = "%" & VB.Right("0" & Hex(Asc(sTmp)), 2)
			End If
			URLEncode = URLEncode & sTmp
		Next i

	End Function

	''' <summary>
	''' Applies the same comment check and saves defaults as sending does, then copies the dialog
	''' fields into a data object and shows it in a modal report form.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		On Error GoTo QuickExit
		Dim frmRpt As frmBugReport
		Dim sCaption As String
        Dim sVersion As String

		If VB.Len(txComment.Text) < 10 Then
			MsgBox("Palun kirjeldada kommentaari väljas" & vbNewLine & "viimased tegevused enne vea tekkimist!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "SAF")
			Exit Sub
		End If

		SaveDefaults()

        If me_Err.Version <> "" Then
            sVersion = VB.Left(me_Err.Version, 3)
        Else
            sVersion = "7"
        End If
		sCaption = "SAF " & sVersion & " " & me_Err.UIType & " Probleem"

        me_Data = New clsBugReportData

		With me_Data
			.Caption = sCaption
			.User = txUser.Text
			.Severity = cmbSeverity.Text
			.Frequency = cmbFrequency.Text
			' Any type other than espProblem, including errors and exceptions, is labelled
			' "Veateade".
			.ErrorKind = If(me_Err.PType = SAFBugReport.enuSAFProblemType.espProblem, "Probleem", "Veateade")
			.ErrDesc = txErrDesc.Text
			.Comment = txComment.Text
            If Not me_Actions = "" Then
                .Actions = me_Actions
            End If
            If Not me_CallStack = "" Then
                .CallStack = me_CallStack
            End If
            If Not me_OpenForms = "" Then
                .OpenForms = me_OpenForms
            End If
			If chkModules.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
				.Modules = GetModules
			End If
			.Database = txDataBase.Text
			.FromMail = txFrom.Text
			.Owner = txOwner.Text
			.Contact = txContact.Text
			' The label text already carries the "Versioon " prefix added by ErrInfo, so the
			' report receives that full text.
			.Version = lblVersion.Text
            .OSVersion = lblOSVersion.Text
            .ReportID = lblReportID.Text
        End With

        frmRpt = New frmBugReport

        ' The report form takes its data only through this binding source, so the source must be
        ' set before ShowDialog.
        frmRpt.clsBugReportDataBindingSource.DataSource = me_Data
        frmRpt.ShowDialog(Me)
        frmRpt.Dispose()
        ' The data object is released after the modal form closes, so each print builds a fresh
        ' one.
        me_Data = Nothing
        me_Report = Nothing

        Exit Sub
QuickExit: MsgBox("Viga trükkimisel, katkestatud.", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Printing")
        me_Data = Nothing
        me_Report = Nothing
    End Sub

	Private Sub frmReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	End Sub

	Private Sub Form_Terminate_Renamed()

	End Sub

	''' <summary>
	''' Releases references when the form closes; using ErrInfo after this returns Nothing.
	''' </summary>
	Private Sub frmReport_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		me_Report = Nothing
        me_Data = Nothing

        me_Err = Nothing
		Config = Nothing

    End Sub

    ''' <summary>
    ''' Saves the user's entries to the per-user ini file. Any error skips the remaining writes and
    ''' jumps to the cleanup at Problem.
    ''' </summary>
    Private Sub SaveDefaults()
        On Error GoTo Problem
        Dim SetupFile As SAFShared.clsIniFile
        SetupFile = New SAFShared.clsIniFile
        SetupFile.FileName = Environ("USERPROFILE") & "\Problem.ini"
        SetupFile.Section = "Mail"
        If txFrom.Text <> "" Then
            ' The sender is saved under "Mail" only when it differs from the address supplied by
            ' the error info.
            If errFrom <> txFrom.Text Then
                SetupFile.Value(, "Sender") = Trim(txFrom.Text)
            End If
        End If

        SetupFile.Section = "ProblemData"
        If (txContact.Text <> "") Then
            SetupFile.Value(, "Contact") = Trim(txContact.Text)
        End If
        If txOwner.Text <> "" Then
            If errOwner <> txOwner.Text Then
                SetupFile.Value(, "Owner") = Trim(txOwner.Text)
            End If
        End If

        ' The user name is written on every save, even when empty, unlike Contact and Owner.
        SetupFile.Value(, "User") = Trim(txUser.Text)
Problem:
        SetupFile = Nothing
    End Sub

	Private Function GetModules() As String
		On Error Resume Next

        ' Combines the module list for the stored process handle with any hardware info on a new
        ' line. Errors are ignored, so a failure gives a partial or empty string.
        GetModules = ModuleList.GetModuleList(me_PID) & (If(me_Err.HWInfo <> "", vbNewLine & me_Err.HWInfo, ""))

	End Function

	Private Function GetErrLog() As String
		' Any read failure returns the empty string set just below.
		On Error GoTo Quick
		Dim strLog As String

		GetErrLog = ""

		If me_LogFilePath = "" Then
			Exit Function
		End If
        Dim fs As New StreamReader(me_LogFilePath)

		strLog = fs.ReadToEnd()

        fs.Close()

		' Logs longer than 4096 characters are cut to the last 4096, then trimmed past the first
		' blank line. The +4 skips both CR/LF pairs, so the text starts at a fresh entry. If no
		' blank line exists, InStr returns 0 and the first three characters are dropped.
		If VB.Len(strLog) > 4096 Then
			strLog = VB.Right(strLog, 4096)
            strLog = VB.Mid(strLog, InStr(strLog, vbNewLine & vbNewLine, CompareMethod.Text) + 4)
		End If

		GetErrLog = strLog
		Exit Function
Quick:
	End Function

    Private Sub lblReportID_Click(sender As Object, e As EventArgs) Handles lblReportID.Click

    End Sub
End Class
