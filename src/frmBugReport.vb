' Shows a local report in a ReportViewer, rendered in print layout at page width. Closing the form
' releases the report's sandbox domain.
Imports Microsoft.Reporting.WinForms
Public Class frmBugReport

  Private Sub frmBugReport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    ReportViewer1.LocalReport.ReleaseSandboxAppDomain()
  End Sub

  Private Sub frmBugReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Errors from the viewer setup are ignored, so the form still opens.
    On Error Resume Next
    ReportViewer1.RefreshReport()
    ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
    ReportViewer1.ZoomMode = ZoomMode.PageWidth
    ' Queues a Tab keypress to the active application, which moves focus to the next control.
    SendKeys.Send("{TAB}")
  End Sub
End Class
