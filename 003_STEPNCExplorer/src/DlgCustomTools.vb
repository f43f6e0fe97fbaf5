' A dialog that lets the user edit the actual flute count of every tool that oStp.oFind reports.
' Initialize must be called before the dialog is shown, because it stores the StpData and fills an
' in-memory table bound to the grid. On OK, the grid values are written back through oStp.oApt,
' but only after a cell has changed.
Option Strict Off
Option Explicit On

Friend Class DlgCustomTools
	Inherits System.Windows.Forms.Form

    Dim oStp As StpData
    Dim bDirtyTool As Boolean, bDirtyMach As Boolean

    ''' <summary>
    ''' Builds one table row per tool: the hidden id, a display name, the planned flute count and
    ''' the editable actual count.
    ''' </summary>
    Public Sub Initialize(ByVal data As StpData)
        Dim i As Integer, j As Integer, k As Integer, m As Integer, n As Integer
        Dim s As String
        oStp = data
        Dim dTable As DataTable = New DataTable("toolparams")

        dTable.Columns.Add("id", System.Type.GetType("System.Int32"))
        dTable.Columns.Add("name", System.Type.GetType("System.String"))
        dTable.Columns.Add("nom_flutes", System.Type.GetType("System.Int32"))
        dTable.Columns.Add("act_flutes", System.Type.GetType("System.Int32"))

        toolprops.DataSource = dTable

        toolprops.Columns(0).HeaderText = "ID"
        toolprops.Columns(0).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        toolprops.Columns(0).ReadOnly = True

        toolprops.Columns(1).HeaderText = "Tool"
        toolprops.Columns(1).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        toolprops.Columns(1).ReadOnly = True

        toolprops.Columns(2).HeaderText = "Planned Flutes"
        toolprops.Columns(2).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        toolprops.Columns(2).ReadOnly = True

        toolprops.Columns(3).HeaderText = "Actual Flutes"
        toolprops.Columns(3).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        toolprops.Columns(3).ReadOnly = False

        With oStp
            For i = 0 To .oFind.GetToolAllCount - 1
                m = .oFind.GetToolAllNext(i)
                ' The second argument k is checked after the call. When it is zero, the planned
                ' count is shown as 0 rather than the returned value.
                n = CInt(.oFind.GetToolFluteNumber(m, k))
                If k = 0 Then n = 0
                j = .oApt.GetCNCexportActualFlutes(m)
                ' A stored actual count of zero falls back to the planned count. For example, with
                ' 4 planned flutes and nothing stored, the row shows 4.
                If j = 0 Then j = n
                s = .oFind.GetToolIdentifier(m)
                ' When a tool has an empty identifier, its tool number is used as the name.
                If s = "" Then s = .oFind.GetToolNumber(m)

                dTable.Rows.Add(New Object() {m, s, n, j})
            Next i
        End With

        ' The id column stays in the table so that OK_Click can read each row's tool id, but it is
        ' hidden from the user.
        toolprops.Columns(0).Visible = False
        bDirtyTool = False
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim dgRow As System.Windows.Forms.DataGridViewRow
        ' One edit is enough to write every row back, not just the rows that changed.
        If bDirtyTool Then
            For Each dgRow In toolprops.Rows
                ' Rows whose actual count is DBNull, such as a cleared cell, are skipped, so their
                ' stored value stays unchanged.
                If Not IsDBNull(dgRow.Cells("act_flutes").Value) Then
                    oStp.oApt.SetCNCexportActualFlutes(CInt(dgRow.Cells("id").Value), CInt(dgRow.Cells("act_flutes").Value))
                End If
            Next
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ToolValChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles toolprops.CellValueChanged
        bDirtyTool = True
    End Sub

    ''' <summary>
    ''' Handling DataError with ThrowException off stops invalid input, such as letters in the
    ''' integer column, from raising an exception out of the grid.
    ''' </summary>
    Private Sub BadData(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles toolprops.DataError
        e.ThrowException = False
        e.Cancel = False
    End Sub
End Class
