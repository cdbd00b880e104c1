''' <summary>
''' Checks how an error report fills the report dialog when both the caller and a Problem.ini in a
''' fresh profile supply details. The error fields form a read-only description. Each of contact,
''' user, owner and database comes from one source or the other.
''' </summary>
Public Class CallerReportTests

  <Fact>
  Sub AnErrorReportShowsTheCallersFieldsAndTheRememberedDetails()
    Dim Profile = NewProfile()
    File.WriteAllLines(Path.Combine(Profile, "Problem.ini"), {"[ProblemData]", "Contact=Ini kontakt", "Owner=Ini firma", "User=Ini kasutaja"})
    Dim Log = Path.Combine(Profile, "viga.log")
    File.WriteAllText(Log, "")
    Dim Report As New SAFBugReport With {.PType = SAFBugReport.enuSAFProblemType.espException, .ErrNum = 91, .ErrText = "Object not set", .ErrSource = "Arved",
      .hApp = 0, .LogFilePath = Log, .Contact = "Mari 5551234", .Owner = "Kutsuja firma", .DataBase = "arved.db"}
    Run(Sub() Report.Show(),
        OnForm("frmReport", Sub(Form)
                              Dim Dialog = CType(Form, frmReport)
                              ' 91 is 5B in hexadecimal, so the number appears in both bases,
                              ' followed by the text and the source in parentheses, joined by
                              ' CRLF.
                              Assert.Equal("Viga #91 (5BH)" & vbCrLf & "Object not set" & vbCrLf & "(Arved)", Dialog.txErrDesc.Text)
                              Assert.True(Dialog.txErrDesc.ReadOnly)
                              Assert.Equal("Veateade", Dialog.lblErrorKind.Text)
                              Assert.False(Dialog.chkModules.Checked Or Dialog.chkModules.Enabled)
                              Assert.True(Dialog.chkErrLog.Checked And Dialog.chkErrLog.Enabled)
                              ' Contact and database come from the caller, but user and owner come
                              ' from Problem.ini, even though the caller also set an owner.
                              Assert.Equal({"Mari 5551234", "Ini kasutaja", "Ini firma", "arved.db"}, {Dialog.txContact.Text, Dialog.txUser.Text, Dialog.txOwner.Text, Dialog.txDataBase.Text})
                              Dialog.cmdCancel.PerformClick()
                            End Sub))
  End Sub

End Class
