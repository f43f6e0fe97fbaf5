<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlToolList
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _lstTools_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTools As System.Windows.Forms.ListView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.lstTools = New System.Windows.Forms.ListView
        Me._lstTools_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lstTools
        '
        Me.lstTools.BackColor = System.Drawing.SystemColors.Window
        Me.lstTools.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lstTools_ColumnHeader_1, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTools.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTools.FullRowSelect = True
        Me.lstTools.Location = New System.Drawing.Point(0, 0)
        Me.lstTools.Name = "lstTools"
        Me.lstTools.Size = New System.Drawing.Size(277, 234)
        Me.lstTools.TabIndex = 0
        Me.lstTools.UseCompatibleStateImageBehavior = False
        Me.lstTools.View = System.Windows.Forms.View.Details
        '
        '_lstTools_ColumnHeader_1
        '
        Me._lstTools_ColumnHeader_1.Text = ""
        Me._lstTools_ColumnHeader_1.Width = 37
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Num"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Identifier"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Part Name"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Description"
        '
        'CtlToolList
        '
        Me.Controls.Add(Me.lstTools)
        Me.Name = "CtlToolList"
        Me.Size = New System.Drawing.Size(277, 234)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
#End Region 
End Class
