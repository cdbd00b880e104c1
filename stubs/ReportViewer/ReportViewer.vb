' Stand-in for Microsoft's Report Viewer control (Microsoft.Reporting.WinForms): a renderer that
' can't be had here. It holds only the members that the program calls.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

  Public Enum DisplayMode
    Normal
    PrintLayout
  End Enum

  Public Enum ZoomMode
    FullPage
    PageWidth
    Percent
  End Enum

  Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
  End Class

  Public Class LocalReport
    Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
    Public Property ReportEmbeddedResource As String

    Public Sub ReleaseSandboxAppDomain()
    End Sub
  End Class

  Public Class ReportViewer
    Inherits UserControl

    Public ReadOnly Property LocalReport As New LocalReport
    Public Property ZoomMode As ZoomMode
    Private mDisplayMode As DisplayMode

    Public Sub SetDisplayMode(Mode As DisplayMode)
      mDisplayMode = Mode
    End Sub

    Public Sub RefreshReport()
    End Sub
  End Class

End Namespace
