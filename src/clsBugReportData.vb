''' <summary>
''' Holds the text fields of one bug report as plain string properties, with no validation or
''' behavior of its own. Every field stays Nothing until it is set, so readers must expect Nothing
''' rather than an empty string.
''' </summary>
Public Class clsBugReportData
  Public Property Caption As String
  Public Property User As String
  Public Property Severity As String
  Public Property Frequency As String
  Public Property ErrorKind As String
  Public Property ErrDesc As String
  Public Property Comment As String
  Public Property Actions As String
  Public Property CallStack As String
  Public Property OpenForms As String
  Public Property Modules As String
  Public Property Database As String
  Public Property DBType As String
  Public Property Owner As String
  Public Property FromMail As String
  Public Property Contact As String
  Public Property Version As String
  Public Property OSVersion As String
  Public Property ReportID As String
End Class
