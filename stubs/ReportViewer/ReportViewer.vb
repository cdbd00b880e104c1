' Stand-in for Microsoft's Report Viewer control (Microsoft.Reporting.WinForms): a renderer that
' can't be had here. It holds only the members that the program calls; RefreshReport shows the
' report's textboxes as plain text.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Xml.Linq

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

    Public Sub SetDisplayMode(Mode As DisplayMode)
    End Sub

    ''' <summary>
    ''' Shows the body's textboxes in order, one a line, as read-only text filling the control: a
    ''' constant as written, an expression as the value of the field that it names (Fields!Name.Value)
    ''' in the current item of the data source named as the report's data set. An error shows its
    ''' message instead.
    ''' </summary>
    Public Sub RefreshReport()
      Dim Page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill}
      Try
        Page.Text = Render()
      Catch ex As Exception
        Page.Text = ex.Message
      End Try
      Controls.Clear()
      Controls.Add(Page)
    End Sub

    Private Function Render() As String
      Dim Name = LocalReport.ReportEmbeddedResource
      Dim Holder = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(Function(A) Not A.IsDynamic AndAlso A.GetManifestResourceNames().Contains(Name))
      If Holder Is Nothing Then Throw New InvalidOperationException("The report definition """ & Name & """ is not found.")
      Dim Definition As XDocument
      Using Stream = Holder.GetManifestResourceStream(Name)
        Definition = XDocument.Load(Stream)
      End Using
      Dim Rdl = Definition.Root.Name.Namespace
      Dim DataSet = Definition.Descendants(Rdl + "DataSet").First()
      Dim Source = LocalReport.DataSources.FirstOrDefault(Function(S) S.Name = DataSet.@Name)
      If Source Is Nothing Then Throw New InvalidOperationException("No data source is given for the data set """ & DataSet.@Name & """.")
      Dim Item = CType(Source.Value, BindingSource).Current
      Dim Text As New StringBuilder
      For Each Box In Definition.Root.Element(Rdl + "Body").Descendants(Rdl + "Textbox")
        For Each Run In Box.Descendants(Rdl + "TextRun")
          Dim Value = Run.Element(Rdl + "Value").Value
          If Value.StartsWith("=") Then
            Dim FieldName = Regex.Match(Value, "Fields!(\w+)\.Value").Groups(1).Value
            Dim Field = DataSet.Descendants(Rdl + "Field").FirstOrDefault(Function(F) F.@Name = FieldName)
            Dim Prop = If(Field Is Nothing, Nothing, TypeDescriptor.GetProperties(Item)(Field.Element(Rdl + "DataField").Value))
            If Prop Is Nothing Then Throw New InvalidOperationException("The expression """ & Value & """ of " & Box.@Name & " names no field of the data set.")
            Value = CStr(Prop.GetValue(Item))
          End If
          Text.Append(Value)
        Next
        Text.AppendLine()
      Next
      Return Text.ToString()
    End Function
  End Class

End Namespace
