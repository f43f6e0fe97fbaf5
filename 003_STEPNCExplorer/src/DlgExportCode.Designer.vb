Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class DlgExportCode
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Protected ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optXform_3 = New System.Windows.Forms.RadioButton
        Me.optXform_2 = New System.Windows.Forms.RadioButton
        Me.optXform_1 = New System.Windows.Forms.RadioButton
        Me.optXform_0 = New System.Windows.Forms.RadioButton
        Me.pickOffset = New System.Windows.Forms.ComboBox
        Me.optUnit_2 = New System.Windows.Forms.RadioButton
        Me.optUnit_1 = New System.Windows.Forms.RadioButton
        Me.optUnit_0 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.chkBlknums = New System.Windows.Forms.CheckBox
        Me.chkDigits = New System.Windows.Forms.CheckBox
        Me.chkOffset = New System.Windows.Forms.CheckBox
        Me.chkStop = New System.Windows.Forms.CheckBox
        Me.chkTCP = New System.Windows.Forms.CheckBox
        Me.cmdProbeFile = New System.Windows.Forms.Button
        Me.cmdShowOpts = New System.Windows.Forms.Button
        Me.ctnUnit = New System.Windows.Forms.TableLayoutPanel
        Me.ctnXform = New System.Windows.Forms.TableLayoutPanel
        Me.dlgFileOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog
        Me.frmSettings = New System.Windows.Forms.GroupBox
        Me.cmdToolSettings = New System.Windows.Forms.Button
        Me.chkToolFeeds = New System.Windows.Forms.CheckBox
        Me.chkForceBase = New System.Windows.Forms.CheckBox
        Me.chkTrace = New System.Windows.Forms.CheckBox
        Me.pickDigits = New System.Windows.Forms.ComboBox
        Me.frmXform = New System.Windows.Forms.GroupBox
        Me.txtProbeFile = New System.Windows.Forms.TextBox
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.lblStyle = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pickComments = New System.Windows.Forms.ComboBox
        Me.ctnUnit.SuspendLayout()
        Me.ctnXform.SuspendLayout()
        Me.frmSettings.SuspendLayout()
        Me.frmXform.SuspendLayout()
        Me.SuspendLayout()
        '
        'optXform_3
        '
        Me.optXform_3.AutoSize = True
        Me.optXform_3.BackColor = System.Drawing.SystemColors.Control
        Me.optXform_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXform_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXform_3.Location = New System.Drawing.Point(3, 49)
        Me.optXform_3.Name = "optXform_3"
        Me.optXform_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXform_3.Size = New System.Drawing.Size(362, 17)
        Me.optXform_3.TabIndex = 20
        Me.optXform_3.TabStop = True
        Me.optXform_3.Text = "Use existing results to replan any subsequent probes for new placement"
        Me.ToolTip1.SetToolTip(Me.optXform_3, "Output program using units in file")
        Me.optXform_3.UseVisualStyleBackColor = False
        '
        'optXform_2
        '
        Me.optXform_2.AutoSize = True
        Me.optXform_2.BackColor = System.Drawing.SystemColors.Control
        Me.optXform_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXform_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXform_2.Location = New System.Drawing.Point(3, 72)
        Me.optXform_2.Name = "optXform_2"
        Me.optXform_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXform_2.Size = New System.Drawing.Size(148, 17)
        Me.optXform_2.TabIndex = 21
        Me.optXform_2.TabStop = True
        Me.optXform_2.Text = "Read probing results from:"
        Me.ToolTip1.SetToolTip(Me.optXform_2, "Output program using units in file")
        Me.optXform_2.UseVisualStyleBackColor = False
        '
        'optXform_1
        '
        Me.optXform_1.AutoSize = True
        Me.optXform_1.BackColor = System.Drawing.SystemColors.Control
        Me.optXform_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXform_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXform_1.Location = New System.Drawing.Point(3, 26)
        Me.optXform_1.Name = "optXform_1"
        Me.optXform_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXform_1.Size = New System.Drawing.Size(205, 17)
        Me.optXform_1.TabIndex = 19
        Me.optXform_1.TabStop = True
        Me.optXform_1.Text = "Use existing probing results in program"
        Me.ToolTip1.SetToolTip(Me.optXform_1, "Output program using units in file")
        Me.optXform_1.UseVisualStyleBackColor = False
        '
        'optXform_0
        '
        Me.optXform_0.AutoSize = True
        Me.optXform_0.BackColor = System.Drawing.SystemColors.Control
        Me.optXform_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXform_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXform_0.Location = New System.Drawing.Point(3, 3)
        Me.optXform_0.Name = "optXform_0"
        Me.optXform_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXform_0.Size = New System.Drawing.Size(191, 17)
        Me.optXform_0.TabIndex = 18
        Me.optXform_0.TabStop = True
        Me.optXform_0.Text = "No change, output original program"
        Me.ToolTip1.SetToolTip(Me.optXform_0, "Output program using units in file")
        Me.optXform_0.UseVisualStyleBackColor = False
        '
        'pickOffset
        '
        Me.pickOffset.BackColor = System.Drawing.SystemColors.Window
        Me.pickOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.pickOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pickOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pickOffset.Location = New System.Drawing.Point(272, 20)
        Me.pickOffset.Name = "pickOffset"
        Me.pickOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pickOffset.Size = New System.Drawing.Size(137, 21)
        Me.pickOffset.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.pickOffset, "Selects the work offset frame requested by the program")
        '
        'optUnit_2
        '
        Me.optUnit_2.AutoSize = True
        Me.optUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me.optUnit_2.Checked = True
        Me.optUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUnit_2.Location = New System.Drawing.Point(3, 49)
        Me.optUnit_2.Name = "optUnit_2"
        Me.optUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUnit_2.Size = New System.Drawing.Size(81, 17)
        Me.optUnit_2.TabIndex = 8
        Me.optUnit_2.TabStop = True
        Me.optUnit_2.Text = "Always inch"
        Me.ToolTip1.SetToolTip(Me.optUnit_2, "Output program as millimeters, converting as needed")
        Me.optUnit_2.UseVisualStyleBackColor = False
        '
        'optUnit_1
        '
        Me.optUnit_1.AutoSize = True
        Me.optUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me.optUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUnit_1.Location = New System.Drawing.Point(3, 26)
        Me.optUnit_1.Name = "optUnit_1"
        Me.optUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUnit_1.Size = New System.Drawing.Size(103, 17)
        Me.optUnit_1.TabIndex = 7
        Me.optUnit_1.TabStop = True
        Me.optUnit_1.Text = "Always millimeter"
        Me.ToolTip1.SetToolTip(Me.optUnit_1, "Output program as inches, converting as needed")
        Me.optUnit_1.UseVisualStyleBackColor = False
        '
        'optUnit_0
        '
        Me.optUnit_0.AutoSize = True
        Me.optUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me.optUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUnit_0.Location = New System.Drawing.Point(3, 3)
        Me.optUnit_0.Name = "optUnit_0"
        Me.optUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUnit_0.Size = New System.Drawing.Size(78, 17)
        Me.optUnit_0.TabIndex = 6
        Me.optUnit_0.TabStop = True
        Me.optUnit_0.Text = "No change"
        Me.ToolTip1.SetToolTip(Me.optUnit_0, "Output program using units in file")
        Me.optUnit_0.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Program Units:"
        Me.ToolTip1.SetToolTip(Me.Label2, "Output program in given unit, converting as needed")
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(236, 405)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 23)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Export To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Export Style:"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(140, 405)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelect.Location = New System.Drawing.Point(400, 15)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(49, 23)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'chkBlknums
        '
        Me.chkBlknums.AutoSize = True
        Me.chkBlknums.BackColor = System.Drawing.SystemColors.Control
        Me.chkBlknums.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBlknums.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlknums.Location = New System.Drawing.Point(168, 111)
        Me.chkBlknums.Name = "chkBlknums"
        Me.chkBlknums.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBlknums.Size = New System.Drawing.Size(152, 17)
        Me.chkBlknums.TabIndex = 15
        Me.chkBlknums.Text = "Output with block numbers"
        Me.chkBlknums.UseVisualStyleBackColor = False
        '
        'chkDigits
        '
        Me.chkDigits.AutoSize = True
        Me.chkDigits.BackColor = System.Drawing.SystemColors.Control
        Me.chkDigits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDigits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDigits.Location = New System.Drawing.Point(168, 45)
        Me.chkDigits.Name = "chkDigits"
        Me.chkDigits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDigits.Size = New System.Drawing.Size(140, 17)
        Me.chkDigits.TabIndex = 11
        Me.chkDigits.Text = "Force digits of precision:"
        Me.chkDigits.UseVisualStyleBackColor = False
        '
        'chkOffset
        '
        Me.chkOffset.AutoSize = True
        Me.chkOffset.BackColor = System.Drawing.SystemColors.Control
        Me.chkOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOffset.Location = New System.Drawing.Point(168, 22)
        Me.chkOffset.Name = "chkOffset"
        Me.chkOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOffset.Size = New System.Drawing.Size(103, 17)
        Me.chkOffset.TabIndex = 9
        Me.chkOffset.Text = "Use work offset:"
        Me.chkOffset.UseVisualStyleBackColor = False
        '
        'chkStop
        '
        Me.chkStop.AutoSize = True
        Me.chkStop.BackColor = System.Drawing.SystemColors.Control
        Me.chkStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStop.Location = New System.Drawing.Point(168, 67)
        Me.chkStop.Name = "chkStop"
        Me.chkStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStop.Size = New System.Drawing.Size(201, 17)
        Me.chkStop.TabIndex = 13
        Me.chkStop.Text = "Optional stop after every workingstep"
        Me.chkStop.UseVisualStyleBackColor = False
        '
        'chkTCP
        '
        Me.chkTCP.AutoSize = True
        Me.chkTCP.BackColor = System.Drawing.SystemColors.Control
        Me.chkTCP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTCP.Location = New System.Drawing.Point(168, 89)
        Me.chkTCP.Name = "chkTCP"
        Me.chkTCP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTCP.Size = New System.Drawing.Size(117, 17)
        Me.chkTCP.TabIndex = 14
        Me.chkTCP.Text = "Disable TCP usage"
        Me.chkTCP.UseVisualStyleBackColor = False
        '
        'cmdProbeFile
        '
        Me.cmdProbeFile.AutoSize = True
        Me.cmdProbeFile.Location = New System.Drawing.Point(399, 85)
        Me.cmdProbeFile.Name = "cmdProbeFile"
        Me.cmdProbeFile.Size = New System.Drawing.Size(28, 23)
        Me.cmdProbeFile.TabIndex = 23
        Me.cmdProbeFile.Text = "..."
        Me.cmdProbeFile.UseVisualStyleBackColor = True
        '
        'cmdShowOpts
        '
        Me.cmdShowOpts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowOpts.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowOpts.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowOpts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowOpts.Location = New System.Drawing.Point(384, 405)
        Me.cmdShowOpts.Name = "cmdShowOpts"
        Me.cmdShowOpts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowOpts.Size = New System.Drawing.Size(65, 23)
        Me.cmdShowOpts.TabIndex = 2
        Me.cmdShowOpts.Text = "<< Less  "
        Me.cmdShowOpts.UseVisualStyleBackColor = False
        Me.cmdShowOpts.Visible = False
        '
        'ctnUnit
        '
        Me.ctnUnit.ColumnCount = 1
        Me.ctnUnit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ctnUnit.Controls.Add(Me.optUnit_2, 0, 2)
        Me.ctnUnit.Controls.Add(Me.optUnit_1, 0, 1)
        Me.ctnUnit.Controls.Add(Me.optUnit_0, 0, 0)
        Me.ctnUnit.Location = New System.Drawing.Point(24, 43)
        Me.ctnUnit.Name = "ctnUnit"
        Me.ctnUnit.RowCount = 3
        Me.ctnUnit.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnUnit.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnUnit.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnUnit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.ctnUnit.Size = New System.Drawing.Size(123, 70)
        Me.ctnUnit.TabIndex = 27
        '
        'ctnXform
        '
        Me.ctnXform.AutoSize = True
        Me.ctnXform.ColumnCount = 1
        Me.ctnXform.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ctnXform.Controls.Add(Me.optXform_3, 0, 2)
        Me.ctnXform.Controls.Add(Me.optXform_0, 0, 0)
        Me.ctnXform.Controls.Add(Me.optXform_1, 0, 1)
        Me.ctnXform.Controls.Add(Me.optXform_2, 0, 3)
        Me.ctnXform.Location = New System.Drawing.Point(14, 17)
        Me.ctnXform.Name = "ctnXform"
        Me.ctnXform.RowCount = 4
        Me.ctnXform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnXform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnXform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnXform.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ctnXform.Size = New System.Drawing.Size(411, 92)
        Me.ctnXform.TabIndex = 28
        '
        'frmSettings
        '
        Me.frmSettings.BackColor = System.Drawing.SystemColors.Control
        Me.frmSettings.Controls.Add(Me.pickComments)
        Me.frmSettings.Controls.Add(Me.Label3)
        Me.frmSettings.Controls.Add(Me.cmdToolSettings)
        Me.frmSettings.Controls.Add(Me.chkToolFeeds)
        Me.frmSettings.Controls.Add(Me.chkForceBase)
        Me.frmSettings.Controls.Add(Me.chkTrace)
        Me.frmSettings.Controls.Add(Me.ctnUnit)
        Me.frmSettings.Controls.Add(Me.Label2)
        Me.frmSettings.Controls.Add(Me.chkBlknums)
        Me.frmSettings.Controls.Add(Me.chkTCP)
        Me.frmSettings.Controls.Add(Me.pickOffset)
        Me.frmSettings.Controls.Add(Me.pickDigits)
        Me.frmSettings.Controls.Add(Me.chkStop)
        Me.frmSettings.Controls.Add(Me.chkOffset)
        Me.frmSettings.Controls.Add(Me.chkDigits)
        Me.frmSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmSettings.Location = New System.Drawing.Point(8, 67)
        Me.frmSettings.Name = "frmSettings"
        Me.frmSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmSettings.Size = New System.Drawing.Size(441, 214)
        Me.frmSettings.TabIndex = 2
        Me.frmSettings.TabStop = False
        Me.frmSettings.Text = "Output Settings"
        '
        'cmdToolSettings
        '
        Me.cmdToolSettings.AutoSize = True
        Me.cmdToolSettings.Location = New System.Drawing.Point(351, 174)
        Me.cmdToolSettings.Name = "cmdToolSettings"
        Me.cmdToolSettings.Size = New System.Drawing.Size(79, 23)
        Me.cmdToolSettings.TabIndex = 29
        Me.cmdToolSettings.Text = "Tool Settings"
        Me.cmdToolSettings.UseVisualStyleBackColor = True
        '
        'chkToolFeeds
        '
        Me.chkToolFeeds.AutoSize = True
        Me.chkToolFeeds.BackColor = System.Drawing.SystemColors.Control
        Me.chkToolFeeds.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkToolFeeds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkToolFeeds.Location = New System.Drawing.Point(168, 178)
        Me.chkToolFeeds.Name = "chkToolFeeds"
        Me.chkToolFeeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkToolFeeds.Size = New System.Drawing.Size(183, 17)
        Me.chkToolFeeds.TabIndex = 28
        Me.chkToolFeeds.Text = "Adjust feed based on actual tools"
        Me.chkToolFeeds.UseVisualStyleBackColor = False
        '
        'chkForceBase
        '
        Me.chkForceBase.AutoSize = True
        Me.chkForceBase.BackColor = System.Drawing.SystemColors.Control
        Me.chkForceBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkForceBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkForceBase.Location = New System.Drawing.Point(168, 157)
        Me.chkForceBase.Name = "chkForceBase"
        Me.chkForceBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkForceBase.Size = New System.Drawing.Size(259, 17)
        Me.chkForceBase.TabIndex = 17
        Me.chkForceBase.Text = "Disable feedrate optimization (use only base feed)"
        Me.chkForceBase.UseVisualStyleBackColor = False
        '
        'chkTrace
        '
        Me.chkTrace.AutoSize = True
        Me.chkTrace.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrace.Location = New System.Drawing.Point(168, 134)
        Me.chkTrace.Name = "chkTrace"
        Me.chkTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrace.Size = New System.Drawing.Size(169, 17)
        Me.chkTrace.TabIndex = 16
        Me.chkTrace.Text = "Output Traceability Extensions"
        Me.chkTrace.UseVisualStyleBackColor = False
        '
        'pickDigits
        '
        Me.pickDigits.BackColor = System.Drawing.SystemColors.Window
        Me.pickDigits.Cursor = System.Windows.Forms.Cursors.Default
        Me.pickDigits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pickDigits.Location = New System.Drawing.Point(312, 43)
        Me.pickDigits.Name = "pickDigits"
        Me.pickDigits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pickDigits.Size = New System.Drawing.Size(65, 21)
        Me.pickDigits.TabIndex = 12
        Me.pickDigits.Text = "Combo1"
        '
        'frmXform
        '
        Me.frmXform.BackColor = System.Drawing.SystemColors.Control
        Me.frmXform.Controls.Add(Me.cmdProbeFile)
        Me.frmXform.Controls.Add(Me.txtProbeFile)
        Me.frmXform.Controls.Add(Me.ctnXform)
        Me.frmXform.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmXform.Location = New System.Drawing.Point(8, 287)
        Me.frmXform.Name = "frmXform"
        Me.frmXform.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmXform.Size = New System.Drawing.Size(441, 112)
        Me.frmXform.TabIndex = 16
        Me.frmXform.TabStop = False
        Me.frmXform.Text = "Transform Output Based on Workpiece Probing Results"
        '
        'txtProbeFile
        '
        Me.txtProbeFile.AcceptsReturn = True
        Me.txtProbeFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtProbeFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProbeFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProbeFile.Location = New System.Drawing.Point(170, 87)
        Me.txtProbeFile.MaxLength = 0
        Me.txtProbeFile.Name = "txtProbeFile"
        Me.txtProbeFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProbeFile.Size = New System.Drawing.Size(225, 20)
        Me.txtProbeFile.TabIndex = 22
        Me.txtProbeFile.Text = "Text1"
        '
        'txtPath
        '
        Me.txtPath.AcceptsReturn = True
        Me.txtPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPath.Location = New System.Drawing.Point(64, 17)
        Me.txtPath.MaxLength = 0
        Me.txtPath.Name = "txtPath"
        Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPath.Size = New System.Drawing.Size(329, 20)
        Me.txtPath.TabIndex = 3
        Me.txtPath.Text = "Text1"
        '
        'lblStyle
        '
        Me.lblStyle.Location = New System.Drawing.Point(76, 42)
        Me.lblStyle.Name = "lblStyle"
        Me.lblStyle.Size = New System.Drawing.Size(317, 20)
        Me.lblStyle.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(124, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Program Comments:"
        Me.ToolTip1.SetToolTip(Me.Label3, "Output program in given unit, converting as needed")
        '
        'pickComments
        '
        Me.pickComments.BackColor = System.Drawing.SystemColors.Window
        Me.pickComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.pickComments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pickComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pickComments.Location = New System.Drawing.Point(9, 144)
        Me.pickComments.Name = "pickComments"
        Me.pickComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pickComments.Size = New System.Drawing.Size(137, 21)
        Me.pickComments.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.pickComments, "Selects the work offset frame requested by the program")
        '
        'DlgExportCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(457, 436)
        Me.Controls.Add(Me.lblStyle)
        Me.Controls.Add(Me.cmdShowOpts)
        Me.Controls.Add(Me.frmXform)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.frmSettings)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgExportCode"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Machine Code"
        Me.ctnUnit.ResumeLayout(False)
        Me.ctnUnit.PerformLayout()
        Me.ctnXform.ResumeLayout(False)
        Me.ctnXform.PerformLayout()
        Me.frmSettings.ResumeLayout(False)
        Me.frmSettings.PerformLayout()
        Me.frmXform.ResumeLayout(False)
        Me.frmXform.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Protected WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents Label2 As System.Windows.Forms.Label
    Protected WithEvents Label4 As System.Windows.Forms.Label
    Protected WithEvents OKButton As System.Windows.Forms.Button
    Protected WithEvents btnSelect As System.Windows.Forms.Button
    Protected WithEvents chkBlknums As System.Windows.Forms.CheckBox
    Protected WithEvents chkDigits As System.Windows.Forms.CheckBox
    Protected WithEvents chkOffset As System.Windows.Forms.CheckBox
    Protected WithEvents chkStop As System.Windows.Forms.CheckBox
    Protected WithEvents chkTCP As System.Windows.Forms.CheckBox
    Protected WithEvents cmdProbeFile As System.Windows.Forms.Button
    Protected WithEvents cmdShowOpts As System.Windows.Forms.Button
    Protected WithEvents ctnUnit As System.Windows.Forms.TableLayoutPanel
    Protected WithEvents ctnXform As System.Windows.Forms.TableLayoutPanel
    Protected WithEvents frmSettings As System.Windows.Forms.GroupBox
    Protected WithEvents frmXform As System.Windows.Forms.GroupBox
    Protected WithEvents optUnit_0 As System.Windows.Forms.RadioButton
    Protected WithEvents optUnit_1 As System.Windows.Forms.RadioButton
    Protected WithEvents optUnit_2 As System.Windows.Forms.RadioButton
    Protected WithEvents optXform_0 As System.Windows.Forms.RadioButton
    Protected WithEvents optXform_1 As System.Windows.Forms.RadioButton
    Protected WithEvents optXform_2 As System.Windows.Forms.RadioButton
    Protected WithEvents optXform_3 As System.Windows.Forms.RadioButton
    Protected WithEvents pickDigits As System.Windows.Forms.ComboBox
    Protected WithEvents pickOffset As System.Windows.Forms.ComboBox
    Protected WithEvents txtPath As System.Windows.Forms.TextBox
    Protected WithEvents txtProbeFile As System.Windows.Forms.TextBox
    Protected dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Protected dlgFileSave As System.Windows.Forms.SaveFileDialog
    Protected WithEvents chkTrace As System.Windows.Forms.CheckBox
    Protected WithEvents chkForceBase As System.Windows.Forms.CheckBox
    Protected WithEvents lblStyle As System.Windows.Forms.TextBox
    Protected WithEvents cmdToolSettings As System.Windows.Forms.Button
    Protected WithEvents chkToolFeeds As System.Windows.Forms.CheckBox
    Protected WithEvents pickComments As System.Windows.Forms.ComboBox
    Protected WithEvents Label3 As System.Windows.Forms.Label
#End Region 
End Class
