Imports System.Globalization

Public Class StartTests

  <Fact>
  Sub MainOpensThePrefilledDialogAndKatkestaClosesIt()
    ' An empty profile means there is no Problem.ini, so nothing remembered fills the dialog.
    NewProfile()
    Run(AddressOf StartUp.Main,
        OnForm("frmReport", Sub(Form)
                              Dim Dialog = CType(Form, frmReport)
                              Assert.Equal(" SAF probleemi aruanne", Dialog.Text)
                              ' The label must parse exactly as day.month.year with the time in
                              ' parentheses, and must show a moment within the last minute that is
                              ' not later than now.
                              Dim Shown = DateTime.ParseExact(Dialog.lblDateTime.Text, "dd.MM.yyyy (HH:mm:ss)", CultureInfo.InvariantCulture)
                              Assert.InRange((Date.Now - Shown).TotalSeconds, 0, 60)
                              Assert.Equal("Versioon 7.00.xx.xxxx", Dialog.lblVersion.Text)
                              Assert.Equal(StartUp.GetSystemVersion(), Dialog.lblOSVersion.Text)
                              Assert.Equal("Probleem", Dialog.lblErrorKind.Text)
                              ' With no error given, the description holds a prompt and stays
                              ' editable.
                              Assert.Equal("Palun kõik väljad täita!", Dialog.txErrDesc.Text)
                              Assert.False(Dialog.txErrDesc.ReadOnly)
                              Assert.Equal("Probleem", Dialog.cmbSeverity.Text)
                              Assert.Equal("Ühekordne mure", Dialog.cmbFrequency.Text)
                              ' Both conditions must hold for the module list box, and neither may
                              ' hold for the error log box.
                              Assert.True(Dialog.chkModules.Checked And Dialog.chkModules.Enabled)
                              Assert.False(Dialog.chkErrLog.Checked Or Dialog.chkErrLog.Enabled)
                              Dialog.cmdCancel.PerformClick()
                            End Sub))
  End Sub

End Class
