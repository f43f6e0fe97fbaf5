' A user control that shows every machining feature in the shared StpData as a top-level tree
' node, each with optional child categories listing the tolerances, tools and workingsteps linked
' to it. Reload rebuilds the whole tree and RefreshText only rewrites captions; while the control
' is hidden, both just set a flag, which DoVisibleChanged acts on once it is shown. Each entity
' node keeps its kind as a string Tag and its key as "#id" in Name, and NotifySelected reads both
' to raise the matching selection event. Handlers on oStp events skip notices sent by this
' control, then reload, re-caption or remove nodes.
Imports System.Windows.Forms


Partial Public Class CtlFeatureTree
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised by NotifySelected according to the selected node's Tag; the events with an id pass
    ''' the number that Utilities.EntityStringToNumber takes from the node's "#id" Name.
    ''' </summary>
    Event SelectNone(ByVal sender As Object)
    Event SelectFeature(ByVal sender As Object, ByVal id As Long)
    Event SelectTolerance(ByVal sender As Object, ByVal id As Long)
    Event SelectExec(ByVal sender As Object, ByVal id As Long)
    Event SelectTool(ByVal sender As Object, ByVal id As Long)
    Event SelectCategory(ByVal sender As Object)
    Event ShowingTree(ByVal sender As Object)                 'Delegate ot fill combo-box

    Public ShowNCFuncs As Boolean

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses at the end attach to this object's events;
    ''' assigning it in Initialize connects them.
    ''' </summary>
    WithEvents oStp As StpData                             'Reference to the global STEP-NC object, we monitor NCFunctions
    ''' <summary>
    ''' While True, NotifySelected does nothing, so clearing and refilling the tree raises no
    ''' selection events.
    ''' </summary>
    Dim bUpdating As Boolean                                  'Flag showing status
    ''' <summary>
    ''' Also makes StpDataChange and StpDataDelete skip their work, because the whole tree will be
    ''' rebuilt when the control is shown again.
    ''' </summary>
    Dim bNeedsReload As Boolean                                 'This tree does not refresh contents when not visible
    ''' <summary>
    ''' Set on right-click in Tree_MouseDown and read later by TolEdit_Click, so the menu command
    ''' acts on the node that was clicked rather than on whatever is selected by then.
    ''' </summary>
    Dim ContextNode As TreeNode                               'Used to indicate context menu applies to the item under the mouse when the menu is activated

    ''' <summary>
    ''' Stores the shared data reference, which also connects its events, and sets up icons and
    ''' tooltips. Owner-drawn text needs the DrawNode handler added here to paint node labels.
    ''' </summary>
    Public Sub Initialize(ByRef data As StpData)
        oStp = data
        bUpdating = False
        treeVals.ShowNodeToolTips = True
        treeVals.ImageList = Icons.GetList()
        bNeedsReload = False
        bNeedsRefreshText = False
        treeVals.DrawMode = TreeViewDrawMode.OwnerDrawText
        AddHandler treeVals.DrawNode, AddressOf Utilities.DrawTreeNodeTextWithProperHighlight

    End Sub

    Public Sub Reload()
        Dim nRet As Integer
        Dim oTopNode As TreeNode = Nothing                             'Top most node is re-populated. Oter nodes expand as needed
        ' A hidden control only records that it is stale; DoVisibleChanged calls Reload again when
        ' it becomes visible.
        If Visible = False Then
            bNeedsReload = True
            Exit Sub
        End If

        ' Any error jumps to Done, so the tree still leaves update mode, selection events are
        ' re-enabled and the cursor is restored, even if the tree is only partly filled.
        On Error GoTo Done

        Main.Cursor = Cursors.WaitCursor
        Main.DoStatus("Refreshing feature properties ...")

        ' A full rebuild also produces fresh captions, so both deferred flags are cleared.
        bNeedsReload = False
        bNeedsRefreshText = False

        bUpdating = True                                                     'Disable selection events
        treeVals.BeginUpdate()
        treeVals.Nodes.Clear()
        If oStp Is Nothing = False Then

            ' With a feature count of zero the loop body never runs, oTopNode stays Nothing and
            ' the placeholder below is added.
            For i As Integer = 0 To (oStp.oTol.GetFeatureAllCount() - 1)

                nRet = oStp.oTol.GetFeatureAllNext(i)
                oTopNode = TreeInsertFeature(nRet, Nothing)
                ' Expanding each feature shows its category children straight away.
                oTopNode.Expand()

            Next
        End If
Done:
        If oTopNode Is Nothing Then
            ' The placeholder has no Tag, so selecting it makes NotifySelected raise no event.
            treeVals.Nodes.Add("<no features present>")
        End If

        treeVals.EndUpdate()
        bUpdating = False                                                    'Enable selection events
        Main.DoStatus("")
        Main.Cursor = Cursors.Default
    End Sub

    Private bNeedsRefreshText As Boolean
    Public Sub RefreshText()
        ' As with Reload, a hidden control defers the work to DoVisibleChanged.
        If Visible = False Then bNeedsRefreshText = True : Exit Sub
        bNeedsRefreshText = False
        ' Passes each top-level node to RefreshRecursiveNodes, which rewrites the captions of that
        ' node's descendants.
        For Each oNodeTop As TreeNode In treeVals.Nodes
            RefreshRecursiveNodes(oNodeTop)
        Next
    End Sub
    ''' <summary>
    ''' Depth-first: each child gets new text before its own children are visited.
    ''' </summary>
    Private Sub RefreshRecursiveNodes(ByVal n As TreeNode)
        For Each oNode As TreeNode In n.Nodes
            RefreshNodeText(oNode)
            RefreshRecursiveNodes(oNode)
        Next
    End Sub

    'Externally called methods, which report the current selection
    '============================================================================================

    Public Function SelectedFeature() As Integer
        SelectedFeature = STEPNCExplorer.Utilities.GetTreeNodeFeature(treeVals.SelectedNode)
    End Function

    Public Function SelectedTolerance() As Integer
        SelectedTolerance = STEPNCExplorer.Utilities.GetTreeNodeTolerance(treeVals.SelectedNode)
    End Function

    Public Function SelectedTool() As Integer
        SelectedTool = STEPNCExplorer.Utilities.GetTreeNodeTool(treeVals.SelectedNode)
    End Function

    Public Function SelectedNode() As TreeNode
        SelectedNode = treeVals.SelectedNode
    End Function

    Public Sub ShowDefault()
        ' Selecting the first node raises AfterSelect, so the usual selection event follows.
        If treeVals.SelectedNode Is Nothing Then treeVals.SelectedNode = treeVals.Nodes.Item(0)
    End Sub

    'Private methods for refreshing the text and values of the node
    '============================================================================================
    Private Sub RefreshNodeText(ByVal n As TreeNode)
        ' Picks the text formatter by Tag and reads the id from the "#id" Name; CATEGORY and
        ' untagged nodes keep their text.
        Dim nID As Integer
        Dim strType As String = n.Tag
        If strType = "FEATURE" Then
            nID = Utilities.EntityStringToNumber(n.Name)
            n.Text = Utilities.FeatureAsString(oStp, nID)
        ElseIf strType = "TOOL" Then
            nID = Utilities.EntityStringToNumber(n.Name)
            n.Text = Utilities.ToolAsString(oStp, nID)
        ElseIf strType = "TOLERANCE" Then
            nID = Utilities.EntityStringToNumber(n.Name)
            n.Text = Utilities.ToleranceAsString(oStp, nID)
        ElseIf strType = "WORKINGSTEP" Then
            nID = Utilities.EntityStringToNumber(n.Name)
            n.Text = Utilities.ExecAsString(oStp, nID)
        End If

    End Sub

    'Insertion of nodes to tree
    '============================================================================================

    Private Function TreeInsertCategory(ByVal strName As String, ByVal strID As String, ByRef oParent As TreeNode) As TreeNode
        ' Category nodes use image 1 (collapsed); BeforeExpand and BeforeCollapse switch between 1
        ' and 2. Their keys, such as "dependent-tols", never have the "#id" form, so Nodes.Find in
        ' the data handlers never matches them.
        Dim oTreeNodes As TreeNodeCollection = treeVals.Nodes                'If we have a parent use the node collection of the parent
        Dim oNewNode As TreeNode
        If oParent Is Nothing = False Then oTreeNodes = oParent.Nodes
        oNewNode = oTreeNodes.Add(strID, strName, 1, 1)
        oNewNode.Tag = "CATEGORY"
        TreeInsertCategory = oNewNode
    End Function

    ''' <summary>
    ''' The key "#" &amp; nID lets StpDataChange and StpDataDelete locate every copy of this entity
    ''' with Nodes.Find. The icon comes from the feature type.
    ''' </summary>
    Private Function TreeInsertFeature(ByVal nID As Integer, ByRef oParent As TreeNode) As TreeNode
        Dim nImageIndex As Integer = STEPNCExplorer.Icons.GetIdxForFeatureType(oStp.oFind.GetFeatureType(nID))
        Dim strFeat As String = "#" & nID                        'Get string
        Dim strName As String = Utilities.FeatureAsString(oStp, nID)
        Dim oTreeNodes As TreeNodeCollection = treeVals.Nodes                'If we have a parent use the node collection of the parent
        Dim oNewNode As TreeNode                                            'The new node
        Dim oNewChildNode As TreeNode                                       'A new child node
        If oParent Is Nothing = False Then oTreeNodes = oParent.Nodes
        oNewNode = oTreeNodes.Add(strFeat, strName, nImageIndex, nImageIndex)        'Insert item
        oNewNode.Tag = "FEATURE"

        'Inserted all tolerances affected by the feature
        If oStp.oTol.NavigateFeatureToToleranceCount(nID) > 0 Then
            oNewChildNode = TreeInsertCategory("Tolerances Affected", "dependent-tols", oNewNode)
            For i As Integer = 0 To (oStp.oTol.NavigateFeatureToToleranceCount(nID) - 1)
                TreeInsertTolerance(oStp.oTol.NavigateFeatureToToleranceNext(nID, i), oNewChildNode)
            Next
            oNewChildNode.Expand()
        End If

        'Inserted all tools associated with this feature
        If oStp.oTol.NavigateFeatureToToolCount(nID) > 0 Then
            oNewChildNode = TreeInsertCategory("Tools", "dependent-tools", oNewNode)
            For i As Integer = 0 To (oStp.oTol.NavigateFeatureToToolCount(nID) - 1)
                TreeInsertTool(oStp.oTol.NavigateFeatureToToolNext(nID, i), oNewChildNode)
            Next
            oNewChildNode.Expand()
        End If

        'Inserted all workingsteps involved in the part
        If oStp.oTol.NavigateFeatureToWorkingstepCount(nID) > 0 Then
            oNewChildNode = TreeInsertCategory("Workingsteps", "dependent-ws", oNewNode)
            For i As Integer = 0 To (oStp.oTol.NavigateFeatureToWorkingstepCount(nID) - 1)
                TreeInsertWorkingstep(oStp.oTol.NavigateFeatureToWorkingstepNext(nID, i), oNewChildNode)
            Next
            oNewChildNode.Expand()
        End If

        TreeInsertFeature = oNewNode
    End Function

    ''' <summary>
    ''' Tools always use image 9 and get no tooltip.
    ''' </summary>
    Private Function TreeInsertTool(ByVal nID As Integer, ByRef oParent As TreeNode) As TreeNode
        Dim oTreeNodes As TreeNodeCollection = treeVals.Nodes                'If we have a parent use the node collection of the parent
        Dim oNewNode As TreeNode

        Dim strTool As String = "#" & nID                        'Get string
        Dim strName As String = Utilities.ToolAsString(oStp, nID)
        If oParent Is Nothing = False Then oTreeNodes = oParent.Nodes        'Insert item
        oNewNode = oTreeNodes.Add(strTool, strName, 9, 9)
        oNewNode.Tag = "TOOL"

        TreeInsertTool = oNewNode
    End Function

    ''' <summary>
    ''' nID is passed ByRef but never assigned here. The tooltip shows the tolerance type and its
    ''' "#id" on two lines, since node tooltips are on.
    ''' </summary>
    Private Function TreeInsertTolerance(ByRef nID As Integer, ByRef oParent As TreeNode) As TreeNode
        Dim nImageIndex As Integer
        Dim oTreeNodes As TreeNodeCollection = treeVals.Nodes
        Dim oNewNode As TreeNode

        Dim strTolID As String = "#" & nID                       'Get tolerance details
        Dim strName As String = Utilities.ToleranceAsString(oStp, nID)
        ' The same type string picks the icon and fills the tooltip.
        Dim strType As String = oStp.oTol.GetToleranceType(nID)
        nImageIndex = Icons.GetIdxForTolType(strType)

        If oParent Is Nothing = False Then oTreeNodes = oParent.Nodes        'Insert item
        oNewNode = oTreeNodes.Add(strTolID, strName, nImageIndex, nImageIndex)
        oNewNode.Tag = "TOLERANCE"                             'Set internal descriptors
        oNewNode.ToolTipText = strType & vbCrLf & strTolID
        TreeInsertTolerance = oNewNode
    End Function

    Private Function TreeInsertWorkingstep(ByVal nID As Integer, ByRef oParent As TreeNode) As TreeNode
        Dim nImageIndex As Integer
        Dim oTreeNodes As TreeNodeCollection = treeVals.Nodes
        Dim oNewNode As TreeNode

        Dim strExec As String = "#" & nID                        'Get workingstep details
        Dim strName As String = Utilities.ExecAsString(oStp, nID)
        ' Default workingstep icon is 14; a caption containing "drill", such as "center drill",
        ' switches it to 12. InStr here uses the module's comparison mode.
        nImageIndex = 14
        If oParent Is Nothing = False Then oTreeNodes = oParent.Nodes        'Insert item
        If InStr(strName, "drill") <> 0 Then nImageIndex = 12
        oNewNode = oTreeNodes.Add(strExec, strName, nImageIndex, nImageIndex)
        oNewNode.Tag = "WORKINGSTEP"                             'Set internal descriptors


        TreeInsertWorkingstep = oNewNode
    End Function
    '============================================================================================
    '============================================================================================



    'Node selection event handlers
    '============================================================================================

    Private Sub treeWorkplans_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeCollapse
        ' Only category nodes swap images on collapse; entity nodes keep the image given when they
        ' were inserted.
        Dim strTag As String = e.Node.Tag
        If strTag = "CATEGORY" Then
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
        End If

    End Sub

    Private Sub treeWorkplans_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeVals.BeforeExpand
        Dim strTag As String = e.Node.Tag
        If strTag = "CATEGORY" Then
            e.Node.ImageIndex = 2
            e.Node.SelectedImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Each user or code selection ends in NotifySelected, which is silent during Reload and while
    ''' hidden.
    ''' </summary>
    Private Sub TreeAfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeVals.AfterSelect
        NotifySelected()
    End Sub

    ''' <summary>
    ''' On becoming visible the control first raises ShowingTree, then catches up on deferred work,
    ''' then re-announces the selection missed while hidden. Reload clears bNeedsRefreshText, so a
    ''' pending reload makes the RefreshText call a no-op.
    ''' </summary>
    Private Sub DoVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Dim uc As UserControl = sender
        If uc.Visible Then
            RaiseEvent ShowingTree(Me)
            If bNeedsReload = True Then Reload()
            If bNeedsRefreshText = True Then RefreshText()
            NotifySelected()
        End If
    End Sub

    Public Sub NotifySelected()
        ' Nothing is raised during a rebuild or while hidden; DoVisibleChanged calls this again
        ' once shown.
        If (bUpdating = True) Or (Visible = False) Then Exit Sub
        Dim strTag As String
        If treeVals.SelectedNode Is Nothing Then RaiseEvent SelectNone(Me) : Exit Sub

        Dim n As TreeNode = treeVals.SelectedNode
        strTag = n.Tag
        ' Tags outside this list, such as the untagged placeholder, raise no event.
        If strTag = "CATEGORY" Then
            RaiseEvent SelectCategory(Me)
        ElseIf strTag = "FEATURE" Then                            'The selected node is a feature
            RaiseEvent SelectFeature(Me, Utilities.EntityStringToNumber(n.Name))
        ElseIf strTag = "TOLERANCE" Then
            RaiseEvent SelectTolerance(Me, Utilities.EntityStringToNumber(n.Name))
        ElseIf strTag = "TOOL" Then
            RaiseEvent SelectTool(Me, Utilities.EntityStringToNumber(n.Name))
        ElseIf strTag = "WORKINGSTEP" Then
            RaiseEvent SelectExec(Me, Utilities.EntityStringToNumber(n.Name))
        End If

    End Sub

    Private Sub Tree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeVals.MouseDown
        Dim tag As String
        ' The popup menu opens only over tolerance or PROP-* nodes, and the node is selected first
        ' so the selection matches the menu's target. A right-click on empty space leaves
        ' ContextNode Nothing, which TolEdit_Click checks.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ContextNode = treeVals.GetNodeAt(e.Location)
            If ContextNode Is Nothing Then Exit Sub

            tag = ContextNode.Tag
            If tag = "TOLERANCE" Then GoTo ISVALID
            If tag = "PROP-DIAMETER" Then GoTo ISVALID
            If tag = "PROP-LENGTH" Then GoTo ISVALID
            If tag = "PROP-RADIUS" Then GoTo ISVALID

            Exit Sub
ISVALID:
            treeVals.SelectedNode = ContextNode
            mnu_pop.Show(Me, e.Location)
        End If
    End Sub

    Private Sub Tree_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles treeVals.KeyPress
        Dim tag As String
        If ((oStp Is Nothing) Or (treeVals.SelectedNode Is Nothing)) Then Exit Sub
        ' Enter starts an edit for the same set of tags that the context menu accepts.
        If e.KeyChar = vbCr Then
            tag = treeVals.SelectedNode.Tag
            If tag = "TOLERANCE" Then GoTo TolValid
            If tag = "PROP-DIAMETER" Then GoTo TolValid
            If tag = "PROP-LENGTH" Then GoTo TolValid
            If tag = "PROP-RADIUS" Then GoTo TolValid
            Exit Sub
TolValid:

            BeginPropEdit(treeVals.SelectedNode)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Acts on the node recorded at right-click time, repeating the tag check before editing.
    ''' </summary>
    Private Sub TolEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit.Click
        Dim tag As String
        If ContextNode Is Nothing Then Exit Sub
        If oStp Is Nothing Then Exit Sub

        tag = ContextNode.Tag
        If tag = "TOLERANCE" Then GoTo TolValid
        If tag = "PROP-DIAMETER" Then GoTo TolValid
        If tag = "PROP-LENGTH" Then GoTo TolValid
        If tag = "PROP-RADIUS" Then GoTo TolValid

        Exit Sub
TolValid:

        BeginPropEdit(ContextNode)

    End Sub

    Private Sub Tree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeVals.AfterLabelEdit
        Dim bCancel As Boolean
        Dim d As Double = 0
        Dim n, nID As Integer
        Dim s As String
        Dim bChanged As Boolean = False
        ' An edit counts only when it was not cancelled and the new label is non-empty.
        If e.CancelEdit = False AndAlso e.Label Is Nothing = False AndAlso e.Label <> "" Then
            bCancel = 0
        Else
            bCancel = 1
        End If

        s = e.Label
        ' If the label is Nothing but the node has text, the node's current text is used as the
        ' value and the edit is kept.
        If e.Node.Text <> "" And e.Label Is Nothing Then s = e.Node.Text : bCancel = 0

        If e.Node.Tag = "TOLERANCE" Then        'Edit tolerance value
            nID = Utilities.EntityStringToNumber(e.Node.Name)
            ' The text must parse as a double; for example "0.05" stores 0.05 as the measured
            ' value. Other views are told with Me as sender, so this control's own handlers skip
            ' the notice.
            If (bCancel = 0) AndAlso Utilities.IsStringToDoubleValid(s, d) Then
                oStp.oTol.PutToleranceMeasuredValue(nID, d)
                oStp.NotifyToleranceChange(Me, nID)                        'Notify change of parameter
                bChanged = True
            Else
                ' The caption was blanked by BeginPropEdit, so an edit that is cancelled or does
                ' not parse gets its formatted text back here.
                RefreshNodeText(e.Node)                  'Wrong value, just restore
            End If
        End If

        ' The typed text is never kept as the label: the edit is cancelled and the caption comes
        ' from RefreshNodeText or RefreshText instead. Turning LabelEdit off stops clicks from
        ' starting new edits.
        e.CancelEdit = True
        treeVals.LabelEdit = False
        If bChanged Then
            ' The same tolerance can appear under several features, so every caption is refreshed
            ' and the selection re-sent so listeners show the new value.
            RefreshText()                        'Refresh dependent nodes
            NotifySelected()
        End If
    End Sub

    Private Sub BeginPropEdit(ByRef node As TreeNode)
        Dim sEdit As String
        Dim nID As Integer
        If node Is Nothing Then Exit Sub
        sEdit = ""
        nID = Utilities.GetTreeNodeFeature(node)
        ' Only tolerance nodes actually enter edit mode; PROP-* nodes pass the callers' checks but
        ' nothing happens here. The caption is cleared so the user types the new value into an
        ' empty box.
        If node.Tag = "TOLERANCE" Then
            sEdit = ""
            treeVals.SelectedNode = node
            treeVals.LabelEdit = True
            If node.IsEditing = False Then
                node.Text = sEdit
                node.BeginEdit()
            End If
        End If
    End Sub

    '============================================================================================

    'External event handlers (global event messages)
    '============================================================================================

    'Refreshes entire tree
    Private Sub StpDataReload(ByVal sender As Object) Handles oStp.ToleranceReload, oStp.ExecReload, oStp.FileLoaded
        ' Notices sent by this control are ignored; others rebuild the tree, or defer that if
        ' hidden.
        If (sender.Equals(Me)) Then Exit Sub
        Reload()
    End Sub

    'Refreshes values
    Private Sub StpDataRefreshValues(ByVal sender As Object) Handles oStp.ToleranceRefreshValues, oStp.ExecRefreshValues
        ' Re-captions nodes and re-sends the selection so listeners see the changed values.
        If (sender.Equals(Me)) Then Exit Sub
        RefreshText()
        NotifySelected()
    End Sub

    'General property in ID has changed, refresh texts
    Private Sub StpDataChange(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceChange, oStp.ExecChange
        ' Skipped when a reload or text refresh is pending, since that will cover this id. Find
        ' searches all levels, so each copy of the "#id" node is re-captioned.
        If sender.Equals(Me) Or bNeedsReload Or bNeedsRefreshText Then Exit Sub
        For Each oNode As TreeNode In treeVals.Nodes.Find("#" & id, True)
            RefreshNodeText(oNode)
        Next
    End Sub

    'Some feature somewhere has changed, need to refresh
    Private Sub StpDataFeatureChange(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceChangeFaces, oStp.ExecChangeFaces
        ' A change to feature faces can change which tolerances, tools and workingsteps link to a
        ' feature, so the tree is rebuilt rather than patched.
        If sender.Equals(Me) Then Exit Sub
        Reload()
    End Sub

    Private Sub StpDataDelete(ByVal sender As Object, ByVal id As Long) Handles oStp.ToleranceDelete, oStp.ExecDelete
        If sender.Equals(Me) Or bNeedsReload Then Exit Sub
        ' Find returns an array, so removing nodes while looping over it does not disturb the
        ' loop; each node keyed "#id" is removed wherever it sits.
        For Each oNode As TreeNode In treeVals.Nodes.Find("#" & id, True)
            oNode.Remove()
        Next
    End Sub
    '============================================================================================

End Class
