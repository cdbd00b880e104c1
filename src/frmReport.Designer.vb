<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Form_Terminate_Renamed()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkErrLog As System.Windows.Forms.CheckBox
	Public WithEvents chkModules As System.Windows.Forms.CheckBox
	Public WithEvents cmbFrequency As System.Windows.Forms.ComboBox
	Public WithEvents txOwner As System.Windows.Forms.TextBox
	Public WithEvents txDataBase As System.Windows.Forms.TextBox
	Public WithEvents txUser As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSend As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents txContact As System.Windows.Forms.TextBox
	Public WithEvents txComment As System.Windows.Forms.TextBox
	Public WithEvents cmbSeverity As System.Windows.Forms.ComboBox
	Public WithEvents txErrDesc As System.Windows.Forms.TextBox
	Public WithEvents lblOSVersion As System.Windows.Forms.Label
	Public WithEvents lblContact As System.Windows.Forms.Label
	Public WithEvents lblOwner As System.Windows.Forms.Label
	Public WithEvents lblDataBase As System.Windows.Forms.Label
	Public WithEvents lblUser As System.Windows.Forms.Label
	Public WithEvents lblComment As System.Windows.Forms.Label
	Public WithEvents lblErrorKind As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblDateTime As System.Windows.Forms.Label
	Public WithEvents lblReportID As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.chkErrLog = New System.Windows.Forms.CheckBox
		Me.chkModules = New System.Windows.Forms.CheckBox
		Me.cmbFrequency = New System.Windows.Forms.ComboBox
		Me.txOwner = New System.Windows.Forms.TextBox
		Me.txDataBase = New System.Windows.Forms.TextBox
		Me.txUser = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSend = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.txContact = New System.Windows.Forms.TextBox
		Me.txComment = New System.Windows.Forms.TextBox
		Me.cmbSeverity = New System.Windows.Forms.ComboBox
		Me.txErrDesc = New System.Windows.Forms.TextBox
		Me.lblOSVersion = New System.Windows.Forms.Label
		Me.lblContact = New System.Windows.Forms.Label
		Me.lblOwner = New System.Windows.Forms.Label
		Me.lblDataBase = New System.Windows.Forms.Label
		Me.lblUser = New System.Windows.Forms.Label
		Me.lblComment = New System.Windows.Forms.Label
		Me.lblErrorKind = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblDateTime = New System.Windows.Forms.Label
		Me.lblReportID = New System.Windows.Forms.Label
		Me.txFrom = New System.Windows.Forms.TextBox
		Me.lblFrom = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'chkErrLog
		'
		Me.chkErrLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkErrLog.BackColor = System.Drawing.SystemColors.Control
		Me.chkErrLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkErrLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkErrLog.Location = New System.Drawing.Point(349, 320)
		Me.chkErrLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.chkErrLog.Name = "chkErrLog"
		Me.chkErrLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkErrLog.Size = New System.Drawing.Size(232, 30)
		Me.chkErrLog.TabIndex = 23
		Me.chkErrLog.TabStop = False
		Me.chkErrLog.Text = "chkErrLog"
		Me.chkErrLog.UseVisualStyleBackColor = True
		'
		'chkModules
		'
		Me.chkModules.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkModules.BackColor = System.Drawing.SystemColors.Control
		Me.chkModules.Checked = True
		Me.chkModules.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkModules.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkModules.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkModules.Location = New System.Drawing.Point(29, 320)
		Me.chkModules.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.chkModules.Name = "chkModules"
		Me.chkModules.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkModules.Size = New System.Drawing.Size(221, 30)
		Me.chkModules.TabIndex = 10
		Me.chkModules.TabStop = False
		Me.chkModules.Text = "chkModules"
		Me.chkModules.UseVisualStyleBackColor = True
		'
		'cmbFrequency
		'
		Me.cmbFrequency.BackColor = System.Drawing.SystemColors.Window
		Me.cmbFrequency.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFrequency.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbFrequency.Items.AddRange(New Object() {"Ühekordne mure", "Esineb aeg-ajalt", "Tekib iga kord"})
		Me.cmbFrequency.Location = New System.Drawing.Point(211, 33)
		Me.cmbFrequency.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.cmbFrequency.Name = "cmbFrequency"
		Me.cmbFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbFrequency.Size = New System.Drawing.Size(172, 24)
		Me.cmbFrequency.TabIndex = 3
		'
		'txOwner
		'
		Me.txOwner.AcceptsReturn = True
		Me.txOwner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txOwner.BackColor = System.Drawing.SystemColors.Window
		Me.txOwner.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txOwner.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txOwner.Location = New System.Drawing.Point(371, 358)
		Me.txOwner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txOwner.MaxLength = 0
		Me.txOwner.Name = "txOwner"
		Me.txOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txOwner.Size = New System.Drawing.Size(237, 22)
		Me.txOwner.TabIndex = 15
		Me.txOwner.TabStop = False
		Me.txOwner.Text = "txOwner"
		'
		'txDataBase
		'
		Me.txDataBase.AcceptsReturn = True
		Me.txDataBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txDataBase.BackColor = System.Drawing.SystemColors.Window
		Me.txDataBase.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txDataBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txDataBase.Location = New System.Drawing.Point(124, 386)
		Me.txDataBase.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txDataBase.MaxLength = 0
		Me.txDataBase.Name = "txDataBase"
		Me.txDataBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txDataBase.Size = New System.Drawing.Size(484, 22)
		Me.txDataBase.TabIndex = 13
		Me.txDataBase.TabStop = False
		Me.txDataBase.Text = "txDataBase"
		'
		'txUser
		'
		Me.txUser.AcceptsReturn = True
		Me.txUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.txUser.BackColor = System.Drawing.SystemColors.Window
		Me.txUser.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txUser.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txUser.Location = New System.Drawing.Point(124, 358)
		Me.txUser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txUser.MaxLength = 0
		Me.txUser.Name = "txUser"
		Me.txUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txUser.Size = New System.Drawing.Size(128, 22)
		Me.txUser.TabIndex = 11
		Me.txUser.TabStop = False
		Me.txUser.Text = "txUser"
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(509, 475)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
		Me.cmdCancel.TabIndex = 21
		Me.cmdCancel.Text = "cmdCancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSend
		'
		Me.cmdSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSend.Location = New System.Drawing.Point(299, 475)
		Me.cmdSend.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.cmdSend.Name = "cmdSend"
		Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSend.Size = New System.Drawing.Size(100, 30)
		Me.cmdSend.TabIndex = 19
		Me.cmdSend.Text = "cmdMail"
		Me.cmdSend.UseVisualStyleBackColor = True
		'
		'cmdPrint
		'
		Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(404, 475)
		Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(100, 30)
		Me.cmdPrint.TabIndex = 20
		Me.cmdPrint.Text = "cmdPrint"
		Me.cmdPrint.UseVisualStyleBackColor = True
		'
		'txContact
		'
		Me.txContact.AcceptsReturn = True
		Me.txContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txContact.BackColor = System.Drawing.SystemColors.Window
		Me.txContact.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txContact.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txContact.Location = New System.Drawing.Point(124, 414)
		Me.txContact.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txContact.MaxLength = 0
		Me.txContact.Name = "txContact"
		Me.txContact.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txContact.Size = New System.Drawing.Size(484, 22)
		Me.txContact.TabIndex = 17
		Me.txContact.Text = "txContact"
		'
		'txComment
		'
		Me.txComment.AcceptsReturn = True
		Me.txComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.txComment.BackColor = System.Drawing.SystemColors.Window
		Me.txComment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txComment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txComment.Location = New System.Drawing.Point(29, 188)
		Me.txComment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txComment.MaxLength = 0
		Me.txComment.Multiline = True
		Me.txComment.Name = "txComment"
		Me.txComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txComment.Size = New System.Drawing.Size(579, 125)
		Me.txComment.TabIndex = 8
		Me.txComment.Text = "txComment"
		'
		'cmbSeverity
		'
		Me.cmbSeverity.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSeverity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSeverity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSeverity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSeverity.Items.AddRange(New Object() {"Möödapääsmatu", "Ebamugavus", "Juhuslik", "Probleem", "Tähelepanek"})
		Me.cmbSeverity.Location = New System.Drawing.Point(29, 33)
		Me.cmbSeverity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.cmbSeverity.Name = "cmbSeverity"
		Me.cmbSeverity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSeverity.Size = New System.Drawing.Size(172, 24)
		Me.cmbSeverity.TabIndex = 2
		'
		'txErrDesc
		'
		Me.txErrDesc.AcceptsReturn = True
		Me.txErrDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txErrDesc.BackColor = System.Drawing.SystemColors.Window
		Me.txErrDesc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txErrDesc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txErrDesc.Location = New System.Drawing.Point(29, 85)
		Me.txErrDesc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txErrDesc.MaxLength = 0
		Me.txErrDesc.Multiline = True
		Me.txErrDesc.Name = "txErrDesc"
		Me.txErrDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txErrDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txErrDesc.Size = New System.Drawing.Size(579, 70)
		Me.txErrDesc.TabIndex = 6
		Me.txErrDesc.Text = "txErrDesc"
		'
		'lblOSVersion
		'
		Me.lblOSVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblOSVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblOSVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOSVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOSVersion.Location = New System.Drawing.Point(276, 59)
		Me.lblOSVersion.Name = "lblOSVersion"
		Me.lblOSVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOSVersion.Size = New System.Drawing.Size(333, 23)
		Me.lblOSVersion.TabIndex = 22
		Me.lblOSVersion.Text = "lblOSVersion"
		Me.lblOSVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblContact
		'
		Me.lblContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblContact.AutoSize = True
		Me.lblContact.BackColor = System.Drawing.SystemColors.Control
		Me.lblContact.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblContact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblContact.Location = New System.Drawing.Point(20, 418)
		Me.lblContact.Name = "lblContact"
		Me.lblContact.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblContact.Size = New System.Drawing.Size(70, 17)
		Me.lblContact.TabIndex = 16
		Me.lblContact.Text = "lblContact"
		'
		'lblOwner
		'
		Me.lblOwner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblOwner.AutoSize = True
		Me.lblOwner.BackColor = System.Drawing.SystemColors.Control
		Me.lblOwner.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOwner.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOwner.Location = New System.Drawing.Point(285, 362)
		Me.lblOwner.Name = "lblOwner"
		Me.lblOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOwner.Size = New System.Drawing.Size(63, 17)
		Me.lblOwner.TabIndex = 14
		Me.lblOwner.Text = "lblOwner"
		'
		'lblDataBase
		'
		Me.lblDataBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblDataBase.AutoSize = True
		Me.lblDataBase.BackColor = System.Drawing.SystemColors.Control
		Me.lblDataBase.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDataBase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDataBase.Location = New System.Drawing.Point(20, 390)
		Me.lblDataBase.Name = "lblDataBase"
		Me.lblDataBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDataBase.Size = New System.Drawing.Size(84, 17)
		Me.lblDataBase.TabIndex = 12
		Me.lblDataBase.Text = "lblDataBase"
		'
		'lblUser
		'
		Me.lblUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblUser.AutoSize = True
		Me.lblUser.BackColor = System.Drawing.SystemColors.Control
		Me.lblUser.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUser.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUser.Location = New System.Drawing.Point(20, 362)
		Me.lblUser.Name = "lblUser"
		Me.lblUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUser.Size = New System.Drawing.Size(52, 17)
		Me.lblUser.TabIndex = 9
		Me.lblUser.Text = "lblUser"
		'
		'lblComment
		'
		Me.lblComment.AutoSize = True
		Me.lblComment.BackColor = System.Drawing.SystemColors.Control
		Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblComment.Location = New System.Drawing.Point(20, 170)
		Me.lblComment.Name = "lblComment"
		Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblComment.Size = New System.Drawing.Size(81, 17)
		Me.lblComment.TabIndex = 7
		Me.lblComment.Text = "lblComment"
		'
		'lblErrorKind
		'
		Me.lblErrorKind.AutoSize = True
		Me.lblErrorKind.BackColor = System.Drawing.SystemColors.Control
		Me.lblErrorKind.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblErrorKind.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblErrorKind.Location = New System.Drawing.Point(20, 66)
		Me.lblErrorKind.Name = "lblErrorKind"
		Me.lblErrorKind.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblErrorKind.Size = New System.Drawing.Size(82, 17)
		Me.lblErrorKind.TabIndex = 5
		Me.lblErrorKind.Text = "lblErrorKind"
		'
		'lblVersion
		'
		Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersion.Location = New System.Drawing.Point(401, 10)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(208, 26)
		Me.lblVersion.TabIndex = 4
		Me.lblVersion.Text = "lblVersion"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblDateTime
		'
		Me.lblDateTime.AutoSize = True
		Me.lblDateTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblDateTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDateTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateTime.Location = New System.Drawing.Point(20, 10)
		Me.lblDateTime.Name = "lblDateTime"
		Me.lblDateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDateTime.Size = New System.Drawing.Size(83, 17)
		Me.lblDateTime.TabIndex = 0
		Me.lblDateTime.Text = "lblDateTime"
		'
		'lblReportID
		'
		Me.lblReportID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblReportID.BackColor = System.Drawing.SystemColors.Control
		Me.lblReportID.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReportID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReportID.Location = New System.Drawing.Point(444, 36)
		Me.lblReportID.Name = "lblReportID"
		Me.lblReportID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReportID.Size = New System.Drawing.Size(165, 23)
		Me.lblReportID.TabIndex = 1
		Me.lblReportID.Text = "lblReportID"
		Me.lblReportID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblReportID.Visible = False
		'
		'txFrom
		'
		Me.txFrom.AcceptsReturn = True
		Me.txFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txFrom.BackColor = System.Drawing.SystemColors.Window
		Me.txFrom.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txFrom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txFrom.Location = New System.Drawing.Point(124, 442)
		Me.txFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.txFrom.MaxLength = 0
		Me.txFrom.Name = "txFrom"
		Me.txFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txFrom.Size = New System.Drawing.Size(484, 22)
		Me.txFrom.TabIndex = 25
		Me.txFrom.Text = "txFrom"
		'
		'lblFrom
		'
		Me.lblFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblFrom.AutoSize = True
		Me.lblFrom.BackColor = System.Drawing.SystemColors.Control
		Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrom.Location = New System.Drawing.Point(21, 446)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrom.Size = New System.Drawing.Size(54, 17)
		Me.lblFrom.TabIndex = 24
		Me.lblFrom.Text = "lblFrom"
		'
		'frmReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(624, 518)
		Me.Controls.Add(Me.txFrom)
		Me.Controls.Add(Me.lblFrom)
		Me.Controls.Add(Me.chkErrLog)
		Me.Controls.Add(Me.chkModules)
		Me.Controls.Add(Me.cmbFrequency)
		Me.Controls.Add(Me.txOwner)
		Me.Controls.Add(Me.txDataBase)
		Me.Controls.Add(Me.txUser)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSend)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.txContact)
		Me.Controls.Add(Me.txComment)
		Me.Controls.Add(Me.cmbSeverity)
		Me.Controls.Add(Me.txErrDesc)
		Me.Controls.Add(Me.lblOSVersion)
		Me.Controls.Add(Me.lblContact)
		Me.Controls.Add(Me.lblOwner)
		Me.Controls.Add(Me.lblDataBase)
		Me.Controls.Add(Me.lblUser)
		Me.Controls.Add(Me.lblComment)
		Me.Controls.Add(Me.lblErrorKind)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblDateTime)
		Me.Controls.Add(Me.lblReportID)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 28)
		Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(626, 555)
		Me.Name = "frmReport"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = " SAF probleemi aruanne"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents txFrom As System.Windows.Forms.TextBox
	Public WithEvents lblFrom As System.Windows.Forms.Label
#End Region 
End Class
