<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PalCrossSect
    Inherits STEPNCExplorer.Palette

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpToolpath = New System.Windows.Forms.ListViewGroup("Toolpath", System.Windows.Forms.HorizontalAlignment.Left)
        Me.grpCalc = New System.Windows.Forms.ListViewGroup("Calculated", System.Windows.Forms.HorizontalAlignment.Left)
        Me.picSection = New System.Windows.Forms.PictureBox()
        Me.lstParams = New System.Windows.Forms.ListView()
        Me.colParam = New System.Windows.Forms.ColumnHeader()
        Me.colValue = New System.Windows.Forms.ColumnHeader()
        CType(Me.picSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picSection
        '
        Me.picSection.BackColor = System.Drawing.SystemColors.Window
        Me.picSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSection.Location = New System.Drawing.Point(0, 0)
        Me.picSection.Name = "picSection"
        Me.picSection.Size = New System.Drawing.Size(240, 180)
        Me.picSection.TabIndex = 0
        Me.picSection.TabStop = False
        '
        'lstParams
        '
        Me.lstParams.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colParam, Me.colValue})
        Me.lstParams.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstParams.FullRowSelect = True
        Me.lstParams.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {Me.grpToolpath, Me.grpCalc})
        Me.lstParams.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstParams.Location = New System.Drawing.Point(0, 180)
        Me.lstParams.Name = "lstParams"
        Me.lstParams.Size = New System.Drawing.Size(240, 220)
        Me.lstParams.TabIndex = 1
        Me.lstParams.UseCompatibleStateImageBehavior = False
        Me.lstParams.View = System.Windows.Forms.View.Details
        '
        'colParam
        '
        Me.colParam.Text = "Parameter"
        Me.colParam.Width = 100
        '
        'colValue
        '
        Me.colValue.Text = "Value"
        Me.colValue.Width = 115
        '
        'PalCrossSect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.Controls.Add(Me.picSection)
        Me.Controls.Add(Me.lstParams)
        Me.Name = "PalCrossSect"
        Me.Text = "Toolpath Cross Section"
        CType(Me.picSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents picSection As System.Windows.Forms.PictureBox
    Protected WithEvents lstParams As System.Windows.Forms.ListView
    Protected WithEvents colParam As System.Windows.Forms.ColumnHeader
    Protected WithEvents colValue As System.Windows.Forms.ColumnHeader
    Protected grpToolpath As System.Windows.Forms.ListViewGroup
    Protected grpCalc As System.Windows.Forms.ListViewGroup
End Class
