' Lists the program's machining technologies (feed, spindle speed, spindle direction and feed per
' tooth) in the grid dv and sends the user's edits of those values to oStp.oProcess. The style in
' eStyle picks which technologies are listed. Reload rebuilds the grid for the current style.
' ShowExec and ShowTool respond to tree selections raised by oCtl and rebuild only when the
' selection differs from the remembered nCurrentExec or nCurrentTool, which the Insert methods
' update as they fill rows. While a rebuild runs, bUpdating keeps the grid's selection and value
' events from highlighting or writing anything. Edited cells go through ChangeFeed or
' ChangeSpindle, which call the server and then rebuild the grid.
Imports STEPNCLib
Imports System.Math

Public Class PalFeeds
    Inherits Palette

    ''' <summary>
    ''' Raises the tree selection events and highlights technologies in the view. It is Nothing
    ''' until Initialize runs, and Reload, ShowExec and ShowTool exit while it is Nothing.
    ''' </summary>
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    ''' <summary>
    ''' True while code fills or rewrites grid cells. The SelectionChanged and CellValueChanged
    ''' handlers exit while it is set, so filling the grid is never taken for a user action.
    ''' </summary>
    Private bUpdating As Boolean
    ''' <summary>
    ''' The listing style. It decides what Reload builds and how ChangeFeed and ChangeSpindle scope
    ''' a change.
    ''' </summary>
    Private eStyle As ChangeStyleType

    ''' <summary>
    ''' The ids of the workingstep, tool and toolpath the grid was last built for, with 0 meaning
    ''' none. A repeated selection of the same id skips the rebuild.
    ''' </summary>
    Private nCurrentExec As Integer
    Private nCurrentTool As Integer
    Private nCurrentTpath As Integer

    ''' <summary>
    ''' These values are stored in the style menus' Tag properties and read back with CInt in
    ''' StyleClick.
    ''' </summary>
    Public Enum ChangeStyleType
        All = 0
        AllTool = 1
        Workingstep = 2
        Toolpath = 3
    End Enum

    ''' <summary>
    ''' Columns must be added before ChangeStyle and ShowExec fill rows, because InsertTech passes
    ''' cell values by position in the order the columns are added here.
    ''' </summary>
    Public Overrides Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        bUpdating = False

        nCurrentExec = 0
        nCurrentTool = 0
        nCurrentTpath = 0

        eStyle = ChangeStyleType.AllTool

        tb_show.Checked = True
        ' Setting Checked raises CheckedChanged when the value differs, and
        ' ConstChip_CheckedChanged then writes the same mode back and sets the button text.
        tb_constchip.Checked = oStp.oProcess.SetTechnolgyConstChipModeIsOn()
        dv.CellBorderStyle = DataGridViewCellBorderStyle.None
        dv.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        dv.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        dv.RowHeadersDefaultCellStyle.BackColor = dv.RowsDefaultCellStyle.BackColor
        dv.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        dv.AllowUserToResizeRows = False
        dv.AllowUserToResizeColumns = False
        ' With full-row selection, SelectedTech can read the technology id from the row of the
        ' first selected cell.
        dv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dv.ShowEditingIcon = False

        Dim idx As Integer

        'Add columns:
        idx = dv.Columns.Add("ID", "ID")
        dv.Columns(idx).ValueType = System.Type.GetType("System.Int32")
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dv.Columns(idx).ReadOnly = True

        idx = dv.Columns.Add("Feed", "Feed")
        ' A Double type makes typed text convert to a number. Text that fails to convert is
        ' reported through BadData.
        dv.Columns(idx).ValueType = System.Type.GetType("System.Double")
        dv.Columns(idx).DefaultCellStyle.Format = "0.###"
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dv.Columns(idx).ReadOnly = False
        dv.Columns(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        idx = dv.Columns.Add("Feed Unit", "")
        dv.Columns(idx).ValueType = System.Type.GetType("System.String")
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        dv.Columns(idx).ReadOnly = True
        dv.Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Holds the spindle magnitude only. The sign is carried by the Dir column, with negative
        ' meaning CW.
        idx = dv.Columns.Add("Spindle", "Spindle")
        dv.Columns(idx).ValueType = System.Type.GetType("System.Double")
        dv.Columns(idx).DefaultCellStyle.Format = "0.###"
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dv.Columns(idx).ReadOnly = False
        dv.Columns(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        idx = dv.Columns.Add("Spindle Unit", "")
        dv.Columns(idx).ValueType = System.Type.GetType("System.String")
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        dv.Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable
        dv.Columns(idx).ReadOnly = True

        ' The three item strings must match the strings that InsertTech writes and that
        ' ToolValChanged compares against. Any other value would fail in the combo cell.
        Dim dvc As DataGridViewComboBoxColumn
        dvc = New DataGridViewComboBoxColumn
        dvc.Name = "Dir"
        dvc.HeaderText = "Dir"
        dvc.Items.Add("CW")
        dvc.Items.Add("CCW")
        dvc.Items.Add("off")
        dvc.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        dvc.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        dvc.SortMode = DataGridViewColumnSortMode.Automatic
        dvc.ReadOnly = False
        dv.Columns.Add(dvc)

        'Add columns:
        Dim dvi As DataGridViewImageColumn
        dvi = New DataGridViewImageColumn
        dvi.Name = "Used"
        dvi.HeaderText = "WS" 'We use the same icon in two places
        dvi.ToolTipText = "Feed/Speed used by current executable"
        dvi.ValuesAreIcons = False
        ' Gives cells whose value is Nothing a blank 16x16 image to draw.
        dvi.Image = New Bitmap(16, 16)
        dvi.ImageLayout = DataGridViewImageCellLayout.Normal
        dvi.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dvi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dvi.ReadOnly = True
        dvi.SortMode = DataGridViewColumnSortMode.Automatic
        dv.Columns.Add(dvi)

        ' Stored as text so the column can show "n/a" when no tooth count or spindle speed is
        ' available.
        idx = dv.Columns.Add("Per Tooth", "Per Tooth")
        dv.Columns(idx).ValueType = System.Type.GetType("System.String")
        dv.Columns(idx).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dv.Columns(idx).ReadOnly = True
        dv.Columns(idx).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'hook:
        AddHandler oStp.FileLoaded, AddressOf Me.FileReloadEvent
        AddHandler oCtl.SelectedExec, AddressOf Me.TreeSelectExec
        AddHandler oCtl.SelectedTool, AddressOf Me.TreeSelectTool

        'Store the list type in the menus that are used to change it:
        do_all.Tag = ChangeStyleType.All
        do_alltool.Tag = ChangeStyleType.AllTool
        do_wstep.Tag = ChangeStyleType.Workingstep
        do_tpath.Tag = ChangeStyleType.Toolpath

        tb_edit.ToolTipText = "Select how to view and edit the speeds and feeds in the program"

        tb_status.Text = ""

        'Set the default style
        ChangeStyle(ChangeStyleType.AllTool)

        'Import the current Exec if possible:
        ShowExec(oCtl.CurrentlyViewingExec)

        'Hide the ID column by default
        dv.Columns(0).Visible = False

    End Sub

    ''' <summary>
    ''' Removes the highlight from the view and detaches from the data and control events, so a
    ''' closed palette no longer receives them. Any exception is ignored so that closing goes on.
    ''' </summary>
    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ClearSelectedTech()

            'unhook:
            RemoveHandler oStp.FileLoaded, AddressOf Me.FileReloadEvent
            RemoveHandler oCtl.SelectedExec, AddressOf Me.TreeSelectExec
            RemoveHandler oCtl.SelectedTool, AddressOf Me.TreeSelectTool

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reload passes force True, so the grid is rebuilt even though the remembered ids have not
    ''' changed. The selected technology is restored by id afterwards. If that id is not in the new
    ''' list, no row stays selected.
    ''' </summary>
    Public Sub ChangeStyle(ByVal sty As ChangeStyleType)
        'Called at start, and by the dropdown-list for styles.
        Dim selectedMenu As ToolStripMenuItem

        'Find the menu of the selected style
        Select Case sty
            Case ChangeStyleType.All
                selectedMenu = do_all
            Case ChangeStyleType.AllTool
                selectedMenu = do_alltool
            Case ChangeStyleType.Toolpath
                selectedMenu = do_tpath
            Case ChangeStyleType.Workingstep
                selectedMenu = do_wstep
            ' An unknown style still gets a menu image. eStyle keeps the unknown value, and Reload
            ' then just clears the rows.
            Case Else
                selectedMenu = do_all
        End Select

        'Set the style:
        eStyle = sty

        'Adjust the dropdown
        tb_edit.Image = selectedMenu.Image
        RefreshToolbarText()

        'Reload the table
        Dim nOldTech As Integer
        nOldTech = SelectedTech()
        Reload()
        FocusOnTech(nOldTech)
    End Sub

    ''' <summary>
    ''' Builds the toolbar label from eStyle plus the name of the current tool or executable. Each
    ''' rebuild calls it after updating those ids, so the label follows the grid.
    ''' </summary>
    Private Sub RefreshToolbarText()
        Dim s As String
        Select Case eStyle
            Case ChangeStyleType.All
                s = "Edit Entire Program"
            Case ChangeStyleType.AllTool
                s = "Edit In Tool: "
                If (nCurrentTool <> 0) Then
                    s &= oStp.oFind.GetToolIdentifier(nCurrentTool)
                Else
                    s &= "(none)"
                End If
            Case ChangeStyleType.Toolpath
                s = "Edit in Toolpath: "
            Case ChangeStyleType.Workingstep
                s = "Edit in Workingstep: "
                If (nCurrentExec <> 0) Then
                    s &= oStp.oFind.GetExecutableName(nCurrentExec)
                Else
                    s &= "(none)"
                End If
            Case Else
                s = "Unknown"
        End Select

        tb_edit.Text = s
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the current style with force True. It is used after a style change, a
    ''' file load and every value written to the server.
    ''' </summary>
    Private Sub Reload()
        'Do the redraw
        If oCtl Is Nothing Then Exit Sub
        If oStp.HasData = False Then Exit Sub
        bUpdating = True

        'Update the tech icons:
        Select Case (eStyle)
            Case ChangeStyleType.All
                InsertTechsForAll()
            Case ChangeStyleType.AllTool
                ' In AllTool style a remembered workingstep takes precedence over the tool, so the
                ' tool's list is rebuilt and that step's technologies stay flagged.
                If (nCurrentExec <> 0) Then
                    InsertTechsForToolByWS(nCurrentExec, True)
                Else
                    InsertTechsForTool(nCurrentTool, True)
                End If
            Case ChangeStyleType.Toolpath
                InsertTechsForToolpath(0, False)
            Case ChangeStyleType.Workingstep
                InsertTechsForExec(nCurrentExec, True)
            Case Else
                dv.Rows.Clear()
        End Select

        bUpdating = False
    End Sub


    ''' <summary>
    ''' Reacts to a tree selection of an executable. Selecting the same id again does nothing.
    ''' </summary>
    Private Sub ShowExec(ByVal nWS As Integer)
        If oCtl Is Nothing Then Exit Sub
        If nWS = nCurrentExec Then Exit Sub

        bUpdating = True

        'Update the tech icons:
        Select Case (eStyle)
            ' In All style every technology is already listed, so only the "Used" icons move to
            ' the new executable's technologies.
            Case ChangeStyleType.All
                FlagTechsForExec(nWS)
                nCurrentExec = nWS
                nCurrentTool = 0

            ' Lists the technologies of the workingstep's tool and keeps the previous selection if
            ' that technology is still present.
            Case ChangeStyleType.AllTool
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                InsertTechsForToolByWS(nWS)
                FocusOnTech(nOldTech)

            Case ChangeStyleType.Toolpath
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                InsertTechsForToolpath(0, False)
                FocusOnTech(nOldTech)

            Case ChangeStyleType.Workingstep
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                InsertTechsForExec(nWS)
                FocusOnTech(nOldTech)
        End Select

        bUpdating = False

        ' Selection events were ignored during the rebuild, so the view is updated once here,
        ' after bUpdating is cleared.
        ShowSelectedTech()
    End Sub


    ''' <summary>
    ''' Reacts to a tree selection of a tool. In All style the list is left unchanged.
    ''' </summary>
    Private Sub ShowTool(ByVal nID As Integer)
        If oCtl Is Nothing Then Exit Sub
        If nID = nCurrentTool Then Exit Sub

        bUpdating = True

        'Update the tech icons:
        Select Case (eStyle)
            Case ChangeStyleType.All
            Case ChangeStyleType.AllTool
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                InsertTechsForTool(nID)
                FocusOnTech(nOldTech)

            Case ChangeStyleType.Toolpath
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                InsertTechsForToolpath(0, False)
                FocusOnTech(nOldTech)

            Case ChangeStyleType.Workingstep
                Dim nOldTech As Integer
                nOldTech = SelectedTech()
                ' Passing 0 clears the rows and the remembered executable unless nCurrentExec is
                ' already 0, in which case the call returns at once.
                InsertTechsForExec(0, False)
                FocusOnTech(nOldTech)
        End Select

        bUpdating = False

        ShowSelectedTech()
    End Sub

    ''' <summary>
    ''' GetTechnologyAllNext returns the id and fills Feed and Speed through its ByRef arguments. A
    ''' tooth count of 0 leaves "Per Tooth" as "n/a".
    ''' </summary>
    Private Sub InsertTechsForAll()
        Dim i As Integer
        Dim nCount As Integer
        Dim Feed As Double
        Dim Speed As Double
        Dim TechID As Integer

        dv.Rows.Clear()
        tb_status.Text = "Showing All"

        'Add all technologies:
        nCount = oStp.oFind.GetTechnologyAllCount()
        For i = 0 To (nCount - 1)
            TechID = oStp.oFind.GetTechnologyAllNext(i, Feed, Speed)
            InsertTech(TechID, Feed, Speed, 0)
        Next

        'Make the icons showing the currently executing workingstep:
        FlagTechsForExec(nCurrentExec)
    End Sub

    ''' <summary>
    ''' Lists the technologies of one executable. force makes it rebuild even when nWS equals
    ''' nCurrentExec.
    ''' </summary>
    Private Sub InsertTechsForExec(ByVal nWS As Integer, Optional ByVal force As Boolean = False)
        If (nWS = nCurrentExec And Not force) Then Exit Sub
        Dim i As Integer
        Dim nCount As Integer
        Dim nTechID As Integer

        Dim nTypeID As Integer
        Dim bNotBall As Boolean
        Dim nTeeth As Integer
        Dim nActualFlutes As Integer

        ' The ids are updated before the nWS = 0 exit so that the remembered state matches the
        ' emptied grid.
        nCurrentExec = nWS
        nCurrentTool = 0
        nCurrentTpath = 0

        tb_status.Text = ""

        dv.Rows.Clear()
        RefreshToolbarText()
        If (nWS = 0) Then Exit Sub

        tb_status.Text = "Showing Step: " & oStp.oFind.GetExecutableName(nWS) & " (#" & nWS & ")"

        'First, show the workingstep, then show its enclosing workplan, etc:
        If (oStp.oFind.IsWorkingstep(nWS)) Then

            nTypeID = oStp.oFind.GetWorkingstepTool(nWS)
            nTeeth = oStp.oFind.GetToolFluteNumber(nTypeID, bNotBall)
            ' When the flag returned by GetToolFluteNumber is 0, the tooth count is dropped, so
            ' every row shows "n/a".
            If (bNotBall = 0) Then
                nTeeth = 0
            End If
            nActualFlutes = oStp.oApt.GetCNCexportActualFlutes(nTypeID)

            'Add all technologies with teeth showing:
            nCount = oStp.oFind.GetWorkingstepTechnologyCount(nWS)
            For i = 0 To (nCount - 1)
                nTechID = oStp.oFind.GetWorkingstepTechnologyNext(nWS, i)
                InsertTechWithTeeth(nTechID, nTeeth)
            Next

        ElseIf (oStp.oFind.IsWorkplan(nWS) Or oStp.oFind.IsSelective(nWS)) Then

            'Add all technologies:
            nCount = oStp.oFind.GetWorkplanTechnologyCount(nWS)
            For i = 0 To (nCount - 1)
                nTechID = oStp.oFind.GetWorkplanTechnologyNext(nWS, i)
                InsertTech(nTechID)
            Next

        End If

        'Make the icons showing the currently executing workingstep:
        Dim c As Integer
        c = dv.Columns("Used").Index
        For Each dvr As DataGridViewRow In dv.Rows
            dvr.Cells(c).Value = My.Resources.icon_ws_mill
        Next


    End Sub

    ''' <summary>
    ''' nWS is 0 or names an executable. An executable that is not a workingstep gives tool 0 and so
    ''' an empty grid.
    ''' </summary>
    Private Sub InsertTechsForToolByWS(ByVal nWS As Integer, Optional ByVal force As Boolean = False)
        'For the case that we want to show technologies for a tool, using the current WS to eliminate some.
        If (nWS = nCurrentExec And Not force) Then Exit Sub  'already set

        Dim nWR As Integer

        nWR = 0
        If (nWS) Then
            If oStp.oFind.IsWorkingstep(nWS) Then
                nWR = oStp.oFind.GetWorkingstepTool(nWS)
            End If
        End If

        ' InsertTechsForTool resets nCurrentExec to 0, so nCurrentExec is assigned only after that
        ' call. When the tool is unchanged and force is False, the rows are kept and only the
        ' icons change.
        InsertTechsForTool(nWR, force)
        FlagTechsForExec(nWS)

        nCurrentExec = nWS
    End Sub


    ''' <summary>
    ''' Lists the technologies used with one tool and clears the remembered executable and toolpath.
    ''' </summary>
    Private Sub InsertTechsForTool(ByVal nTID As Integer, Optional ByVal force As Boolean = False)
        If (nTID = nCurrentTool And Not force) Then Exit Sub

        'Retrieve the number of flutes to show for each, if possible
        Dim nTeeth As Integer
        Dim nActualFlutes As Integer
        Dim Flutes As Integer
        Dim bNotBall As Boolean
        Dim i As Integer

        nCurrentExec = 0
        nCurrentTool = nTID
        nCurrentTpath = 0

        tb_status.Text = ""

        dv.Rows.Clear()
        RefreshToolbarText()

        If (nTID = 0) Then Exit Sub

        tb_status.Text = "Showing Tool: " & oStp.oFind.GetToolIdentifier(nTID) & " (#" & nTID & ")"


        nTeeth = oStp.oFind.GetToolFluteNumber(nTID, bNotBall)
        If (bNotBall = 0) Then
            nTeeth = 0
        End If
        nActualFlutes = oStp.oApt.GetCNCexportActualFlutes(nTID)

        'Add all technologies with teeth showing:
        Dim nCount As Integer
        nCount = oStp.oFind.GetToolTechnologyCount(nTID)
        For i = 0 To (nCount - 1)
            Dim nTechID As Integer
            nTechID = oStp.oFind.GetToolTechnologyNext(nTID, i)
            InsertTechWithTeeth(nTechID, nTeeth)
        Next

        'Flag icons for no WS:
        FlagTechsForExec(0)

    End Sub

    ''' <summary>
    ''' Only resets the remembered ids and empties the grid. nTP is 0 at every call shown.
    ''' </summary>
    Private Sub InsertTechsForToolpath(ByVal nTP As Integer, Optional ByVal force As Boolean = False)
        If (nTP = nCurrentTpath And Not force) Then Exit Sub

        nCurrentExec = 0
        nCurrentTool = 0
        nCurrentTpath = nTP

        dv.Rows.Clear()

    End Sub


    ''' <summary>
    ''' Fetches feed and speed from the server and leaves the tooth count at 0, so "Per Tooth" is
    ''' "n/a".
    ''' </summary>
    Private Sub InsertTech(ByVal nID As Integer)
        If (nID = 0) Then Exit Sub
        InsertTech(nID, oStp.oFind.GetProcessFeed(nID), oStp.oFind.GetProcessSpeed(nID), 0)
    End Sub

    Private Sub InsertTechWithTeeth(ByVal nID As Integer, ByVal nTeeth As Integer)
        If (nID = 0) Then Exit Sub
        InsertTech(nID, oStp.oFind.GetProcessFeed(nID), oStp.oFind.GetProcessSpeed(nID), nTeeth)
    End Sub

    ''' <summary>
    ''' Adds one row in column order: id, feed, feed unit, spindle magnitude, spindle unit,
    ''' direction, icon (Nothing) and feed per tooth. An id of 0 adds nothing.
    ''' </summary>
    Private Sub InsertTech(ByVal nID As Integer, ByVal feed As Double, ByVal spindle As Double, ByVal nTeeth As Integer)
        If (nID = 0) Then Exit Sub

        'Add all technologies:
        Dim c As Integer
        Dim feedunit As String
        Dim spndlunit As String
        Dim sDir As String
        Dim feedperflute As Double
        Dim sFeedperflute As String

        feedunit = oStp.oFind.GetProcessFeedUnit(nID)
        spndlunit = oStp.oFind.GetProcessSpeedUnit(nID)
        sDir = "CCW"
        ' The sign of the spindle value picks the direction. For example, -1500 gives "CW" and
        ' 1500 gives "CCW". A value of 0 gives "off" with an empty unit.
        If (spindle < 0) Then
            sDir = "CW"
        End If
        If (spindle = 0) Then
            sDir = "off"
            spndlunit = ""
        End If

        sFeedperflute = "n/a"
        ' Example: feed 300, 4 teeth and spindle -1500 give 300 / (4 * 1500) = 0.05. Without teeth
        ' or with the spindle off, the text stays "n/a".
        If (nTeeth > 0 And spindle <> 0) Then
            feedperflute = feed / (nTeeth * Abs(spindle))
            sFeedperflute = Utilities.FeedPerToothAsString(feedperflute, "")
        End If

        c = dv.Rows.Add(nID, feed, feedunit, Abs(spindle), spndlunit, sDir, Nothing, sFeedperflute)

    End Sub

    ''' <summary>
    ''' Clears the "Used" icon in every row, then sets it on each row whose id belongs to the given
    ''' workingstep or workplan. Passing 0 only clears the icons.
    ''' </summary>
    Private Sub FlagTechsForExec(ByVal nWS As Integer)
        Dim dvr As DataGridViewRow
        Dim c As Integer
        Dim nCount As Integer
        Dim i As Integer
        Dim nTechID As Integer

        'Clear icons:
        c = dv.Columns("Used").Index
        For Each dvr In dv.Rows
            dvr.Cells(c).Value = Nothing
        Next

        If (nWS = 0) Then Exit Sub

        'Make the icons showing the currently executing workingstep:
        If oStp.oFind.IsWorkingstep(nWS) Then

            'Flag all technologies of the workingstep:
            nCount = oStp.oFind.GetWorkingstepTechnologyCount(nWS)
            For i = 0 To (nCount - 1)
                nTechID = oStp.oFind.GetWorkingstepTechnologyNext(nWS, i)
                For Each dvr In dv.Rows
                    ' Each technology of the executable is compared with every row's boxed Int32
                    ' id, so the work grows with technologies times rows.
                    If (dvr.Cells(0).Value.Equals(nTechID)) Then
                        dvr.Cells(c).Value = My.Resources.icon_ws_mill
                    End If
                Next
            Next

        ElseIf (oStp.oFind.IsWorkplan(nWS) Or oStp.oFind.IsSelective(nWS)) Then

            'Flag all technologies of the workplan:
            nCount = oStp.oFind.GetWorkplanTechnologyCount(nWS)
            For i = 0 To (nCount - 1)
                nTechID = oStp.oFind.GetWorkplanTechnologyNext(nWS, i)
                For Each dvr In dv.Rows
                    If (dvr.Cells(0).Value.Equals(nTechID)) Then
                        dvr.Cells(c).Value = My.Resources.icon_ws_mill
                    End If
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Selects the rows whose id matches and deselects all others. InsertTech never adds id 0, so
    ''' passing 0 leaves nothing selected.
    ''' </summary>
    Private Sub FocusOnTech(ByVal nTechID As Integer)

        'select row
        For Each dvr As DataGridViewRow In dv.Rows
            dvr.Selected = dvr.Cells(0).Value.Equals(nTechID)
        Next

    End Sub

    ''' <summary>
    ''' Returns 0 when nothing is selected: indexing the empty SelectedCells throws, and the
    ''' exception is caught.
    ''' </summary>
    Private Function SelectedTech() As Integer
        Try
            Dim nCurrentRow As Integer = dv.SelectedCells(0).RowIndex
            Return dv.Rows(nCurrentRow).Cells(0).Value
        Catch ex As Exception
        End Try
        Return 0
    End Function



    ''' <summary>
    ''' Reports the selected technology in the main status bar and makes it the highlighted and
    ''' active technology in the view. With nothing selected, 0 is passed, which clears both.
    ''' </summary>
    Private Sub ShowSelectedTech()
        Dim nID As Integer
        nID = SelectedTech()

        oCtl.DoWaitCursor()

        'Inform the user of the selection
        If (nID <> 0) Then
            My.Forms.Main.DoStatus("Highlighting Technology #" & nID)
        Else
            My.Forms.Main.DoStatus("")
        End If

        'Select the item in the view:

        oCtl.HighlightTechnology(nID)  'highlight in the view
        oCtl.ViewCtl.SetActiveTechnology(nID)  'actually make it permanent
        oCtl.DoDefaultCursor()
    End Sub

    Private Sub ClearSelectedTech()
        My.Forms.Main.DoStatus("")

        oCtl.HighlightTechnology(0)
        oCtl.ViewCtl.SetActiveTechnology(0)  'actually make it permanent
    End Sub

    ''' <summary>
    ''' In All style the feed is written to the technology itself, and the grid is rebuilt only when
    ''' constant-chip mode is on; otherwise the edited cell already shows the new value. In AllTool
    ''' and Workingstep styles the change is scoped to the current tool or step. The server returns
    ''' a technology id, which is selected after the rebuild. Toolpath style changes nothing.
    ''' </summary>
    Private Sub ChangeFeed(ByVal nTechID As Integer, ByVal newfeed As Double)
        'Inform the server that it has been changed
        Dim nRet As Integer

        oCtl.DoWaitCursor()
        Select Case eStyle
            Case ChangeStyleType.All
                oStp.oProcess.SetTechnologyFeed(nTechID, newfeed)
                oStp.Changed()
                If (tb_constchip.Checked) Then Reload()
                FocusOnTech(nTechID)
                oStp.NotifyFeedChange(Me)
            Case ChangeStyleType.AllTool
                nRet = oStp.oProcess.SetTechnologyFeedInTool(nCurrentTool, nTechID, newfeed)
                oStp.Changed()
                Reload()
                FocusOnTech(nRet)
                oStp.NotifyFeedChange(Me)
            Case ChangeStyleType.Toolpath
            Case ChangeStyleType.Workingstep
                nRet = oStp.oProcess.SetTechnologyFeedInWorkingstep(nCurrentExec, nTechID, newfeed)
                oStp.Changed()
                Reload()
                FocusOnTech(nRet)
                oStp.NotifyFeedChange(Me)
        End Select
        oCtl.DoDefaultCursor()
    End Sub

    ''' <summary>
    ''' Follows the same style rules as ChangeFeed, but does not call NotifyFeedChange. The speed is
    ''' signed: negative for CW, 0 for off.
    ''' </summary>
    Private Sub ChangeSpindle(ByVal nTechID As Integer, ByVal newspeed As Double)
        'Inform the server that it has been changed
        Dim nRet As Integer
        oCtl.DoWaitCursor()
        Select Case eStyle
            Case ChangeStyleType.All
                oStp.oProcess.SetTechnologySpeed(nTechID, newspeed)
                oStp.Changed()
                If (tb_constchip.Checked) Then Reload()
                FocusOnTech(nTechID)
            Case ChangeStyleType.AllTool
                nRet = oStp.oProcess.SetTechnologySpeedInTool(nCurrentTool, nTechID, newspeed)
                oStp.Changed()
                Reload()
                FocusOnTech(nRet)
            Case ChangeStyleType.Toolpath
            Case ChangeStyleType.Workingstep
                nRet = oStp.oProcess.SetTechologySpeedInWorkingstep(nCurrentExec, nTechID, newspeed)
                oStp.Changed()
                Reload()
                FocusOnTech(nRet)
        End Select
        oCtl.DoDefaultCursor()
    End Sub

    Private Sub ToolValChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dv.CellValueChanged
        ' Only edits typed by the user reach the server. Rows filled by Rows.Add or by code
        ' outside an edit also raise CellValueChanged and are ignored here. The server call and its
        ' reload, which rebuilds the rows, wait until the grid has ended the edit (Enter moves on).
        If (dv.IsCurrentCellInEditMode = False) Then Exit Sub
        ' A reload that clears the rows while the cell still edits commits it again (Mono), and so
        ' do the Dir and Spindle values written below.
        If bUpdating Then Exit Sub
        ' Header cells report a row or column index of -1, and those events are ignored.
        If (e.RowIndex < 0 Or e.ColumnIndex < 0) Then Exit Sub
        bUpdating = True
        Try
            Dim nID As Integer

            ' nID and the new values are captured into locals before BeginInvoke, so they stay
            ' valid after the later reload rebuilds the rows.
            nID = dv.Rows(e.RowIndex).Cells(0).Value

            If (dv.Columns(e.ColumnIndex).Name = "Feed") Then
                '  change Feed
                Dim feed As Double
                feed = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                BeginInvoke(New MethodInvoker(Sub() ChangeFeed(nID, feed)))

            ElseIf dv.Columns(e.ColumnIndex).Name = "Spindle" Then
                'change spindle
                Dim Speed As Double
                Dim Dir As String
                Speed = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                Dir = dv.Rows(e.RowIndex).Cells("Dir").Value
                ' A typed negative speed flips the current direction. Example: with Dir "CCW",
                ' typing -200 gives "CW" and sends -200; with "CW", typing -200 gives "CCW" and
                ' sends 200; with "off", typing 500 gives "CCW".
                Select Case Dir
                    Case "CCW"
                        If (Speed < 0) Then
                            Dir = "CW"
                        End If
                    Case "CW"
                        If (Speed < 0) Then
                            Dir = "CCW"
                        End If
                    Case "off"
                        If (Speed < 0) Then
                            Dir = "CW"
                        End If
                        If (Speed > 0) Then
                            Dir = "CCW"
                        End If
                End Select
                ' A typed 0 always means off, whatever the previous direction.
                If (Speed = 0) Then
                    Dir = "off"
                End If
                ' The direction sets the sign sent to the server. For example, "CW" with 200 sends
                ' -200.
                Select Case Dir
                    Case "CCW"
                        Speed = Abs(Speed)
                    Case "CW"
                        Speed = -Abs(Speed)
                    Case "off"
                        Speed = 0
                End Select
                ' The grid always shows the magnitude, with the direction in its own column.
                dv.Rows(e.RowIndex).Cells("Dir").Value = Dir
                dv.Rows(e.RowIndex).Cells("Spindle").Value = Abs(Speed)
                BeginInvoke(New MethodInvoker(Sub() ChangeSpindle(nID, Speed)))

            ElseIf dv.Columns(e.ColumnIndex).Name = "Dir" Then
                ' Changing the direction resends the current magnitude with the new sign. Example:
                ' a spindle of 800 switched to "CW" sends -800; "off" writes 0 to the cell and
                ' sends 0.
                Dim sDir As String
                Dim Speed As Double
                Speed = dv.Rows(e.RowIndex).Cells("Spindle").Value
                sDir = dv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                Select Case sDir
                    Case "CCW"
                        dv.Rows(e.RowIndex).Cells("Spindle").Value = Abs(Speed)
                        BeginInvoke(New MethodInvoker(Sub() ChangeSpindle(nID, Abs(Speed))))
                    Case "CW"
                        dv.Rows(e.RowIndex).Cells("Spindle").Value = Abs(Speed)
                        BeginInvoke(New MethodInvoker(Sub() ChangeSpindle(nID, -Abs(Speed))))
                    Case "off"
                        dv.Rows(e.RowIndex).Cells("Spindle").Value = 0
                        BeginInvoke(New MethodInvoker(Sub() ChangeSpindle(nID, 0)))
                End Select
            End If

        Catch ex As Exception

        End Try
        ' Any exception while reading cells is ignored, and the flag is lowered on every path.
        bUpdating = False

    End Sub

    ''' <summary>
    ''' Stops the grid from throwing when a value cannot be converted or shown, such as text typed
    ''' into a Double column.
    ''' </summary>
    Private Sub BadData(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dv.DataError
        e.ThrowException = False
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Follows the user's row selection in the view only while the show toggle is on. Selection
    ''' changes caused by rebuilds are skipped.
    ''' </summary>
    Private Sub toolprops_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dv.SelectionChanged
        If bUpdating Then Exit Sub
        If (tb_show.Checked) Then ShowSelectedTech()
    End Sub

    ''' <summary>
    ''' Turning the toggle on highlights the current selection at once. Turning it off clears the
    ''' highlight and the status text.
    ''' </summary>
    Private Sub tb_show_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_show.CheckedChanged
        If tb_show.Checked Then
            ShowSelectedTech()
        Else
            ClearSelectedTech()
        End If
    End Sub

    ''' <summary>
    ''' Writes the constant-chip mode to the server and labels the button with the current mode.
    ''' </summary>
    Private Sub ConstChip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_constchip.CheckedChanged
        If (tb_constchip.Checked) Then
            oStp.oProcess.SetTechnolgyConstChipModeOn()
            tb_constchip.Text = "Chip=Const"
        Else
            oStp.oProcess.SetTechnolgyConstChipModeOff()
            tb_constchip.Text = "Chip=Var"
        End If
    End Sub

    ''' <summary>
    ''' The ids are zeroed before Reload, so the new file's grid is not built from ids of the
    ''' previous file. In AllTool style this leaves an empty "(none)" list until the next tree
    ''' selection.
    ''' </summary>
    Private Sub FileReloadEvent(ByVal sender As Object)
        nCurrentExec = 0
        nCurrentTool = 0
        nCurrentTpath = 0
        Reload()
    End Sub

    ''' <summary>
    ''' Ignores tree selections while the form is in design mode.
    ''' </summary>
    Private Sub TreeSelectExec(ByVal sender As Object, ByVal id As Integer)
        If Me.DesignMode Then Exit Sub
        ShowExec(id)
    End Sub

    Private Sub TreeSelectTool(ByVal sender As Object, ByVal id As Integer)
        If Me.DesignMode Then Exit Sub
        ShowTool(id)
    End Sub

    ''' <summary>
    ''' The clicked menu's Tag gives the new style, and picking the current style again does
    ''' nothing. If reading the tag fails, the style falls back to All.
    ''' </summary>
    Private Sub StyleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles do_all.Click, do_alltool.Click, do_wstep.Click, do_tpath.Click
        Try
            Dim eNewStyle As ChangeStyleType
            eNewStyle = CInt(CType(sender, ToolStripItem).Tag)
            If eNewStyle = eStyle Then Return
            ChangeStyle(eNewStyle)
        Catch ex As Exception
            ChangeStyle(ChangeStyleType.All)
        End Try
    End Sub

    ''' <summary>
    ''' The grid is rebuilt and the data marked changed only when CompressTechnology reports a count
    ''' above zero.
    ''' </summary>
    Private Sub do_cleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles do_cleanup.Click
        If (oStp.oApt.CompressTechnology() > 0) Then
            FileReloadEvent(sender)
            oStp.Changed()
        End If
    End Sub

End Class
