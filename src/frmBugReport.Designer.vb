<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBugReport
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBugReport))
    Me.clsBugReportDataBindingSource = New System.Windows.Forms.BindingSource()
    Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
    CType(Me.clsBugReportDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'clsBugReportDataBindingSource
    '
    Me.clsBugReportDataBindingSource.DataSource = GetType(clsBugReportData)
    '
    'ReportViewer1
    '
    Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
    ReportDataSource1.Name = "DataSet1"
    ReportDataSource1.Value = Me.clsBugReportDataBindingSource
    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Mellaria.SAF.SAFProblemNET.Report1.rdlc"
    Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
    Me.ReportViewer1.Name = "ReportViewer1"
    Me.ReportViewer1.Size = New System.Drawing.Size(855, 529)
    Me.ReportViewer1.TabIndex = 0
    Me.ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
    '
    'frmBugReport
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(855, 529)
    Me.Controls.Add(Me.ReportViewer1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmBugReport"
    Me.Text = "Vea report"
    CType(Me.clsBugReportDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
  Friend WithEvents clsBugReportDataBindingSource As System.Windows.Forms.BindingSource
End Class
