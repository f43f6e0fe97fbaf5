''' <summary>
''' Windows Forms user control that shows the workpieces of a shared StpData model as a tree and
''' turns tree actions into events and model edits. Reload rebuilds the tree in a fixed order: the
''' main workpiece, the as-is rawpiece, then "Other Workpieces", "Fixtures" and "Tool Shapes". Each
''' workpiece node holds child categories for its tolerances and datums, and datums defined by
''' targets get target children. Every node keeps "#" plus its entity id in Name and its kind string
''' in Tag, and selection, context menus, editing and change handling all dispatch on these two
''' fields. Initialize must run first to attach oStp; while the control is hidden, Reload and
''' RefreshText only set flags, and VisibleChanged replays them. Model events raised by this control
''' itself are ignored, because it updates its own tree directly.
''' </summary>
Public Class CtlPartTree

    ''' <summary>
    ''' True while Reload rebuilds the tree, so NotifySelected stays silent while nodes are cleared
    ''' and reselected.
    ''' </summary>
    Private bUpdating As Boolean
    ''' <summary>
    ''' Node under the last right-click; the popup menu handlers act on it rather than on whatever
    ''' is selected later.
    ''' </summary>
    Private ContextNode As TreeNode
    ''' <summary>
    ''' Set when Reload is asked for while hidden; DoVisibleChanged replays it.
    ''' </summary>
    Private NeedsReload As Boolean
    ''' <summary>
    ''' Set when RefreshText is asked for while hidden; StpDataChange also skips per-node updates
    ''' while it is set, since a full refresh is pending.
    ''' </summary>
    Private NeedsRefreshText As Boolean
    ''' <summary>
    ''' When True, TreeInsertTolerance adds the tools linked to each tolerance as TOOL children.
    ''' </summary>
    Private ShowTools As Boolean

    Public Event SelectNone(ByVal sender As Object)
    Public Event SelectTolerance(ByVal sender As Object, ByVal id As Long)
    Public Event SelectDatum(ByVal sender As Object, ByVal id As Long)
    Public Event SelectDatumTarget(ByVal sender As Object, ByVal id As Long)
    Public Event SelectTool(ByVal sender As Object, ByVal id As Long)
    Public Event SelectExec(ByVal sender As Object, ByVal id As Long)
    Public Event SelectPart(ByVal sender As Object, ByVal id As Long)
    Public Event SelectCategory(ByVal sender As Object)
    Public Event ShowingTree(ByVal sender As Object)

    ''' <summary>
    ''' Shared model whose events are handled by the StpData* handlers at the end of the class.
    ''' </summary>
    WithEvents oStp As StpData

    ''' <summary>
    ''' Attaches the model and resets all state; the tree is owner-drawn, with Utilities drawing
    ''' each node's text.
    ''' </summary>
    Public Sub Initialize(ByRef data As StpData)
        oStp = data

        bUpdating = False
        treeVals.ShowNodeToolTips = True
        treeVals.ImageList = Icons.GetList

        NeedsReload = False
        NeedsRefreshText = False
        ShowTools = False

        treeVals.DrawMode = TreeViewDrawMode.OwnerDrawText
        AddHandler treeVals.DrawNode, AddressOf Utilities.DrawTreeNodeTextWithProperHighlight
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from oStp, or only marks it stale when hidden. The three loops walk
    ''' the same workpiece list, so categories always appear in the order other, fixtures, tools,
    ''' whatever order the list is in.
    ''' </summary>
    Public Sub Reload()
        If Me.Visible = False Then
            NeedsReload = True
            Return
        End If

        Dim nTol As TreeNode = Nothing
        Dim nID As Integer

        ' Taken before the nodes are cleared, so the same entity can be selected again after the
        ' rebuild.
        nID = SelectedID()

        ' Any runtime error jumps to the cleanup label, which still ends the update and restores
        ' the cursor, leaving a partly built tree.
        On Error GoTo hell
        Main.Cursor = Cursors.WaitCursor
        Main.DoStatus("Refreshing tolerances ...")
        NeedsReload = False
        NeedsRefreshText = False

        bUpdating = True
        treeVals.BeginUpdate()
        treeVals.Nodes.Clear()

        ' With no model, cleanup runs and leaves only the placeholder node.
        If oStp Is Nothing Then GoTo hell

        Dim nChildWp As TreeNode

        Dim nMainWp As Integer
        Dim nAsIsWp As Integer
        Dim nFixWp As Integer

        nMainWp = oStp.oFind.GetWorkpieceToBeOfMain
        nAsIsWp = oStp.oFind.GetWorkpieceAsIsOfMain
        nFixWp = oStp.oFind.GetWorkpieceFixtureOfMain

        ' TreeInsertWorkpiece adds nothing for id 0, so a missing main or as-is workpiece is
        ' skipped. The returned node is not used here.
        nTol = Me.TreeInsertWorkpiece(nMainWp, "Workpiece - " & oStp.oFind.GetWorkpieceName(nMainWp))
        nTol = Me.TreeInsertWorkpiece(nAsIsWp, "Rawpiece - " & oStp.oFind.GetWorkpieceName(nAsIsWp))

        Dim i As Integer
        Dim id As Integer
        Dim sType As String

        nChildWp = Nothing
        For i = 0 To oStp.oFind.GetWorkpieceCount - 1
            id = oStp.oFind.GetWorkpieceNext(i)
            ' The main and as-is workpieces were already added at top level, so each pass skips
            ' them.
            If (id = nMainWp Or id = nAsIsWp) Then
                'Do nothing
            Else
                sType = oStp.oFind.GetWorkpieceType(id)
                Select Case sType
                    Case "tool" 'Do nothing, looked at afterwards
                    Case "fixture" 'Do nothing, looked at afterwards
                    Case Else 'all other workpieces. force 'other workpiece category'
                        ' The category is created on the first matching workpiece, so an empty
                        ' category never appears.
                        If nChildWp Is Nothing Then nChildWp = Me.TreeInsertCategory("Other Workpieces", "other-wp")
                        nTol = Me.TreeInsertWorkpiece(id, oStp.oFind.GetWorkpieceName(id), nChildWp)
                End Select
            End If
        Next i
        If nChildWp IsNot Nothing Then nChildWp.Expand()

        ' Reset, so the fixture pass creates its own category rather than reusing "Other
        ' Workpieces".
        nChildWp = Nothing
        For i = 0 To oStp.oFind.GetWorkpieceCount - 1
            id = oStp.oFind.GetWorkpieceNext(i)
            If (id = nMainWp Or id = nAsIsWp) Then
                'Do nothing
            Else
                sType = oStp.oFind.GetWorkpieceType(id)
                Select Case sType
                    Case "fixture" 'insert Fixtures
                        If nChildWp Is Nothing Then nChildWp = Me.TreeInsertCategory("Fixtures", "fixture-wp")
                        nTol = Me.TreeInsertWorkpiece(id, oStp.oFind.GetWorkpieceName(id), nChildWp)
                End Select
            End If
        Next i
        If nChildWp IsNot Nothing Then nChildWp.Expand()

        nChildWp = Nothing
        For i = 0 To oStp.oFind.GetWorkpieceCount - 1
            id = oStp.oFind.GetWorkpieceNext(i)
            If (id = nMainWp Or id = nAsIsWp) Then
                'Do nothing
            Else
                sType = oStp.oFind.GetWorkpieceType(id)
                Select Case sType
                    Case "tool" 'insert as ToolShapes
                        If nChildWp Is Nothing Then nChildWp = Me.TreeInsertCategory("Tool Shapes", "tool-wp")
                        nTol = Me.TreeInsertWorkpiece(id, oStp.oFind.GetWorkpieceName(id), nChildWp)
                End Select
            End If
        Next i
        If nChildWp IsNot Nothing Then nChildWp.Expand()

' Reached both after a normal build and after an error.
hell:
        ' The placeholder has no Tag, so it matches none of the kinds in NotifySelected and
        ' selecting it raises no event.
        If treeVals.Nodes.Count = 0 Then
            treeVals.Nodes.Add("<no workpieces present>")
        End If
        treeVals.EndUpdate()
        ' Runs while bUpdating is still True, so this reselection raises no event; callers that
        ' need one call NotifySelected themselves.
        Me.ShowNodeWithID(nID)
        bUpdating = False
        Main.DoStatus("")
        Main.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Rewrites the labels of existing nodes from the model without rebuilding. Only descendants of
    ''' the top-level nodes are visited, so the prefixed "Workpiece - " and "Rawpiece - " labels are
    ''' kept.
    ''' </summary>
    Public Sub RefreshText()
        If Me.Visible = False Then
            NeedsRefreshText = True
            Return
        End If
        NeedsRefreshText = False
        For Each n As TreeNode In treeVals.Nodes
            Me.RefreshRecursiveNodes(n)
        Next n
    End Sub
    Private Sub RefreshRecursiveNodes(ByVal n As TreeNode)
        For Each m As TreeNode In n.Nodes
            RefreshNodeText(m)
            Me.RefreshRecursiveNodes(m)
        Next m
    End Sub
    Public Function SelectedTolerance() As Integer
        Return Utilities.GetTreeNodeTolerance(Me.treeVals.SelectedNode)
    End Function
    ''' <summary>
    ''' Walks up from the given node, or from the selection, to the nearest PART ancestor. A datum
    ''' target resolves through its datum and the "Part Datums" category to its workpiece; 0 means
    ''' no workpiece was found.
    ''' </summary>
    Public Function SelectedWorkpiece(Optional ByVal node As TreeNode = Nothing) As Integer
        If node Is Nothing Then node = Me.treeVals.SelectedNode

        Do While node IsNot Nothing
            If (node.Tag & "" = "PART") Then
                Return Utilities.EntityStringToNumber(node.Name)
            End If
            node = node.Parent
        Loop
        Return 0
    End Function
    Public Function SelectedNode() As TreeNode
        Return Me.treeVals.SelectedNode
    End Function
    ''' <summary>
    ''' Returns the id of the nearest node, from the selection upward, whose Name parses to a
    ''' nonzero number; 0 when none does or nothing is selected.
    ''' </summary>
    Public Function SelectedID() As Integer
        Dim nID As Integer
        Dim nodeCurr As TreeNode
        nodeCurr = Me.treeVals.SelectedNode
        Do While Not nodeCurr Is Nothing
            nID = Utilities.EntityStringToNumber(nodeCurr.Name)
            If nID <> 0 Then Return nID
            nodeCurr = nodeCurr.Parent
        Loop
        Return 0
    End Function
    ''' <summary>
    ''' Selects and scrolls to the first node found with the id, searching each root in turn. When
    ''' none is found, the first root is selected; an empty tree is left unselected.
    ''' </summary>
    Public Sub ShowNodeWithID(ByVal nID As Integer)
        Dim t As TreeNode
        Dim n As TreeNode
        For Each n In treeVals.Nodes
            t = FindNodeWithID(n, nID)
            If Not t Is Nothing Then
                t.EnsureVisible()
                treeVals.SelectedNode = t
                Return
            End If
        Next n
        'If never found, then defaults to first node
        If treeVals.Nodes.Count = 0 Then Return
        treeVals.SelectedNode = treeVals.Nodes(0)
    End Sub
    ''' <summary>
    ''' Depth-first, preorder search, so the first match wins. An id of 0 never matches anything.
    ''' </summary>
    Private Function FindNodeWithID(ByVal n As TreeNode, ByVal nID As Integer) As TreeNode
        If nID = 0 Then Return Nothing
        If nID = Utilities.EntityStringToNumber(n.Name) Then Return n
        For Each t As TreeNode In n.Nodes
            Dim p As TreeNode = FindNodeWithID(t, nID)
            If Not p Is Nothing Then Return p
        Next t
        Return Nothing
    End Function
    ''' <summary>
    ''' Requires at least one root node, since it indexes Nodes(0) directly.
    ''' </summary>
    Public Sub ShowDefault()
        treeVals.SelectedNode = treeVals.Nodes(0)
    End Sub
    ''' <summary>
    ''' Only TOLERANCE and PART labels are rebuilt from the model; CATEGORY, DATUM and other nodes
    ''' keep their text.
    ''' </summary>
    Private Sub RefreshNodeText(ByVal n As TreeNode)
        Dim nID As Integer
        Select Case (n.Tag & "")
            Case "CATEGORY"
            Case "TOLERANCE"
                nID = Utilities.EntityStringToNumber(n.Name)
                n.Text = Utilities.ToleranceAsString(oStp, nID)
            Case "DATUM"
            Case "PART"
                nID = Utilities.EntityStringToNumber(n.Name)
                n.Text = oStp.oFind.GetWorkpieceName(nID)
        End Select
    End Sub
    ''' <summary>
    ''' Adds a PART node keyed "#" and the id, with image 8, under oParent or at the root. Child
    ''' categories for tolerances and datums are added only when their counts are above zero. The
    ''' tooltip reports how many workingsteps use the workpiece.
    ''' </summary>
    Private Function TreeInsertWorkpiece( _
            ByVal nWP As Integer, _
            ByVal sName As String, _
            Optional ByRef oParent As TreeNode = Nothing) As TreeNode

        TreeInsertWorkpiece = Nothing

        Dim n As TreeNodeCollection
        n = treeVals.Nodes
        ' Returns Nothing without adding a node when there is no workpiece.
        If nWP = 0 Then Exit Function
        If Not oParent Is Nothing Then n = oParent.Nodes

        Dim nPart As TreeNode
        nPart = n.Add("#" & nWP, sName, 8, 8)
        nPart.Tag = "PART"

        Dim nP As TreeNode
        Dim nT As Integer
        Dim nCount As Integer
        Dim nMax As Integer
        If oStp.oTol.GetWorkpieceToleranceCount(nWP) > 0 Then
            nP = Me.TreeInsertCategory("Part Tolerances", "part-tolerances", nPart)
            nMax = oStp.oTol.GetWorkpieceToleranceCount(nWP) - 1
            For nCount = 0 To nMax
                Me.TreeInsertTolerance(oStp.oTol.GetWorkpieceToleranceNext(nWP, nCount), nP)
            Next nCount
            nP.Expand()
        End If

        If oStp.oTol.GetWorkpieceDatumCount(nWP) > 0 Then
            nP = Me.TreeInsertCategory("Part Datums", "part-datums", nPart)
            nMax = oStp.oTol.GetWorkpieceDatumCount(nWP) - 1
            For nCount = 0 To nMax
                Me.TreeInsertDatum(oStp.oTol.GetWorkpieceDatumNext(nWP, nCount), nP)
            Next nCount
            nP.Expand()
        End If
        nPart.Expand()
        ' For example, a count of 3 gives the tooltip "Used by 3 workingsteps".
        nT = oStp.oApt.GetWorkpieceExecutableCount(nWP)
        If nT = 0 Then
            nPart.ToolTipText = "Not used by any workingsteps"
        Else
            nPart.ToolTipText = "Used by " & nT & " workingsteps"
        End If

        Return nPart
    End Function
    ''' <summary>
    ''' Adds a CATEGORY node whose Name is strID, so NotifySelected can tell "part-datums" apart. It
    ''' starts with image 1, and the expand and collapse handlers switch it between 1 and 2.
    ''' </summary>
    Private Function TreeInsertCategory( _
            ByVal strName As String, _
            ByVal strID As String, _
            Optional ByRef oParent As TreeNode = Nothing) As TreeNode

        Dim n As TreeNodeCollection
        Dim nNew As TreeNode

        n = treeVals.Nodes
        If Not oParent Is Nothing Then n = oParent.Nodes
        nNew = n.Add(strID, strName, 1, 1)
        nNew.Tag = "CATEGORY"
        Return nNew

    End Function
    ''' <summary>
    ''' Adds a DATUM node with image 51 and a two-line tooltip of datum type and "#id". Only datums
    ''' of type DATUM_DEFINED_BY_TARGETS get one child per target, each with image 52.
    ''' </summary>
    Private Function TreeInsertDatum(ByRef nID As Integer, Optional ByRef oParent As TreeNode = Nothing) As TreeNode
        Dim n As TreeNodeCollection
        n = treeVals.Nodes

        Dim strID As String
        strID = "#" & nID
        Dim sType As String
        Dim sText As String
        sType = oStp.oTol.GetDatumType(nID)
        sText = Utilities.DatumAsString(oStp, nID)

        Dim nIDX As Integer

        nIDX = 51

        If Not oParent Is Nothing Then n = oParent.Nodes
        Dim nTol As TreeNode
        nTol = n.Add(strID, sText, nIDX, nIDX)
        nTol.Tag = "DATUM"
        nTol.ToolTipText = sType & vbCrLf & strID

        If sType = "DATUM_DEFINED_BY_TARGETS" Then
            Dim nTarget As TreeNode
            Dim strTarget As String
            Dim nTargetType As Integer

            Dim i As Integer
            For i = 0 To oStp.oTol.GetDatumTargetCount(nID) - 1
                ' The value stored in nTargetType is the target's own entity id; it keys the child
                ' node and is passed to the type and geometry getters.
                nTargetType = oStp.oTol.GetDatumTargetNext(nID, i)
                strTarget = ""
                nIDX = 52
                Dim nDiam As Double
                Dim nX, nY, nZ As Double
                Dim nAx, nAy, nAz As Double
                Dim nRx, nRy, nRz As Double
                Dim nL As Double
                Dim nW As Double
                ' Each known target type fills the shared coordinate variables and formats them
                ' with default number conversion; a target point at 1, 2, 3 gives "Target point,
                ' at (1,2,3)".
                Select Case oStp.oTol.GetDatumTargetType(nTargetType)
                    Case "TARGET_CIRCLE"
                        oStp.oTol.GetDatumTargetCircle(nTargetType, nDiam, nX, nY, nZ, nAx, nAy, nAz)
                        strTarget = "Target circle, diam=" & nDiam
                        strTarget = strTarget & " at (" & nX & "," & nY & "," & nZ & ")"
                        strTarget = strTarget & " normal (" & nAx & "," & nAy & "," & nAz & ")"
                        nTarget = nTol.Nodes.Add("#" & nTargetType, strTarget, nIDX, nIDX)
                        nTarget.Tag = "DATUM TARGET"
                    Case "TARGET_POINT"
                        oStp.oTol.GetDatumTargetPoint(nTargetType, nX, nY, nZ)
                        strTarget = "Target point, at (" & nX & "," & nY & "," & nZ & ")"
                        nTarget = nTol.Nodes.Add("#" & nTargetType, strTarget, nIDX, nIDX)
                        nTarget.Tag = "DATUM TARGET"
                    Case "TARGET_RECTANGLE"
                        oStp.oTol.GetDatumTargetRectangle(nTargetType, nL, nW, nX, nY, nZ, nAx, nAy, nAz, nRx, nRy, nRz)
                        strTarget = "Target rectangle, L=" & nL & " W=" & nW & " at ("
                        strTarget = strTarget & nX & "," & nY & "," & nZ & ")"
                        strTarget = strTarget & " normal (" & nAx & "," & nAy & "," & nAz & ")"
                        strTarget = strTarget & " refdir (" & nRx & "," & nRy & "," & nRz & ")"
                        nTarget = nTol.Nodes.Add("#" & nTargetType, strTarget, nIDX, nIDX)
                        nTarget.Tag = "DATUM TARGET"
                    Case "TARGET_STRAIGHT_LINE"
                        oStp.oTol.GetDatumTargetStraightLine(nTargetType, nL, nX, nY, nZ, nAx, nAy, nAz)
                        strTarget = "Target line, length =" & nL & " at ("
                        strTarget = strTarget & nX & "," & nY & "," & nZ & ")"
                        strTarget = strTarget & " direction (" & nAx & "," & nAy & "," & nAz & ")"
                        nTarget = nTol.Nodes.Add("#" & nTargetType, strTarget, nIDX, nIDX)
                        nTarget.Tag = "DATUM TARGET"
                    ' Unrecognised target types still get a node, labelled with the raw type
                    ' string, so they stay visible and selectable.
                    Case Else
                        strTarget = "Unknown target type (" & oStp.oTol.GetDatumTargetType(nTargetType) & ")"
                        nTarget = nTol.Nodes.Add("#" & nTargetType, strTarget, nIDX, nIDX)
                        nTarget.Tag = "DATUM TARGET"
                End Select
            Next i
        End If

        Return nTol
    End Function
    ''' <summary>
    ''' Adds a TOLERANCE node whose icon is chosen from the tolerance type and whose label comes
    ''' from Utilities.ToleranceAsString, the same text RefreshNodeText later restores.
    ''' </summary>
    Private Function TreeInsertTolerance(ByRef nID As Integer, Optional ByRef oParent As TreeNode = Nothing) As TreeNode
        Dim n As TreeNodeCollection
        n = treeVals.Nodes

        Dim strID As String
        strID = "#" & nID
        Dim sType As String
        Dim sText As String
        Dim nIDX As Integer
        sType = oStp.oTol.GetToleranceType(nID)
        sText = Utilities.ToleranceAsString(oStp, nID)
        nIDX = Icons.GetIdxForTolType(sType)
        If Not oParent Is Nothing Then n = oParent.Nodes
        Dim nTol As TreeNode
        nTol = n.Add(strID, sText, nIDX, nIDX)
        nTol.Tag = "TOLERANCE"
        nTol.ToolTipText = sType & vbCrLf & strID

        If ShowTools Then
            Dim i As Integer
            For i = 0 To oStp.oTol.NavigateToleranceToToolCount(nID) - 1
                TreeInsertTool(oStp.oTol.NavigateToleranceToToolNext(nID, i), nTol)
            Next i
        End If

        Return nTol
    End Function
    ''' <summary>
    ''' Adds a TOOL node with image 9, labelled by Utilities.ToolAsString.
    ''' </summary>
    Private Function TreeInsertTool( _
            ByVal nID As Integer, _
            Optional ByRef oParent As TreeNode = Nothing) As TreeNode

        Dim n As TreeNodeCollection
        n = treeVals.Nodes
        Dim strID As String
        strID = "#" & nID
        Dim strText As String
        strText = Utilities.ToolAsString(oStp, nID)

        If Not oParent Is Nothing Then n = oParent.Nodes
        Dim nTool As TreeNode
        nTool = n.Add(strID, strText, 9, 9)
        nTool.Tag = "TOOL"

        Return nTool
    End Function
    ''' <summary>
    ''' Only CATEGORY nodes switch icons: index 1 when collapsed, matching the index they are
    ''' created with.
    ''' </summary>
    Private Sub treeWorkplans_BeforeCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeCollapse
        Select Case (e.Node.Tag & "")
            Case "CATEGORY"
                e.Node.ImageIndex = 1
                e.Node.SelectedImageIndex = 1
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' CATEGORY nodes show index 2 while expanded.
    ''' </summary>
    Private Sub treeWorkplans_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeExpand
        Select Case (e.Node.Tag & "")
            Case "CATEGORY"
                e.Node.ImageIndex = 2
                e.Node.SelectedImageIndex = 2
            Case Else
        End Select
    End Sub
    Private Sub TreeAfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeVals.AfterSelect
        Me.NotifySelected()
    End Sub
    ''' <summary>
    ''' On becoming visible, raises ShowingTree first, then replays the deferred work. Reload clears
    ''' both flags, so RefreshText does not repeat after a reload. The selection is announced last,
    ''' since it was not announced while hidden.
    ''' </summary>
    Private Sub DoVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not DirectCast(sender, System.Windows.Forms.UserControl).Visible Then Exit Sub
        RaiseEvent ShowingTree(Me)
        If NeedsReload Then Reload()
        If NeedsRefreshText Then RefreshText()
        Me.NotifySelected()
    End Sub
    ''' <summary>
    ''' Turns the selected node's Tag into one event carrying the id parsed from its Name. It is
    ''' skipped during Reload and while hidden, and raises SelectNone when nothing is selected.
    ''' </summary>
    Public Sub NotifySelected()
        If bUpdating Then Exit Sub
        If Not Me.Visible Then Exit Sub

        If treeVals.SelectedNode Is Nothing Then
            RaiseEvent SelectNone(Me)
            Exit Sub
        End If

        Dim n As TreeNode
        n = treeVals.SelectedNode

        Select Case CStr(n.Tag)
            Case "CATEGORY"
                ' The "Part Datums" category raises SelectDatum with id 0; every other category
                ' raises SelectCategory.
                If n.Name = "part-datums" Then
                    RaiseEvent SelectDatum(Me, 0)
                Else
                    RaiseEvent SelectCategory(Me)
                End If
            Case "TOLERANCE"
                RaiseEvent SelectTolerance(Me, Utilities.EntityStringToNumber(n.Name))
            Case "TOOL"
                RaiseEvent SelectTool(Me, Utilities.EntityStringToNumber(n.Name))
            Case "PART"
                RaiseEvent SelectPart(Me, Utilities.EntityStringToNumber(n.Name))
            Case "DATUM"
                RaiseEvent SelectDatum(Me, Utilities.EntityStringToNumber(n.Name))
            Case "DATUM TARGET"
                RaiseEvent SelectDatumTarget(Me, Utilities.EntityStringToNumber(n.Name))
        End Select

    End Sub
    ''' <summary>
    ''' Right-click only. The node is selected first, so SelectedTolerance and SelectedID return its
    ''' id when a menu item runs. Menu items are shown or hidden per kind, and the menu opens only
    ''' for TOLERANCE, DATUM and PART nodes.
    ''' </summary>
    Private Sub CtlTree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeVals.MouseDown
        If e.Button <> MouseButtons.Right Then Return
        ContextNode = treeVals.GetNodeAt(e.Location)
        If (ContextNode Is Nothing) Then Exit Sub
        If (ContextNode.Tag & "" = "TOLERANCE") Then
            treeVals.SelectedNode = ContextNode
            pop_edit.Visible = True
            pop_faces.Visible = True
            pop_depth.Visible = False
            pop_delete.Text = "Delete Tolerance"
            pop_export.Visible = False
            mnu_pop.Show(Me, e.Location)
        ElseIf (ContextNode.Tag & "" = "DATUM") Then
            treeVals.SelectedNode = ContextNode
            pop_edit.Visible = True
            pop_faces.Visible = True
            pop_depth.Visible = False
            pop_delete.Text = "Delete Datum"
            pop_export.Visible = False
            mnu_pop.Show(Me, e.Location)
        ElseIf (ContextNode.Tag & "" = "PART") Then
            treeVals.SelectedNode = ContextNode
            pop_edit.Visible = False
            pop_faces.Visible = False
            pop_depth.Visible = True
            pop_delete.Text = "Delete Workpiece"
            pop_export.Visible = True
            mnu_pop.Show(Me, e.Location)
        End If
        pop_workpieceprops.Visible = True
    End Sub
    ''' <summary>
    ''' BeginToleranceEdit ignores anything but TOLERANCE nodes, so this does nothing on a datum.
    ''' </summary>
    Private Sub TolEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit.Click
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        BeginToleranceEdit(ContextNode)
    End Sub
    ''' <summary>
    ''' Opens a non-modal face dialog for the tolerance or datum. It reads the selection, which
    ''' MouseDown already set to ContextNode.
    ''' </summary>
    Private Sub TolFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_faces.Click
        Dim d As DlgFaceManage

        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        If (ContextNode.Tag & "" = "TOLERANCE") Then
            d = New DlgFaceManage
            d.Initialize(Main.ctlExplore)
            d.ManageTolerance(SelectedTolerance)
            d.Show(Me)
        ElseIf (ContextNode.Tag & "" = "DATUM") Then
            d = New DlgFaceManage
            d.Initialize(Main.ctlExplore)
            d.ManageDatum(Me.SelectedID)
            d.Show(Me)
        End If

    End Sub
    ''' <summary>
    ''' Deletes the entity from the model, then tells the other listeners; this control's own
    ''' handlers ignore that notice, so it rebuilds through Reload. NotifySelected follows because
    ''' Reload raises no selection events. Deleting a workpiece raises a geometry reload instead of
    ''' a tolerance delete.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_delete.Click
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        If (ContextNode.Tag & "" = "TOLERANCE") Then
            oStp.oTol.DeleteTolerance(Utilities.EntityStringToNumber(ContextNode.Name))
            oStp.NotifyToleranceDelete(Me, Utilities.EntityStringToNumber(ContextNode.Name))
            Me.Reload()
            Me.NotifySelected()
        ElseIf (ContextNode.Tag & "" = "DATUM") Then
            oStp.oTol.DeleteDatum(Utilities.EntityStringToNumber(ContextNode.Name))
            oStp.NotifyToleranceDelete(Me, Utilities.EntityStringToNumber(ContextNode.Name))
            Me.Reload()
            Me.NotifySelected()
        ElseIf (ContextNode.Tag & "" = "PART") Then
            oStp.oApt.DeleteWorkpiece(Utilities.EntityStringToNumber(ContextNode.Name))
            oStp.NotifyGeometryReload(Me, True)
            Me.Reload()
            Me.NotifySelected()
        End If
        ContextNode = Nothing
    End Sub
    ''' <summary>
    ''' Enter renames a PART or starts measured-value entry on a TOLERANCE; the key is marked
    ''' handled so the tree does not process it further.
    ''' </summary>
    Private Sub CtlTree_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles treeVals.KeyPress
        If oStp Is Nothing Then Exit Sub
        If treeVals.SelectedNode Is Nothing Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then
            Select Case CStr(treeVals.SelectedNode.Tag)
                Case CStr("PART") : Me.BeginNameEdit(treeVals.SelectedNode)
                Case CStr("TOLERANCE") : Me.BeginToleranceEdit(treeVals.SelectedNode)
            End Select
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Puts the plain workpiece name into the label before editing, since a top-level label carries
    ''' a prefix. LabelEdit is switched on only for this edit and switched off again in
    ''' TolEdit_AfterLabelEdit.
    ''' </summary>
    Private Sub BeginNameEdit(ByRef node As TreeNode)
        If node Is Nothing Then Exit Sub
        Dim sName As String = ""
        Dim nID As Integer = Utilities.EntityStringToNumber(node.Name)
        Select Case CStr(node.Tag)
            Case CStr("PART")
                sName = oStp.oFind.GetWorkpieceName(nID)
                treeVals.SelectedNode = node
                treeVals.LabelEdit = True
                If Not (node.IsEditing) Then
                    node.Text = sName
                    node.BeginEdit()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Empties the label so the user types a bare number instead of editing the formatted tolerance
    ''' text.
    ''' </summary>
    Private Sub BeginToleranceEdit(ByRef node As TreeNode)
        If node Is Nothing Then Exit Sub
        If (node.Tag & "") <> "TOLERANCE" Then Exit Sub
        treeVals.SelectedNode = node
        treeVals.LabelEdit = True
        If Not (node.IsEditing) Then
            node.Text = ""
            node.BeginEdit()
        End If
    End Sub
    ''' <summary>
    ''' A cancelled, null or empty label counts as a cancel. The typed label is never kept:
    ''' CancelEdit is forced and the node text is rebuilt from the model, so the label always shows
    ''' stored data.
    ''' </summary>
    Private Sub TolEdit_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeVals.AfterLabelEdit
        Dim nID As Integer = Utilities.EntityStringToNumber(e.Node.Name)

        Dim bCancel As Boolean = ((e.CancelEdit) OrElse (e.Label Is Nothing) OrElse (e.Label = ""))

        Select Case (e.Node.Tag & "")
            Case ("TOLERANCE")
                Dim nVal As Double = 0.0

                If Not bCancel Then
                    ' Text that does not parse as a number is dropped without a message; for
                    ' example "0.025" stores 0.025 as the measured value and notifies listeners.
                    If (Utilities.IsStringToDoubleValid((e.Label), nVal)) Then
                        oStp.oTol.PutToleranceMeasuredValue(nID, nVal)
                        oStp.NotifyToleranceChange(Me, nID)
                    End If
                End If

                Me.RefreshNodeText(e.Node)
                e.CancelEdit = True
                treeVals.LabelEdit = False
                ' Raised even when nothing changed, so listeners show the tolerance again after
                ' the edit.
                RaiseEvent SelectTolerance(Me, nID)
            Case ("PART")
                If Not bCancel And e.Label <> "" Then
                    ' Stores the new name and marks the model changed; an empty or cancelled label
                    ' leaves the name alone.
                    oStp.oApt.SetName(nID, e.Label)
                    oStp.Changed()
                End If
                Me.RefreshNodeText(e.Node)
                e.CancelEdit = True
                treeVals.LabelEdit = False

        End Select

    End Sub

    ''' <summary>
    ''' Opens a non-modal depth dialog for the right-clicked workpiece.
    ''' </summary>
    Private Sub EstimateDepth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_depth.Click
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub
        If (ContextNode.Tag & "" = "PART") Then
            Dim d As DlgFaceDepth
            d = New DlgFaceDepth
            d.Initialize(Main.ctlExplore)
            d.EstimateDepth(Utilities.EntityStringToNumber(ContextNode.Name))
            d.Show(Me)
        End If
        ContextNode = Nothing
    End Sub

    ''' <summary>
    ''' Saves the right-clicked workpiece as a STEP file, with the workpiece name as the default
    ''' file name. Export errors are shown in a message box instead of being raised.
    ''' </summary>
    Private Sub pop_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_export.Click
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub

        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If (ContextNode.Tag & "" = "PART") And (nID <> 0) Then
            Dim oSave As SaveFileDialog
            oSave = New SaveFileDialog
            Utilities.ConfigSave(oSave, "step", "Save Workpiece as STEP File")
            oSave.FileName = oStp.oFind.GetWorkpieceName(nID)

            If (oSave.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Try
                    oStp.oApt.ExportWorkpiece(nID, oSave.FileName)
                Catch ex As Exception
                    MessageBox.Show(Me, ex.Message, "Save Workpiece as STEP File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
        ContextNode = Nothing
    End Sub

    ''' <summary>
    ''' SelectedWorkpiece walks up from ContextNode, so this also works from a tolerance or datum
    ''' under a workpiece; the modal dialog is disposed once it closes.
    ''' </summary>
    Private Sub WorkpieceProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_workpieceprops.Click
        If ContextNode Is Nothing Then Exit Sub

        Dim nID As Integer = SelectedWorkpiece(ContextNode)
        Dim d As DlgPropsWorkpiece
        d = New DlgPropsWorkpiece
        d.Initialize(oStp, nID)
        d.ShowDialog(Me.FindForm)
        d.Dispose()
    End Sub

    ''' <summary>
    ''' Structural model events from other senders trigger a full rebuild, which is deferred while
    ''' hidden.
    ''' </summary>
    Private Sub StpDataReload(ByVal sender As Object) Handles oStp.ExecReload, oStp.ToleranceReload, oStp.FileLoaded
        If sender.Equals(Me) Then Exit Sub
        Me.Reload()
    End Sub

    ''' <summary>
    ''' Value-only events from other senders rewrite labels, then announce the selection again so
    ''' listeners show current values.
    ''' </summary>
    Private Sub StpDataRefreshValues(ByVal sender As Object) Handles oStp.ToleranceRefreshValues, oStp.ExecRefreshValues
        If sender.Equals(Me) Then Exit Sub
        Me.RefreshText()
        Me.NotifySelected()
    End Sub

    ''' <summary>
    ''' Updates only the nodes keyed "#" plus the id, searching the whole tree, so an entity shown
    ''' in several places is updated in each. This is skipped when a full reload or refresh is
    ''' already pending.
    ''' </summary>
    Private Sub StpDataChange(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceChange, oStp.ExecChange
        If (sender.Equals(Me)) Or (NeedsReload) Or (NeedsRefreshText) Then Exit Sub

        Dim n As TreeNode
        For Each n In treeVals.Nodes.Find("#" & id, True)
            Me.RefreshNodeText(n)
        Next n
    End Sub

    ''' <summary>
    ''' A change of faces triggers a full rebuild rather than a per-node update.
    ''' </summary>
    Private Sub StpExecChangeFaces(ByVal sender As Object, ByVal id As Long) Handles oStp.ExecChangeFaces
        If sender.Equals(Me) Then Exit Sub
        Me.Reload()
    End Sub

    ''' <summary>
    ''' Removes every node keyed with the id. Find returns an array, so removing nodes does not
    ''' disturb the loop. This is skipped when a reload is pending, since the rebuild drops them
    ''' anyway.
    ''' </summary>
    Private Sub StpDataDelete(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceDelete, oStp.ExecDelete
        If (sender.Equals(Me)) Or (NeedsReload) Then Exit Sub
        Dim n As TreeNode
        For Each n In treeVals.Nodes.Find("#" & id, True)
            n.Remove()
        Next n
    End Sub

End Class
