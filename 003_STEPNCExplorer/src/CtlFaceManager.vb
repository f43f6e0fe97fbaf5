' Keeps a list view of face entity IDs attached to one tolerance, datum or workingstep callout, or
' a free list with no callout, and mirrors edits into the STEP-NC model. A Load method or LoadNone
' picks the callout and rebuilds the rows from the model. AddFace, DeleteItem and the delete-all
' button then change the model through oStp.oTol first and the list second, and ask the host
' control to recolor the 3D view. Rows are keyed "#" plus the face ID, and while picking is
' enabled a "PICKNEW" reminder row sits at the end, which Count and face insertion account for.
' Rows can be reordered by dragging, with timer-driven autoscroll near the list edges, and
' Initialize must run first because it supplies the host control and model that the other members
' use.
Option Explicit On

Public Class CtlFaceManager
    '------------------------------------
    ' Control for assigning faces to
    ' location callouts, workingsteps and datums
    '------------------------------------
    Private Const IDX_NONE As Short = 0        ' image index numbers
    Private Const IDX_PICK_EDGE As Short = 1
    Private Const IDX_PICK_FACE As Short = 2
    Private Const IDX_PICK_BODY As Short = 3
    Private Const IDX_DELETE As Short = 4

    Private Const COLOR_HILITE_FACE As Integer = &HFFFF80      ' yellow

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer

    ''' <summary>
    ''' Host control and its model data; both are set only by Initialize.
    ''' </summary>
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData

    ''' <summary>
    ''' Callout currently shown; 0 with PlainList means no callout, and HiliteFace then leaves the
    ''' view alone.
    ''' </summary>
    Private nCalloutID As Integer
    Private sCalloutType As Callout

    Private imgs As ImageList

    ''' <summary>
    ''' Starts False so that the first EnablePick = True in Initialize passes the setter's no-change
    ''' check and adds the reminder row.
    ''' </summary>
    Private bEnablePick As Boolean
    Private bEnableAddNearby As Boolean = True
    Public Enum Callout
        Tolerance
        Datum
        Workingstep
        PlainList
    End Enum

    ''' <summary>
    ''' Wires the control to its host, starts as a plain list, and builds the image list used by the
    ''' rows; green pixels in the resource images are treated as transparent.
    ''' </summary>
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data

        nCalloutID = 0
        sCalloutType = Callout.PlainList

        imgs = New ImageList
        imgs.ColorDepth = ColorDepth.Depth8Bit
        imgs.ImageSize = New Size(16, 16)
        imgs.TransparentColor = Color.Green
        imgs.Images.Add("NONE", New Bitmap(16, 16))
        imgs.Images.Add("PICK_EDGE", My.Resources.PickEdge)
        imgs.Images.Add("PICK_FACE", My.Resources.PickFace)
        imgs.Images.Add("PICK_BODY", My.Resources.PickBody)
        imgs.Images.Add("DELETE", My.Resources.DeleteItem)
        lstFaces.SmallImageList = imgs

        lstFaces.FullRowSelect = True

        EnablePick = True
    End Sub

    ''' <summary>
    ''' Rebuilds the rows from the faces the model lists for tolerance nId, skipping axis placement
    ''' entries so only faces appear, then re-appends the reminder if picking is on. An ID of 0
    ''' leaves the current callout and rows unchanged.
    ''' </summary>
    Public Sub LoadTolerance(ByVal nId As Integer)
        If nId = 0 Then Exit Sub

        nCalloutID = nId
        sCalloutType = Callout.Tolerance

        lstFaces.Items.Clear()
        Dim nFaceId As Integer, i As Integer, sType As String
        For i = 0 To oStp.oTol.GetToleranceFaceCount(nId) - 1
            nFaceId = oStp.oTol.GetToleranceFaceNext(nId, i)
            sType = oStp.oTol.GetFaceMeasureGeometryType(nFaceId)
            If sType <> "axis2_placement_3d" Then
                lstFaces.Items.Add("#" & nFaceId, FaceDescription(nFaceId), IDX_NONE)
            End If
        Next i
        If EnablePick Then
            AddPickReminder()
        End If
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        ' Only workingsteps show the add-nearby button; these Visible settings override whatever
        ' EnableAddNearby last set.
        cmdAdd.Visible = False
        cmdAddNearby.Visible = False
    End Sub

    ''' <summary>
    ''' Same rebuild as LoadTolerance, reading the datum's face list instead.
    ''' </summary>
    Public Sub LoadDatum(ByVal nId As Integer)
        If nId = 0 Then Exit Sub

        nCalloutID = nId
        sCalloutType = Callout.Datum

        lstFaces.Items.Clear()
        Dim nFaceId As Integer, i As Integer, sType As String
        For i = 0 To oStp.oTol.GetDatumFaceCount(nId) - 1
            nFaceId = oStp.oTol.GetDatumFaceNext(nId, i)
            sType = oStp.oTol.GetFaceMeasureGeometryType(nFaceId)
            If sType <> "axis2_placement_3d" Then
                lstFaces.Items.Add("#" & nFaceId, FaceDescription(nFaceId), IDX_NONE)
            End If
        Next i
        If EnablePick Then
            AddPickReminder()
        End If
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        cmdAdd.Visible = False
        cmdAddNearby.Visible = False
    End Sub

    ''' <summary>
    ''' Same rebuild for a workingstep; the face list comes from oFind but the geometry type still
    ''' from oTol. An ID that is not a workingstep is ignored and the current state is kept.
    ''' </summary>
    Public Sub LoadWorkingstep(ByVal nId As Integer)
        If nId = 0 Or oStp.oFind.IsWorkingstep(nId) = False Then Exit Sub

        nCalloutID = nId
        sCalloutType = Callout.Workingstep

        lstFaces.Items.Clear()
        Dim nFaceId As Integer, i As Integer, sType As String
        For i = 0 To oStp.oFind.GetFeatureFaceCount(nId) - 1
            nFaceId = oStp.oFind.GetFeatureFaceNext(nId, i)
            sType = oStp.oTol.GetFaceMeasureGeometryType(nFaceId)
            If sType <> "axis2_placement_3d" Then
                lstFaces.Items.Add("#" & nFaceId, FaceDescription(nFaceId), IDX_NONE)
            End If
        Next i
        If EnablePick Then
            AddPickReminder()
        End If
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        cmdAdd.Visible = False
        cmdAddNearby.Visible = True
    End Sub

    ''' <summary>
    ''' Switches to a plain list with no callout; rows are emptied and nothing in the model changes.
    ''' </summary>
    Public Sub LoadNone()
        nCalloutID = 0
        sCalloutType = Callout.PlainList
        lstFaces.Items.Clear()
        If EnablePick Then
            AddPickReminder()
        End If
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        cmdAdd.Visible = False
        cmdAddNearby.Visible = False
    End Sub

    Public ReadOnly Property CalloutType() As Callout
        Get
            Return sCalloutType
        End Get
    End Property

    Public ReadOnly Property CalloutID() As Integer
        Get
            Return nCalloutID
        End Get
    End Property

    ''' <summary>
    ''' Number of face rows, not counting the reminder; with three faces and the reminder,
    ''' Items.Count is 4 and this returns 3.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Dim nCount As Integer = lstFaces.Items.Count
            If lstFaces.Items.ContainsKey("PICKNEW") Then nCount -= 1
            Return nCount
        End Get
    End Property

    ''' <summary>
    ''' Face ID of row idx, parsed from its "#id" key. Because the reminder is kept last, indexes 0
    ''' to Count - 1 are face rows; an out-of-range index raises inside the Try and yields 0.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal idx As Integer) As Integer
        Get
            Try
                Return EntityStringToNumber(lstFaces.Items(idx).Name)
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    Public Function ContainsFace(ByVal nID As Integer) As Boolean
        If nID = 0 Then Return False
        Return lstFaces.Items.ContainsKey("#" & nID)
    End Function

    ''' <summary>
    ''' Selects the face's row if present, otherwise adds a row for it; only the list changes, not
    ''' the model, and rows already selected stay selected.
    ''' </summary>
    Public Sub ShowFace(ByVal nID As Integer)
        If nID = 0 Then Exit Sub

        If lstFaces.Items.ContainsKey("#" & nID) Then
            lstFaces.Items.Item("#" & nID).Selected = True
        Else
            AddFaceItemToList(nID)
        End If
    End Sub

    ''' <summary>
    ''' Inserts at the reminder's position so the reminder row stays last; with no reminder the row
    ''' is appended.
    ''' </summary>
    Private Sub AddFaceItemToList(ByVal nID As Integer)
        Dim idx As Integer = lstFaces.Items.IndexOfKey("PICKNEW")
        If idx = -1 Then
            lstFaces.Items.Add("#" & nID, FaceDescription(nID), IDX_NONE)
        Else
            lstFaces.Items.Insert(idx, "#" & nID, FaceDescription(nID), IDX_NONE)
        End If
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    ''' <summary>
    ''' Attaches face nID to the current callout in the model, then adds its row. A zero ID, or a
    ''' face already listed, returns True with no model change, the latter just making that row the
    ''' only selection. False means the model call raised an error; the cursor is restored and no
    ''' row is added.
    ''' </summary>
    Public Function AddFace(ByVal nID As Integer) As Boolean
        If nID = 0 Then Return True
        If lstFaces.Items.ContainsKey("#" & nID) Then
            lstFaces.SelectedItems.Clear()
            lstFaces.Items.Item("#" & nID).Selected = True
            Return True
        End If

        ' Errors from the model calls below do not throw; each branch checks Err.Number right
        ' after AddFaceToCalloutAdd.
        On Error Resume Next

        ' The three callout kinds use the same model call and differ only in what is redrawn:
        ' tolerance faces, workpiece faces for a datum, or workingstep faces after notifying
        ' listeners with Me as sender. A PlainList matches no case and only gets the row.
        Select Case sCalloutType
            Case Callout.Tolerance
                oCtl.DoWaitCursor()
                oStp.oTol.AddFaceToCalloutAdd(nCalloutID, nID)
                If Err.Number Then oCtl.DoDefaultCursor() : Return False
                oStp.Changed()
                oCtl.ViewCtl.ClearSelection()
                oCtl.RefreshFaceForTolerance(nCalloutID)
                oCtl.DoDefaultCursor()
            Case Callout.Datum
                oCtl.DoWaitCursor()
                oStp.oTol.AddFaceToCalloutAdd(nCalloutID, nID)
                If Err.Number Then oCtl.DoDefaultCursor() : Return False
                oStp.Changed()
                oCtl.ViewCtl.ClearSelection()
                oCtl.ResetWorkpieceFaces()
                oCtl.DoDefaultCursor()
            Case Callout.Workingstep
                oCtl.DoWaitCursor()
                oStp.oTol.AddFaceToCalloutAdd(nCalloutID, nID)
                If Err.Number Then oCtl.DoDefaultCursor() : Return False
                oStp.Changed()
                oCtl.ViewCtl.ClearSelection()
                oStp.NotifyExecChangeFaces(Me, nCalloutID)
                oCtl.RefreshFaceForExec(nCalloutID)
                oCtl.DoDefaultCursor()
        End Select

        AddFaceItemToList(nID)

        Return True
    End Function

    Public Sub DeleteFace(ByVal nID As Integer)
        If nID = 0 Then Exit Sub

        Dim idx As Integer = lstFaces.Items.IndexOfKey("#" & nID)
        If idx <> -1 Then
            DeleteItem(lstFaces.Items(idx))
        End If
    End Sub

    ''' <summary>
    ''' Detaches the row's face from the callout and removes the row. For a callout the model is
    ''' updated first; if that raises, a status message is shown and the row is kept so the list
    ''' still matches the model. HiliteFace(0) then redraws with no face highlighted.
    ''' </summary>
    Private Sub DeleteItem(ByVal item As ListViewItem)
        If item Is Nothing Then Exit Sub

        Dim nID As Integer = EntityStringToNumber(item.Name)
        If nID = 0 Then Exit Sub

        On Error Resume Next

        Select Case sCalloutType
            Case Callout.Tolerance, Callout.Datum, Callout.Workingstep
                oStp.oTol.AddFaceToCalloutRemove(nCalloutID, nID)
                If Err.Number Then
                    Main.DoStatus("Problems removing Face #" & nID)
                    Exit Sub
                End If
                lstFaces.Items.Remove(item)
                oStp.Changed()
                HiliteFace(0)

            Case Callout.PlainList
                lstFaces.Items.Remove(item)
                HiliteFace(0)
        End Select
    End Sub

    ''' <summary>
    ''' Redraws the callout's own face coloring, then paints face nID with COLOR_HILITE_FACE; nID 0
    ''' only redraws. Datum callouts only clear the selection here.
    ''' </summary>
    Private Sub HiliteFace(ByVal nID As Integer)
        If nCalloutID = 0 Then Exit Sub

        Select Case sCalloutType
            Case Callout.Tolerance
                oCtl.ViewCtl.ClearSelection()
                oCtl.RefreshFaceForTolerance(nCalloutID)

            Case Callout.Workingstep
                oCtl.ViewCtl.ClearSelection()
                oCtl.RefreshFaceForExec(nCalloutID)

            Case Else
                oCtl.ViewCtl.ClearSelection()
        End Select
        If nID Then
            oCtl.ViewCtl.ColorInstance(nID, COLOR_HILITE_FACE)
        End If
    End Sub

    ''' <summary>
    ''' Row caption from the model's geometry type name: for ID 42 with type name T it gives "Face
    ''' #42 (T)", and an axis2_placement_3d entity reads "Axis Placement #42".
    ''' </summary>
    Private Function FaceDescription(ByVal nID As Integer) As String
        Dim sTypeName As String = oStp.oTol.GetFaceMeasureGeometryType(nID)
        If sTypeName = "axis2_placement_3d" Then
            Return "Axis Placement #" & nID
        Else
            Return "Face #" & nID & " (" & sTypeName & ")"
        End If
    End Function


    ''' <summary>
    ''' Removing before adding moves an existing reminder to the end instead of duplicating its key.
    ''' </summary>
    Private Sub AddPickReminder()
        lstFaces.Items.RemoveByKey("PICKNEW") 'force to end of the list
        lstFaces.Items.Add("PICKNEW", "(PICK FROM MAIN WINDOW)", IDX_PICK_FACE)
        lstFaces.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    Private Sub RemovePickReminder()
        lstFaces.Items.RemoveByKey("PICKNEW")
    End Sub

    ''' <summary>
    ''' Selecting a row highlights its face in the main view.
    ''' </summary>
    Private Sub List_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs) Handles lstFaces.ItemSelectionChanged
        If e.IsSelected Then
            Dim nID As Integer = EntityStringToNumber(e.Item.Name)
            HiliteFace(nID)
        End If
    End Sub

    ''' <summary>
    ''' The Delete key removes the selected rows the same way Delete_Click does; e.Handled stops
    ''' further processing of the key.
    ''' </summary>
    Private Sub List_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lstFaces.KeyDown
        If oStp Is Nothing Then Exit Sub

        If e.KeyData = Keys.Delete Then
            Dim item As ListViewItem
            For Each item In lstFaces.SelectedItems
                DeleteItem(item)
            Next
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The drag data is the selection collection itself, which DragEnter and DragOver recognize by
    ''' its type name.
    ''' </summary>
    Private Sub lstFaces_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstFaces.ItemDrag
        lstFaces.DoDragDrop(lstFaces.SelectedItems, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Accepts only data offered under the list view selection collection's format name, so drags
    ''' from other sources show no drop effect.
    ''' </summary>
    Private Sub lstFaces_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFaces.DragEnter
        Dim i As Integer
        For i = 0 To e.Data.GetFormats().Length - 1
            If e.Data.GetFormats()(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = System.Windows.Forms.DragDropEffects.Move
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the dragged rows to the row under the drop point. Scrolling and hover highlight are
    ''' stopped first, and the saved hover index is reset so the next drag repaints its first hover
    ''' row. A drop on empty space does nothing.
    ''' </summary>
    Private Sub lstFaces_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFaces.DragDrop
        scrollTimer.Enabled = False
        ClearLVHighlight(lstFaces)
        mintSavedHoverIndex = -1
        If lstFaces.SelectedItems.Count = 0 Then Exit Sub
        Dim liSelItems(), liSelItem, liNewItem As ListViewItem
        Dim intIndex As Integer
        Dim ptsFirst As Point
        Dim lstDest As ListView
        Dim somewhere As New Point(e.X, e.Y)
        lstDest = lstFaces
        ptsFirst = lstDest.PointToClient(somewhere)
        liSelItem = lstDest.GetItemAt(ptsFirst.X, ptsFirst.Y)
        If liSelItem Is Nothing Then Exit Sub
        intIndex = liSelItem.Index
        ' Selected rows are copied to an array first because removing and inserting rows changes
        ' the selection collection during the loop.
        ReDim liSelItems(lstFaces.SelectedItems.Count)
        Dim i As Integer
        For i = 0 To lstFaces.SelectedItems.Count - 1
            liSelItems(i) = lstFaces.SelectedItems(i)
        Next
        ' Each row is cloned, inserted at its new index, then the original removed. With rows A,
        ' B, C, D, dragging A onto C gives index 3, so after removal the order is B, C, A, D,
        ' landing after the target; dragging D onto B gives index 1, giving A, D, B, C, landing
        ' before it. Dropping a row on itself ends the loop.
        For i = 0 To lstFaces.SelectedItems.Count - 1
            liSelItem = liSelItems(i)
            Dim intNewIndex As Integer
            intNewIndex = intIndex
            If intNewIndex = liSelItem.Index Then
                Exit For
            ElseIf liSelItem.Index < intNewIndex Then
                intNewIndex += 1
            Else
                intNewIndex = intIndex + i
            End If
            liNewItem = liSelItem.Clone
            ' Name is assigned explicitly so the moved row keeps the "#id" key used by
            ' ContainsKey, IndexOfKey and Item.
            liNewItem.Name = liSelItem.Name
            lstFaces.Items.Insert(intNewIndex, liNewItem)
            lstFaces.Items.Remove(liSelItem)
        Next
        ' A drop can place rows after the reminder, so it is moved back to the end.
        If lstFaces.Items.ContainsKey("PICKNEW") Then AddPickReminder()
    End Sub

    ''' <summary>
    ''' Drag state: the row under the pointer, the index last painted as hover (-1 for none) so
    ''' repaints happen only on change, and the autoscroll direction passed to ScrollControl, 0 up
    ''' and 1 down.
    ''' </summary>
    Private mobjHoverItem As ListViewItem
    Private mintSavedHoverIndex As Integer
    Private mintScrollDirection As Integer

    ''' <summary>
    ''' Raised when the pick label is clicked; the host decides whether to turn picking on.
    ''' </summary>
    Public Event EnablePickClick(ByVal sender As Object)

    ''' <summary>
    ''' During a drag, starts the scroll timer when the pointer is within half a font height of the
    ''' top or bottom edge; with a 13-pixel font that band is 13 \ 2 = 6 pixels. It also sets the
    ''' drop effect and paints the hovered row dark blue.
    ''' </summary>
    Private Sub lstfaces_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFaces.DragOver
        Dim ptsFirst As New Point(0, 0)

        ptsFirst.X = e.X
        ptsFirst.Y = e.Y
        ptsFirst = lstFaces.PointToClient(ptsFirst)

        mobjHoverItem = lstFaces.GetItemAt(ptsFirst.X, ptsFirst.Y)

        If ptsFirst.Y <= lstFaces.Font.Height \ 2 Then
            mintScrollDirection = 0
            scrollTimer.Enabled = True
        ElseIf ptsFirst.Y >= (lstFaces.ClientSize.Height - lstFaces.Font.Height \ 2) Then
            mintScrollDirection = 1
            scrollTimer.Enabled = True
        Else
            scrollTimer.Enabled = False
        End If

        If e.Data.GetDataPresent("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

        ptsFirst.X = e.X
        ptsFirst.Y = e.Y
        ptsFirst = lstFaces.PointToClient(ptsFirst)
        mobjHoverItem = lstFaces.GetItemAt(ptsFirst.X, ptsFirst.Y)

        If IsNothing(mobjHoverItem) Then Exit Sub

        ' Skips repainting while the pointer stays on the same row.
        If mintSavedHoverIndex = mobjHoverItem.Index Then
            Exit Sub
        End If

        ' BeginUpdate and EndUpdate batch the clear and recolor into one repaint.
        lstFaces.BeginUpdate()

        ClearLVHighlight(lstFaces)
        mobjHoverItem.BackColor = Color.DarkBlue
        mobjHoverItem.ForeColor = Color.White

        lstFaces.EndUpdate()

        mintSavedHoverIndex = mobjHoverItem.Index
    End Sub

    ''' <summary>
    ''' For a workingstep, lets the model add faces by its threshold query, then reloads the rows
    ''' from the model and refreshes listeners and the view. Other callout kinds do nothing.
    ''' </summary>
    Private Sub AddAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddNearby.Click
        Select Case sCalloutType
            Case Callout.Tolerance
            Case Callout.Workingstep
                oStp.oTol.AddFacesWithinThresholdToWorkingstep(nCalloutID, -1)
                oStp.Changed()
                LoadWorkingstep(nCalloutID)
                oStp.NotifyExecChangeFaces(Me, nCalloutID)
                oCtl.RefreshFaceForExec(nCalloutID)
        End Select
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If oStp Is Nothing Then Exit Sub

        Dim item As ListViewItem
        For Each item In lstFaces.SelectedItems
            DeleteItem(item)
        Next
    End Sub

    ''' <summary>
    ''' Removes all faces from the callout in the model and rebuilds the rows by reloading it, which
    ''' also restores the reminder when picking is on. A plain list is simply emptied.
    ''' </summary>
    Private Sub DeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click
        Select Case sCalloutType
            Case Callout.Tolerance
                oStp.oTol.AddFaceToCalloutRemoveAll(nCalloutID)
                oStp.Changed()
                LoadTolerance(nCalloutID)
                oCtl.RefreshFaceForTolerance(nCalloutID)
            Case Callout.Datum
                oStp.oTol.AddFaceToCalloutRemoveAll(nCalloutID)
                oStp.Changed()
                LoadDatum(nCalloutID)
            Case Callout.Workingstep
                oStp.oTol.AddFaceToCalloutRemoveAll(nCalloutID)
                oStp.Changed()
                LoadWorkingstep(nCalloutID)
                oStp.NotifyExecChangeFaces(Me, nCalloutID)
                oCtl.RefreshFaceForExec(nCalloutID)
            Case Callout.PlainList
                LoadNone()
        End Select
    End Sub

    Private Sub txtPick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPick.Click
        RaiseEvent EnablePickClick(Me)
    End Sub

    Public Property Label() As String
        Get
            Return txtPick.Text
        End Get
        Set(ByVal value As String)
            txtPick.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Turning picking on or off enables or disables the list and its add and delete buttons and
    ''' adds or removes the reminder row. The add-nearby button is enabled only when EnableAddNearby
    ''' is also on.
    ''' </summary>
    Public Property EnablePick() As Boolean
        Get
            Return bEnablePick
        End Get
        Set(ByVal value As Boolean)
            If bEnablePick = value Then Exit Property

            lstFaces.Enabled = value
            cmdAdd.Enabled = value
            cmdAddNearby.Enabled = value And EnableAddNearby
            cmdDelete.Enabled = value
            cmdDeleteAll.Enabled = value
            If value Then
                AddPickReminder()
            Else
                RemovePickReminder()
            End If

            bEnablePick = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the add-nearby button only while picking is on; a later Load call sets its visibility
    ''' again.
    ''' </summary>
    Public Property EnableAddNearby() As Boolean
        Get
            Return bEnableAddNearby
        End Get
        Set(ByVal value As Boolean)
            If bEnableAddNearby = value Then Exit Property

            cmdAddNearby.Visible = value And EnablePick
            bEnableAddNearby = value
        End Set
    End Property

    ''' <summary>
    ''' Fires while the pointer is in an edge band during a drag; DragOver and DragDrop switch the
    ''' timer off.
    ''' </summary>
    Private Sub tmrLVScroll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scrollTimer.Tick
        ScrollControl(lstFaces, mintScrollDirection)
    End Sub

    ''' <summary>
    ''' Sends WM_VSCROLL to the list; a wParam of 0 is SB_LINEUP and 1 is SB_LINEDOWN, so each tick
    ''' scrolls one line.
    ''' </summary>
    Private Sub ScrollControl(ByVal objControl As Control, ByRef intDirection As Integer)
        Const WM_VSCROLL As Integer = &H115

        SendMessage(objControl.Handle.ToInt32, WM_VSCROLL, intDirection, vbNull)
    End Sub

    ''' <summary>
    ''' Resets every row to black on white, undoing the hover colors set in DragOver.
    ''' </summary>
    Private Sub ClearLVHighlight(ByVal objLV As ListView)
        Dim intC As Integer

        For intC = 0 To objLV.Items.Count - 1
            objLV.Items(intC).ForeColor = Color.Black
            objLV.Items(intC).BackColor = Color.White
        Next
    End Sub

End Class
