''' <summary>
''' Checks that printing from the report dialog first insists on a longer comment, then opens a
''' report window showing the dialog's data and its report ID.
''' </summary>
Public Class PrintTests

  ''' <summary>
  ''' Builds a step that types the comment into the report dialog and presses its print button.
  ''' </summary>
  Private Shared Function Print(Comment As String) As FormStep
    Return OnForm("frmReport", Sub(Form)
                                 Dim Dialog = CType(Form, frmReport)
                                 Dialog.txComment.Text = Comment
                                 Dialog.cmdPrint.PerformClick()
                               End Sub)
  End Function

  <Fact>
  Sub TrukiShowsTheFormsDataThroughReport1InVeaReport()
    NewProfile()
    Dim Id = ""
    Run(Sub() Call New SAFBugReport With {.User = "Mari"}.Show(),
        Print("Lühike"),
        Message("Palun kirjeldada kommentaari väljas"),
        Print("Arve salvestamine jäi seisma"),
        OnForm("frmBugReport", Sub(Form)
                                 Assert.Equal("Vea report", Form.Text)
                                 ' The viewer's first control is the read-only text box that its
                                 ' RefreshReport fills with the rendered textboxes.
                                 Dim Shown = CType(Form, frmBugReport).ReportViewer1.Controls(0).Text
                                 ' The report ID is read from the owning report dialog, and the
                                 ' rendered text must contain it.
                                 Id = CType(Form.Owner, frmReport).lblReportID.Text
                                 For Each Part In {"Kommentaar: Arve salvestamine jäi seisma", "Kasutaja: Mari", Id}
                                   Assert.Contains(Part, Shown)
                                 Next
                                 Form.Close()
                               End Sub),
        Cancel)
    Assert.StartsWith("ID=", Id)
  End Sub

End Class
