''' <summary>
''' Shows a project's executables as a tree and lets the user select, enable, rename, reorder,
''' insert and delete them. Reload rebuilds the tree from oStp: TreeInsertExec dispatches on
''' executable type and recurses through workplans and selectives. Each node is keyed "#"+id and
''' tagged with its kind, and that tag drives icons, menus and which moves are allowed. Edits are
''' written to oStp.oApt first; the node is then moved or refreshed in place, and oStp.Changed or a
''' Notify call informs other views, while reload events whose sender is this control are ignored.
''' NotifySelected reports selection through the Select events and stays silent while bUpdating is
''' set or the control is hidden. Check boxes mirror each executable's CNC export enable state, and
''' user checks spread to ancestors, to descendants and to one child per selective.
''' </summary>
Public Class CtlExecTree

#Region "Members and Events"
    ''' <summary>
    ''' SelectNone, SelectProject and SelectExec are raised only from NotifySelected. SelectExec
    ''' carries the id read from the selected node's Name.
    ''' </summary>
    Public Event SelectNone(ByVal sender As Object)
    Public Event SelectProject(ByVal sender As Object)
    Public Event SelectExec(ByVal sender As Object, ByVal id As Long)
    ''' <summary>
    ''' Raised at the end of a successful DeleteExecNode, after the replacement selection has been
    ''' made.
    ''' </summary>
    Public Event DeleteRefresh(ByVal sender As Object)
    ''' <summary>
    ''' Raised from DoVisibleChanged each time the control becomes visible, just before the current
    ''' selection is announced again.
    ''' </summary>
    Public Event ShowingTree(ByVal sender As Object)

    ''' <summary>
    ''' When False, TreeInsertFunction adds no NC function nodes, so a node's Index among its
    ''' siblings can differ from its position in the data. That is why the move code looks up data
    ''' positions with FindStpIndex instead of using Index. ToggleNCFn_Click flips this value, saves
    ''' it and reloads.
    ''' </summary>
    Public ShowNCFuncs As Boolean

#End Region

#Region "Initialization"

    ''' <summary>
    ''' Every lookup goes through oFind and every edit through oApt on this object, so Initialize
    ''' must set it before Reload or any handler that reads it runs.
    ''' </summary>
    Private WithEvents oStp As StpData
    ''' <summary>
    ''' True while the tree is being rebuilt or check boxes are being set by code. NotifySelected
    ''' and Tree_AfterCheck both return early while it is set, so programmatic changes neither raise
    ''' selection events nor write enable state back to the data.
    ''' </summary>
    Private bUpdating As Boolean
    ''' <summary>
    ''' The node under the last right-click. The popup menu handlers act on it rather than on the
    ''' selection, and PopDelete_Click and DeleteExecNode reset it to Nothing after a delete.
    ''' </summary>
    Private ContextNode As TreeNode
    ''' <summary>
    ''' The link fonts and colours style nodes whose executable has an STRL name (SetNameHasSTRL).
    ''' BoldFont and LinkBoldFont are used only by HighlightExec.
    ''' </summary>
    Private LinkFont As Font
    Private LinkBoldFont As Font
    Private LinkColor As Color
    Private LinkDisabledColor As Color
    Private BoldFont As Font
    ''' <summary>
    ''' This default is replaced in Initialize by a colour computed from the control's own fore and
    ''' back colours.
    ''' </summary>
    Private DisabledColor As Color = SystemColors.GrayText
    ''' <summary>
    ''' Backing field for Editable. Only the property setter also updates the toolbar and drop
    ''' permission, so assign through the property.
    ''' </summary>
    Private bEditable As Boolean

    ''' <summary>
    ''' Must run once before Reload. It stores the data source, builds the fonts and dimmed colours
    ''' that RefreshNodeFont uses, and switches the tree to owner-drawn text.
    ''' </summary>
    Public Sub Initialize(ByVal data As StpData)
        oStp = data
        bUpdating = False
        treeVals.ShowNodeToolTips = True
        treeVals.ImageList = Icons.GetList

        'Just like the treeview in the step analysis tab, only
        'execs with setup strl/retract/connect codes should be blue. Note it now by setting it up to blue
        LinkFont = New Font(Me.Font, FontStyle.Underline)
        LinkBoldFont = New Font(Me.Font, FontStyle.Bold Or FontStyle.Underline)
        LinkColor = Color.Blue
        ' The dimmed link colour is derived from blue against the current background, so a
        ' disabled STRL node still reads as a link but greyed.
        LinkDisabledColor = Utilities.GetInactiveTextColor(LinkColor, Me.BackColor)
        BoldFont = New Font(Me.Font, FontStyle.Bold)
        DisabledColor = Utilities.GetInactiveTextColor(Me.ForeColor, Me.BackColor)

        ' Under OwnerDrawText, node text is painted by the shared Utilities routine wired up on
        ' the next line, while icons and lines are still drawn by the TreeView.
        treeVals.DrawMode = TreeViewDrawMode.OwnerDrawText
        AddHandler treeVals.DrawNode, AddressOf Utilities.DrawTreeNodeTextWithProperHighlight

        ' Setting through the property, not the field, so the toolbar buttons and drag-drop start
        ' out locked.
        Editable = False
    End Sub

    ''' <summary>
    ''' A feed change from another sender rebuilds the tree. Tooltips are cleared in every case,
    ''' because each tooltip caches times that a feed change makes stale.
    ''' </summary>
    Private Sub StpDataFeedChange(ByVal sender As Object) Handles oStp.FeedChange
        If sender IsNot Me Then Reload()
        ClearAllTips()
    End Sub

    ''' <summary>
    ''' Skips the rebuild when this control raised the event itself, since it has already updated
    ''' its own nodes.
    ''' </summary>
    Private Sub StpDataReload(ByVal sender As Object) Handles oStp.ExecReload, oStp.FileLoaded
        If sender IsNot Me Then Reload()
    End Sub

    ''' <summary>
    ''' Rebuilds every node from the data. bUpdating stays True for the whole rebuild, so the
    ''' selection and check changes made here raise no Select events and write nothing back.
    ''' BeginUpdate/EndUpdate keeps the tree from repainting for each inserted node.
    ''' </summary>
    Public Sub Reload()
        bUpdating = True
        treeVals.BeginUpdate()
        treeVals.Nodes.Clear()
        ' The single root node is the project. The main workplan and everything below it are
        ' inserted under it recursively.
        Dim nRoot As TreeNode = TreeInsertProject(oStp.oApt.GetCurrentProject, oStp.oFind.GetProjectName)
        TreeInsertExec(oStp.oFind.GetMainWorkplan(), nRoot)

        treeVals.SelectedNode = nRoot
        nRoot.Expand()
        ' FirstNode here is the main workplan inserted just above, so it is opened one level by
        ' default.
        nRoot.FirstNode.Expand()
        ' Sets Checked on every node from the export enable state even while check boxes are
        ' hidden, so they are correct when the user turns them on.
        RefreshAllCheckboxes(nRoot)

        treeVals.EndUpdate()
        bUpdating = False
    End Sub

    ''' <summary>
    ''' Locks or unlocks structural editing. The setter enables drop, move and delete, swaps the
    ''' lock icon and tooltip, and greys the New drop-down. Popup delete and add entries read this
    ''' value when the menu opens.
    ''' </summary>
    Public Property Editable() As Boolean
        Get
            Return bEditable
        End Get
        Set(ByVal value As Boolean)
            bEditable = value
            treeVals.AllowDrop = bEditable
            tb_up.Enabled = bEditable
            tb_down.Enabled = bEditable
            tb_delete.Enabled = bEditable

            If bEditable Then
                tb_editable.Image = My.Resources.icon_editable
                tb_editable.ToolTipText = "Click to lock project and prevent editing"
                tb_new.ForeColor = SystemColors.ControlText
                tb_new.Image = My.Resources.icon_ops_new
            Else
                tb_editable.Image = My.Resources.icon_editlock
                tb_editable.ToolTipText = "Click to unlock project and allow editing"
                tb_new.ForeColor = SystemColors.GrayText
                tb_new.Image = My.Resources.icon_ops_newoff
            End If

            ' Each entry under the New drop-down is enabled or disabled along with the rest of the
            ' editing tools.
            Dim i As ToolStripItem
            For Each i In tb_new.DropDownItems
                i.Enabled = bEditable
            Next
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the displayed label from the data according to the tag. Project nodes show the
    ''' project name, display-message and extended NC function nodes show their text, other NC
    ''' functions show their type name, and everything else uses Utilities.ExecAsString.
    ''' </summary>
    Private Sub RefreshNodeText(ByVal n As TreeNode)
        Dim id As Integer = Utilities.EntityStringToNumber(n.Name)
        If CStr(n.Tag) = "PROJECT" Then
            n.Text = oStp.oFind.GetProjectName
        ElseIf CStr(n.Tag) = "DISPLAY_MESSAGE" Then
            n.Text = oStp.oFind.GetFunctionDisplayMessage(id)
        ElseIf CStr(n.Tag) = "EXTENDED_NC_FUNCTION" Then
            n.Text = oStp.oFind.GetFunctionExtendedNcDescription(id)
        ElseIf oStp.oFind.IsNcFunction(id) Then
            n.Text = oStp.oFind.GetExecutableType(id)
        Else
            n.Text = Utilities.ExecAsString(oStp, id)
        End If
    End Sub

    ''' <summary>
    ''' Picks the icon from the tag and the expanded state. Workplan nodes are also retagged here
    ''' whenever the data says a setup was added or removed, so later collapse and expand handlers
    ''' pick the right icon pair.
    ''' </summary>
    Private Sub RefreshNodeIcon(ByVal n As TreeNode)
        Dim id As Integer = Utilities.EntityStringToNumber(n.Name)
        Dim nIcon As Integer
        If CStr(n.Tag) = "WORKPLAN" Then
            If oStp.oFind.IsWorkplanWithSetup(id) Then
                ' Workplans with a setup use the pair 53/54 and plain workplans 1/2; the second
                ' number of each pair is used while the node is expanded.
                nIcon = CInt(IIf(n.IsExpanded, 54, 53))
                n.Tag = "WORKPLAN_WITH_SETUP"
            Else
                nIcon = CInt(IIf(n.IsExpanded, 2, 1))
            End If
            n.ImageIndex = nIcon
            n.SelectedImageIndex = nIcon
        ElseIf CStr(n.Tag) = "WORKPLAN_WITH_SETUP" Then
            If Not CBool(oStp.oFind.IsWorkplanWithSetup(id)) Then
                nIcon = CInt(IIf(n.IsExpanded, 2, 1))
                n.Tag = "WORKPLAN"
            Else
                nIcon = CInt(IIf(n.IsExpanded, 54, 53))
            End If
            n.ImageIndex = nIcon
            n.SelectedImageIndex = nIcon
        ElseIf CStr(n.Tag) = "WORKINGSTEP" Then
            nIcon = 14
            ' A workingstep whose label contains "drill" gets icon 12 instead of 14;
            ' TreeInsertWorkingstep makes the same choice.
            If InStr(n.Text, "drill") Then nIcon = 12
            n.ImageIndex = nIcon
            n.SelectedImageIndex = nIcon
        ElseIf CStr(n.Tag) = "PROBING" Then
            n.ImageIndex = 11
            n.SelectedImageIndex = 11
        Else
            n.ImageIndex = 10
            n.SelectedImageIndex = 10
        End If
    End Sub

    ''' <summary>
    ''' Sets colour and font from two independent facts: whether the executable is enabled for CNC
    ''' export, and whether it has an STRL name. The project node and id 0 count as enabled. STRL
    ''' nodes get the blue underlined link style, others the control's font; disabled nodes use the
    ''' matching dimmed colour.
    ''' </summary>
    Private Sub RefreshNodeFont(ByVal n As TreeNode)
        Dim id As Integer = Utilities.EntityStringToNumber(n.Name)
        Dim bEnable As Boolean = True
        If CStr(n.Tag) <> "PROJECT" And id <> 0 Then
            bEnable = oStp.oApt.GetCNCexportExecIsEnabled(id)
        End If

        If oStp.oApt.SetNameHasSTRL(id) Then
            n.ForeColor = CType(IIf(bEnable, LinkColor, LinkDisabledColor), Color)
            n.NodeFont = LinkFont
        Else
            n.ForeColor = CType(IIf(bEnable, Me.ForeColor, DisabledColor), Color)
            n.NodeFont = Me.Font
        End If
    End Sub

    ''' <summary>
    ''' The project node takes key "#" plus the project id and falls back to the label "Project"
    ''' when the name is empty. It is tagged "PROJECT", which every other method checks to exclude
    ''' it from exec operations.
    ''' </summary>
    Private Function TreeInsertProject(ByVal nID As Integer, ByVal strName As String) As TreeNode
        Dim strKey = "#" & nID
        If strName = "" Then strName = "Project"
        TreeInsertProject = treeVals.Nodes.Add(strKey, strName, 7, 7)
        TreeInsertProject.Tag = "PROJECT"
    End Function

    ''' <summary>
    ''' Routes one executable to the insert method for its kind and returns the new node, or Nothing
    ''' for id 0 or a hidden NC function. FREEFORM_OPERATION and any unrecognised type that is not
    ''' an NC function are both shown as workingsteps.
    ''' </summary>
    Private Function TreeInsertExec(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        If nID = 0 Then Return Nothing

        Dim strType As String = oStp.oFind.GetExecutableType(nID)
        If (strType = "WORKPLAN") Then
            Return TreeInsertWorkplan(nID, oParent)
        ElseIf strType = "SELECTIVE" Then
            Return TreeInsertSelect(nID, oParent)
        ElseIf strType = "FREEFORM_OPERATION" Then
            Return TreeInsertWorkingstep(nID, oParent)
        ElseIf strType = "WORKPIECE_PROBING" Then
            Return TreeInsertProbing(nID, oParent)
        ElseIf oStp.oFind.IsNcFunction(nID) Then
            Return TreeInsertFunction(nID, oParent)
        Else
            Return TreeInsertWorkingstep(nID, oParent)
        End If
    End Function

    ''' <summary>
    ''' Adds a workplan node under oParent, or at the tree root when oParent is Nothing. It then
    ''' recurses into every nested executable in data order, so a node's children match the data
    ''' apart from hidden NC functions.
    ''' </summary>
    Private Function TreeInsertWorkplan(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        Dim nodes As TreeNodeCollection = treeVals.Nodes
        Dim strKey As String = "#" & nID
        Dim strName As String = Utilities.ExecAsString(oStp, nID)
        If Not oParent Is Nothing Then
            nodes = oParent.Nodes
        End If
        Dim nImg As Integer = 1
        Dim strTag As String = "WORKPLAN"
        ' A workplan with a setup gets the "WORKPLAN_WITH_SETUP" tag and its own icon. Code that
        ' accepts containers tests for both workplan tags.
        If oStp.oFind.IsWorkplanWithSetup(nID) Then
            nImg = 53
            strTag = "WORKPLAN_WITH_SETUP"
        End If
        Dim nTreeItem As TreeNode = nodes.Add(strKey, strName, nImg, nImg)
        nTreeItem.Tag = strTag

        Dim i As Integer
        ' The children are added before RefreshNodeFont runs on the parent. Nested nodes that come
        ' back as Nothing, such as hidden NC functions, simply leave no entry.
        For i = 0 To oStp.oFind.GetNestedExecutableCount(nID) - 1
            TreeInsertExec(oStp.oFind.GetNestedExecutableNext(nID, i), nTreeItem)
        Next
        RefreshNodeFont(nTreeItem)
        Return nTreeItem
    End Function

    ''' <summary>
    ''' Same as TreeInsertWorkplan but tagged "SELECTIVE" with icon 4. The tag matters for the
    ''' one-checked-child rule in CheckAllNested and CheckAllParents.
    ''' </summary>
    Private Function TreeInsertSelect(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        Dim nodes As TreeNodeCollection = treeVals.Nodes
        Dim strKey As String = "#" & nID
        Dim strName As String = Utilities.ExecAsString(oStp, nID)
        If Not oParent Is Nothing Then
            nodes = oParent.Nodes
        End If
        Dim nTreeItem As TreeNode = nodes.Add(strKey, strName, 4, 4)
        nTreeItem.Tag = "SELECTIVE"

        Dim i As Integer
        For i = 0 To oStp.oFind.GetNestedExecutableCount(nID) - 1
            TreeInsertExec(oStp.oFind.GetNestedExecutableNext(nID, i), nTreeItem)
        Next
        RefreshNodeFont(nTreeItem)
        Return nTreeItem
    End Function

    ''' <summary>
    ''' Leaf node for a workingstep or any executable the dispatcher does not otherwise place. It
    ''' has no children, and the "drill" icon rule matches RefreshNodeIcon.
    ''' </summary>
    Private Function TreeInsertWorkingstep(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        Dim nodes As TreeNodeCollection = treeVals.Nodes
        Dim strKey As String = "#" & nID
        Dim strName As String = Utilities.ExecAsString(oStp, nID)
        Dim nImg As Integer = 14
        If Not oParent Is Nothing Then
            nodes = oParent.Nodes
        End If
        If InStr(strName, "drill") Then nImg = 12
        Dim nTreeItem As TreeNode = nodes.Add(strKey, strName, nImg, nImg)
        nTreeItem.Tag = "WORKINGSTEP"
        RefreshNodeFont(nTreeItem)
        Return nTreeItem
    End Function

    ''' <summary>
    ''' Probing nodes are coloured by the tolerance grade from oTol. Red and yellow grades are also
    ''' drawn bold, green keeps the normal font, and any other grade leaves the default colour.
    ''' </summary>
    Private Function TreeInsertProbing(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        Dim nodes As TreeNodeCollection = treeVals.Nodes
        Dim strKey As String = "#" & nID
        Dim strName As String = Utilities.ExecAsString(oStp, nID)
        If Not oParent Is Nothing Then
            nodes = oParent.Nodes
        End If
        TreeInsertProbing = nodes.Add(strKey, strName, 11, 11)
        TreeInsertProbing.Tag = "PROBING"
        Dim strProbeGrade As String = oStp.oTol.GetProbeGrade(nID)
        If strProbeGrade = "tolerance red" Then
            TreeInsertProbing.ForeColor = Color.Red
            TreeInsertProbing.NodeFont = New Font(Me.Font, FontStyle.Bold)
        ElseIf strProbeGrade = "tolerance yellow" Then
            TreeInsertProbing.ForeColor = Color.Yellow
            TreeInsertProbing.NodeFont = New Font(Me.Font, FontStyle.Bold)
        ElseIf strProbeGrade = "tolerance green" Then
            TreeInsertProbing.ForeColor = Color.Green
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing without touching the tree when NC functions are hidden. Otherwise the node
    ''' starts with empty text because its label comes from RefreshNodeText.
    ''' </summary>
    Private Function TreeInsertFunction(ByVal nID As Integer, ByVal oParent As TreeNode) As TreeNode
        If Not ShowNCFuncs Then Return Nothing
        Dim nodes As TreeNodeCollection = treeVals.Nodes
        Dim strKey As String = "#" & nID
        If Not oParent Is Nothing Then
            nodes = oParent.Nodes
        End If
        TreeInsertFunction = nodes.Add(strKey, "", 10, 10)
        ' The tag is the executable's type string, e.g. "DISPLAY_MESSAGE" or
        ' "EXTENDED_NC_FUNCTION". RefreshNodeText relies on those values to choose the label.
        TreeInsertFunction.Tag = oStp.oFind.GetExecutableType(nID)
        RefreshNodeText(TreeInsertFunction)
        RefreshNodeFont(TreeInsertFunction)
    End Function

    ''' <summary>
    ''' Switches containers to their collapsed icon before collapsing; other tags keep their icon.
    ''' TreeBeforeExpand is the mirror, and RefreshNodeIcon uses the same pairs.
    ''' </summary>
    Private Sub TreeBeforeCollapse(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles treeVals.BeforeCollapse
        Dim strTag As String = CStr(e.Node.Tag)
        If strTag = "WORKPLAN" Then
            e.Node.ImageIndex = 1
            e.Node.SelectedImageIndex = 1
        ElseIf strTag = "WORKPLAN_WITH_SETUP" Then
            e.Node.ImageIndex = 53
            e.Node.SelectedImageIndex = 53
        ElseIf strTag = "SELECTIVE" Then
            e.Node.ImageIndex = 4
            e.Node.SelectedImageIndex = 4
        End If
    End Sub

    ''' <summary>
    ''' Switches containers to their expanded icon (2, 54 or 5) before expanding.
    ''' </summary>
    Private Sub TreeBeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles treeVals.BeforeExpand
        Dim strTag As String = CStr(e.Node.Tag)
        If strTag = "WORKPLAN" Then
            e.Node.ImageIndex = 2
            e.Node.SelectedImageIndex = 2
        ElseIf strTag = "WORKPLAN_WITH_SETUP" Then
            e.Node.ImageIndex = 54
            e.Node.SelectedImageIndex = 54
        ElseIf strTag = "SELECTIVE" Then
            e.Node.ImageIndex = 5
            e.Node.SelectedImageIndex = 5
        End If
    End Sub

    Private Sub TreeAfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles treeVals.AfterSelect
        NotifySelected()
    End Sub

    ''' <summary>
    ''' The control can miss selection changes while hidden because NotifySelected returns early
    ''' then, so the current selection is re-announced when it becomes visible.
    ''' </summary>
    Private Sub DoVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If CType(sender, UserControl).Visible Then
            RaiseEvent ShowingTree(Me)
            NotifySelected()
        End If
    End Sub

    ''' <summary>
    ''' Raises exactly one of the three Select events for the current selection. The project node
    ''' maps to SelectProject and any other node to SelectExec with its id.
    ''' </summary>
    Public Sub NotifySelected()
        If bUpdating Or Not Me.Visible Then Exit Sub

        If treeVals.SelectedNode Is Nothing Then
            RaiseEvent SelectNone(Me)
        Else
            Dim n As TreeNode = treeVals.SelectedNode
            Select Case CStr(n.Tag)
                Case "PROJECT"
                    RaiseEvent SelectProject(Me)
                Case Else
                    RaiseEvent SelectExec(Me, Utilities.EntityStringToNumber(n.Name))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Moves the selection forward to the next workingstep that is enabled for export and has at
    ''' least one tool path, returning False if none follows. Candidates are visited depth first:
    ''' first child, else next sibling, else the next sibling of the nearest ancestor that has one.
    ''' Executables that fail the tests are stepped through, and their children are searched too.
    ''' </summary>
    Public Function NextWorkingstep() As Boolean
        Dim n As TreeNode = treeVals.SelectedNode
        Dim nn As TreeNode = Nothing
        Dim id As Integer
        While Not n Is Nothing
            nn = n.FirstNode
            ' Climbs until some level has a next sibling. For selected S with no children or
            ' siblings and parent P with next sibling Q, the loop sets n = P and then nn = Q.
            While nn Is Nothing And Not n Is Nothing
                nn = n.NextNode
                If nn Is Nothing Then n = n.Parent
            End While

            If nn Is Nothing Then Return False

            id = Utilities.EntityStringToNumber(nn.Name)
            If id <> 0 Then
                ' Only nodes that pass all three tests (workingstep, export enabled, path count
                ' above zero) are selected. Anything else becomes the new starting point, so its
                ' subtree is searched next.
                If oStp.oFind.IsWorkingstep(id) Then
                    If oStp.oApt.GetCNCexportExecIsEnabled(id) Then
                        If oStp.oFind.GetWorkingstepPathCount(id) > 0 Then
                            nn.EnsureVisible()
                            treeVals.SelectedNode = nn
                            Return True
                        End If
                    End If
                End If
            End If
            n = nn
        End While

        Return False
    End Function

    ''' <summary>
    ''' Backward counterpart of NextWorkingstep using the same three tests. It tries the current
    ''' node's last child first, then its previous sibling, then the previous sibling of the nearest
    ''' ancestor that has one, and returns False when the walk runs out.
    ''' </summary>
    Public Function PrevWorkingstep() As Boolean
        Dim n As TreeNode = treeVals.SelectedNode
        Dim nn As TreeNode = Nothing
        Dim id As Integer
        While Not n Is Nothing
            nn = n.LastNode
            While nn Is Nothing And Not n Is Nothing
                nn = n.PrevNode
                If nn Is Nothing Then n = n.Parent
            End While

            If nn Is Nothing Then Return False

            id = Utilities.EntityStringToNumber(nn.Name)
            If id <> 0 Then
                If oStp.oFind.IsWorkingstep(id) Then
                    If oStp.oApt.GetCNCexportExecIsEnabled(id) Then
                        If oStp.oFind.GetWorkingstepPathCount(id) > 0 Then
                            nn.EnsureVisible()
                            treeVals.SelectedNode = nn
                            Return True
                        End If
                    End If
                End If
            End If
            n = nn
        End While

        Return False
    End Function

    ''' <summary>
    ''' Scrolls to and selects the node for nID. Selecting fires AfterSelect and so NotifySelected;
    ''' an id not in the tree changes nothing.
    ''' </summary>
    Public Sub ShowExec(ByVal nID As Integer)
        Dim ti As TreeNode = FindExec(nID)
        If Not ti Is Nothing Then
            ti.EnsureVisible()
            treeVals.SelectedNode = ti
        End If
    End Sub

    ''' <summary>
    ''' Finds the first node keyed "#"+nID anywhere in the tree. When Find returns an empty array,
    ''' the (0) index throws and the handler turns that into Nothing; id 0 is rejected before
    ''' searching.
    ''' </summary>
    Public Function FindExec(ByVal nID As Integer) As TreeNode
        If nID = 0 Then Return Nothing
        Try
            Dim strKey As String = "#" & nID
            Return treeVals.Nodes.Find(strKey, True)(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of the node's direct parent, or 0 when the node is missing or sits directly
    ''' under the project.
    ''' </summary>
    Public Function FindExecWorkplanID(ByVal nID As Integer) As Integer
        Dim n As TreeNode = FindExec(nID)
        If n Is Nothing Then Return 0
        n = n.Parent
        If n Is Nothing OrElse CStr(n.Tag) = "PROJECT" Then Return 0
        Return Utilities.EntityStringToNumber(n.Name)
    End Function

    ''' <summary>
    ''' Makes every node for nID bold, or bold-underlined for STRL executables, and expands all its
    ''' ancestors so it is visible. ClearHighlight undoes the font through RefreshNodeFont.
    ''' </summary>
    Public Sub HighlightExec(ByVal nID As Integer)
        Dim strKey As String = "#" & nID
        Dim font As Font
        font = BoldFont
        If oStp.oApt.SetNameHasSTRL(nID) Then
            font = LinkBoldFont
        End If
        For Each n As TreeNode In treeVals.Nodes.Find(strKey, True)
            n.NodeFont = font
            ' Trailing spaces are trimmed before the padding is added, so highlighting the same
            ' node twice leaves one padding, not two.
            n.Text = n.Text.TrimEnd()
            n.Text &= "     "
            Dim nn As TreeNode = n
            While nn IsNot Nothing
                If Not nn.IsExpanded Then nn.Expand()
                nn = nn.Parent
            End While
        Next
    End Sub

    ''' <summary>
    ''' Clears any previous highlight, then highlights each workingstep that the data lists for the
    ''' technology; id 0 just clears. It runs inside BeginUpdate/EndUpdate, then repaints and keeps
    ''' the selection scrolled into view.
    ''' </summary>
    Public Sub HighlightTechnology(ByVal tech_id As Long)
        treeVals.BeginUpdate()
        ClearHighlight()

        If tech_id <> 0 Then
            Dim i, nID As Integer
            For i = 0 To oStp.oFind.GetTechnologyWorkingstepCount(CInt(tech_id)) - 1
                nID = oStp.oFind.GetTechnologyWorkingstepNext(CInt(tech_id), i)
                HighlightExec(nID)
            Next
        End If

        If Not treeVals.SelectedNode Is Nothing Then treeVals.SelectedNode.EnsureVisible()
        treeVals.EndUpdate()
        treeVals.Refresh()
    End Sub

    ''' <summary>
    ''' Resets the font and colour of every node from the data. This is recursive because
    ''' highlighted nodes can be at any depth.
    ''' </summary>
    Public Sub ClearHighlight()
        For Each n As TreeNode In treeVals.Nodes
            ClearHighlightRecursive(n)
        Next
    End Sub

    Private Sub ClearHighlightRecursive(ByVal tv As TreeNode)
        RefreshNodeFont(tv)
        For Each n As TreeNode In tv.Nodes
            ClearHighlightRecursive(n)
        Next
    End Sub

    ''' <summary>
    ''' Selects the first node, in tree order, that FindNestedWS accepts; with no match the
    ''' selection stays unchanged.
    ''' </summary>
    Public Sub OpenFirstSignificantWorkingstep()
        For Each n As TreeNode In treeVals.Nodes
            Dim nn As TreeNode = FindNestedWS(n)
            If Not nn Is Nothing Then
                nn.EnsureVisible()
                treeVals.SelectedNode = nn
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Depth-first search for a workingstep that is export enabled and has at least one path. A
    ''' disabled executable prunes its whole subtree, so nothing under a disabled workplan is
    ''' chosen.
    ''' </summary>
    Private Function FindNestedWS(ByVal n As TreeNode) As TreeNode
        Dim id As Integer = Utilities.EntityStringToNumber(n.Name)
        ' The project node, or any node whose Name gives id 0, is not checked itself but its
        ' children are searched.
        If id = 0 OrElse CStr(n.Tag) = "PROJECT" Then
            For Each ns As TreeNode In n.Nodes
                Dim nn As TreeNode = FindNestedWS(ns)
                If Not nn Is Nothing Then Return nn
            Next
            Return Nothing
        End If

        If Not CBool(oStp.oApt.GetCNCexportExecIsEnabled(id)) Then Return Nothing
        If oStp.oFind.IsWorkingstep(id) Then
            If oStp.oFind.GetWorkingstepPathCount(id) > 0 Then
                Return n
            End If
        End If

        For Each ns As TreeNode In n.Nodes
            Dim nn As TreeNode = FindNestedWS(ns)
            If Not nn Is Nothing Then Return nn
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the selected executable's id, or 0 when nothing or the project is selected. Many
    ''' menu and toolbar handlers treat 0 as "do nothing".
    ''' </summary>
    Public Function SelectedExec() As Integer
        Dim n As TreeNode = treeVals.SelectedNode
        If n Is Nothing Then Return 0
        If CStr(n.Tag) = "PROJECT" Then Return 0
        Return Utilities.EntityStringToNumber(n.Name)
    End Function

    Public Function SelectedExecWorkplan() As Integer
        Return WorkplanForNode(treeVals.SelectedNode)
    End Function

    ''' <summary>
    ''' Walks upward from the node's parent to the nearest workplan or selective ancestor and
    ''' returns its id. Reaching the project node or the top gives 0, and the node itself is never
    ''' returned even if it is a workplan.
    ''' </summary>
    Public Function WorkplanForNode(ByVal n As TreeNode) As Integer
        If n Is Nothing Then Return 0
        n = n.Parent
        While n IsNot Nothing
            Dim strTag As String = CStr(n.Tag)
            If strTag = "PROJECT" Then
                Return 0
            ElseIf strTag = "WORKPLAN" OrElse strTag = "WORKPLAN_WITH_SETUP" OrElse strTag = "SELECTIVE" Then
                Return Utilities.EntityStringToNumber(n.Name)
            End If
            n = n.Parent
        End While

        Return 0
    End Function

    Public Function SelectedNode() As TreeNode
        Return treeVals.SelectedNode
    End Function

    ''' <summary>
    ''' Picks a starting selection only when none exists, so an existing selection is kept.
    ''' </summary>
    Public Sub ShowDefault()
        If treeVals.SelectedNode Is Nothing Then
            OpenFirstSignificantWorkingstep()
        End If
    End Sub

#End Region

#Region "Drag and Drop"

    ''' <summary>
    ''' Starts a move drag for any node except the project, which cannot be moved.
    ''' </summary>
    Private Sub Tree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeVals.ItemDrag
        If e.Item Is Nothing Then Exit Sub
        Dim n As TreeNode = CType(e.Item, TreeNode)
        Select Case CStr(n.Tag)
            Case "PROJECT"
            Case Else
                DoDragDrop(e.Item, DragDropEffects.Move)
        End Select
    End Sub

    ''' <summary>
    ''' Accepts only TreeNodes that belong to this same tree; anything else shows the no-drop
    ''' cursor.
    ''' </summary>
    Private Sub Tree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeVals.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim n As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            If n.TreeView Is treeVals Then
                e.Effect = DragDropEffects.Move
                Exit Sub
            End If
        End If
        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' Effect starts at None and is set to Move only over a non-project node of this tree. The same
    ''' pass starts or stops auto-scroll and moves the hover highlight.
    ''' </summary>
    Private Sub Tree_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles treeVals.DragOver
        e.Effect = DragDropEffects.None

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim tv As TreeView = CType(sender, TreeView)
            Dim pt As Point = tv.PointToClient(New Point(e.X, e.Y))
            Dim target As TreeNode = CType(sender, TreeView).GetNodeAt(pt)

            'Scroll the tree view if the user is dragging within the top or bottom partial items
            If (pt.Y <= treeVals.Font.Height \ 2) Then
                ' Direction 0 scrolls up and 1 down, read by the timer tick through ScrollControl.
                ' The scroll band is half a font height at each edge.
                ddScrollDirection = 0
                scrollTimer.Enabled = True
            ElseIf (pt.Y >= treeVals.ClientSize.Height - (treeVals.Font.Height \ 2)) Then
                ddScrollDirection = 1
                scrollTimer.Enabled = True
            Else
                scrollTimer.Enabled = False
            End If

            ' The project node cannot take a drop, so hovering it clears the highlight and leaves
            ' the effect None.
            If target IsNot Nothing AndAlso target.TreeView Is treeVals Then
                Select Case CStr(target.Tag)
                    Case "PROJECT"
                        HoverHighlight(Nothing)
                    Case Else
                        HoverHighlight(target)
                        e.Effect = DragDropEffects.Move
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Performs the move in the data first with ExecutableMoveAfter, then mirrors it by moving the
    ''' same TreeNode object. Dropping onto a container makes the dragged item its first child;
    ''' dropping onto any other node places it right after that node under the same parent.
    ''' </summary>
    Public Sub Tree_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles treeVals.DragDrop
        scrollTimer.Enabled = False
        HoverHighlight(Nothing)
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim tv As TreeView = CType(sender, TreeView)
            Dim pt As Point = tv.PointToClient(New Point(e.X, e.Y))
            Dim target As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
            Dim dropped As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' Drops on empty space, on the dragged node itself, from another tree, or on a root
            ' node are all ignored.
            If target Is Nothing Then Exit Sub
            If target Is dropped Then Exit Sub
            If target.TreeView IsNot dropped.TreeView Then Exit Sub
            If target.Parent Is Nothing Then Exit Sub

            Dim nDrop As Integer = Utilities.EntityStringToNumber(dropped.Name)
            If nDrop = 0 Then Exit Sub

            Select Case CStr(target.Tag)
                Case "PROJECT"
                    Exit Sub
                ' Position -1 in ExecutableMoveAfter goes with inserting the node at index 0
                ' below, so the dropped item becomes the container's first child.
                Case "WORKPLAN", "WORKPLAN_WITH_SETUP", "SELECTIVE"
                    Dim nWPDrop As Integer = Utilities.EntityStringToNumber(target.Name)
                    oStp.oApt.ExecutableMoveAfter(nDrop, -1, nWPDrop)
                    oStp.Changed()
                    dropped.Remove()
                    target.Nodes.Insert(0, dropped)
                    target.Expand()
                Case Else
                    ' For a non-container target the destination container is the target's parent.
                    ' Drops whose parent is not a workplan in the data, for example a selective,
                    ' are refused.
                    Dim nTarget As Integer = Utilities.EntityStringToNumber(target.Parent.Name)
                    Dim nWPTarget As Integer = CInt(nTarget)
                    If Not CBool(oStp.oFind.IsWorkplan(nWPTarget)) Then Exit Sub
                    Dim nIndex As Integer = target.Index
                    ' The data position is found through FindStpIndex rather than target.Index
                    ' because hidden NC function nodes can make the two differ.
                    Dim nTargetStib As Integer = FindStpIndex(nWPTarget, Utilities.EntityStringToNumber(target.Name))

                    'if the target and the "drop location" have the same parent, remove the ws first then add it to the specified location
                    If (target.Parent Is dropped.Parent) Then
                        If target.Index > dropped.Index Then 'dropping the item below it's original location
                            'insert after the item above it, should be the same as inserting before the target
                            nIndex -= 1
                            nTargetStib -= 1
                        End If
                    End If

                    ' Worked example with siblings at tree indexes 0 to 3: dragging index 1 onto
                    ' index 3 lowers nIndex to 2. After Remove the target is at 2, and inserting
                    ' at 3 lands right after it. Dragging index 3 onto index 1 needs no
                    ' adjustment: nIndex stays 1 and the insert at 2 follows the target.
                    oStp.oApt.ExecutableMoveAfter(nDrop, nTargetStib, nWPTarget)
                    oStp.Changed()
                    dropped.Remove()
                    target.Parent.Nodes.Insert(nIndex + 1, dropped)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns the position of nExec among nWP's nested executables. When it is not found the loop
    ''' runs to completion and the result equals the count, e.g. 3 for a workplan with three
    ''' children.
    ''' </summary>
    Private Function FindStpIndex(ByVal nWP As Integer, ByVal nExec As Integer) As Integer
        Dim i As Integer
        For i = 0 To oStp.oFind.GetNestedExecutableCount(nWP) - 1
            If nExec = oStp.oFind.GetNestedExecutableNext(nWP, i) Then Exit For
        Next
        FindStpIndex = i
    End Function


    ''' <summary>
    ''' Win32 SendMessage, used only by ScrollControl to scroll the tree during a drag.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer
    ''' <summary>
    ''' Drag state: the node currently shown as the drop target, its colours from before
    ''' highlighting, and the auto-scroll direction.
    ''' </summary>
    Private ddHoverNode As TreeNode
    Private ddOrigBack As Color
    Private ddOrigFore As Color
    Private ddScrollDirection As Integer

    ''' <summary>
    ''' Leaving the tree mid-drag stops auto-scroll and restores the hovered node's colours.
    ''' </summary>
    Private Sub treeVals_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeVals.DragLeave
        scrollTimer.Enabled = False
        HoverHighlight(Nothing)
    End Sub

    ''' <summary>
    ''' Moves the highlight from the previous hover node to n, restoring the old node's saved
    ''' colours first. It returns early when n is already highlighted, so the colours saved on the
    ''' first hover are not overwritten with highlight colours. Passing Nothing just clears it.
    ''' </summary>
    Private Sub HoverHighlight(ByVal n As TreeNode)
        If n Is ddHoverNode Then Exit Sub
        treeVals.BeginUpdate()
        If ddHoverNode IsNot Nothing Then
            ddHoverNode.BackColor = ddOrigBack
            ddHoverNode.ForeColor = ddOrigFore
        End If
        If n IsNot Nothing Then
            ddOrigBack = n.BackColor
            ddOrigFore = n.ForeColor
            n.BackColor = SystemColors.Highlight
            n.ForeColor = SystemColors.HighlightText
        End If
        ddHoverNode = n
        treeVals.EndUpdate()
    End Sub

    ''' <summary>
    ''' Each tick scrolls one step in the direction set by Tree_DragOver while the pointer stays in
    ''' an edge band.
    ''' </summary>
    Private Sub tmrLVScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles scrollTimer.Tick
        ScrollControl(treeVals, ddScrollDirection)
    End Sub

    Private Sub ScrollControl(ByVal objControl As Control, ByRef intDirection As Integer)
        'Use 0 for Up and 1 for Down
        Const ciScrollWM_VSCROLL As Int32 = 277
        ' Sends a vertical scroll message to the control's window with the direction as wParam.
        SendMessage(objControl.Handle.ToInt32, ciScrollWM_VSCROLL, intDirection, vbNull)
    End Sub

#End Region

#Region "Tool Tips"

    ''' <summary>
    ''' Right-click both selects the node under the pointer and builds a context menu suited to its
    ''' kind. Every item is hidden first, then only the relevant ones are shown.
    ''' </summary>
    Private Sub Tree_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles treeVals.MouseDown 'right button
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextNode = treeVals.GetNodeAt(e.Location)

            For Each oItem As ToolStripItem In mnu_pop.Items
                oItem.Visible = False
            Next
            ' The check-box mode and NC function toggles are shown whether or not a node was hit.
            pop_enablemode.Visible = True
            pop_ncfuncs.Visible = True

            If ContextNode Is Nothing Then
                'Then show a general context menu
                mnu_pop.Show(Me, e.Location)
            Else
                ' Selecting the node fires AfterSelect, so other views follow the right-click
                ' before the menu opens.
                treeVals.SelectedNode = ContextNode
                Dim nID As Integer = SelectedExec()

                ' Each kind test is guarded by nID <> 0, so for the project node all of them are
                ' False and only the general items appear.
                Dim bIsWorkingstep As Boolean = (nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID))
                Dim bIsWorkplan As Boolean = (nID <> 0 AndAlso oStp.oFind.IsWorkplan(nID))
                Dim bIsSelective As Boolean = (nID <> 0 AndAlso oStp.oFind.IsSelective(nID))
                Dim bHasSTRL As Boolean = (nID <> 0 AndAlso oStp.oApt.SetNameHasSTRL(nID))

                pop_follow_strl.Visible = bHasSTRL

                pop_sep.Visible = True
                ImportToolStripMenuItem.Visible = True
                pop_optimize_feeds.Visible = bIsWorkingstep Or bIsWorkplan Or bIsSelective

                pop_delete.Visible = True
                pop_delete.Enabled = Editable
                pop_properties.Visible = True
                pop_properties.Enabled = True

                ' Workingsteps show feature properties. Properties_Click handles only the project
                ' node and workingsteps.
                pop_properties.Text = CStr(IIf(bIsWorkingstep, "Feature Properties", "Properties"))

                pop_edit_name.Visible = True
                pop_edit_faces.Visible = bIsWorkingstep Or bIsWorkplan
                pop_edit_setup.Visible = bIsWorkplan
                pop_edit_strl.Visible = bIsWorkingstep Or bIsWorkplan

                pop_import_workpieces.Visible = bHasSTRL
                pop_import_workstep.Visible = bHasSTRL
                pop_import_toolparams.Visible = bHasSTRL

                pop_import_csect.Visible = (bIsWorkingstep)
                pop_add_ncfunc.Visible = True
                pop_add_ncfunc.Enabled = Editable
                pop_add_wkplan.Visible = True
                pop_add_wkplan.Enabled = Editable
                pop_to_selective.Visible = bIsWorkplan
                pop_to_workplan.Visible = bIsSelective

                pop_replace_paths.Visible = bIsWorkingstep
                pop_replace_max5.Visible = bIsWorkingstep
                pop_base_feed.Visible = bIsWorkingstep
                pop_workpieceprops.Visible = True
                pop_machparams.Visible = bIsWorkplan
                If bIsWorkingstep Then
                    pop_edit_faces.Text = "Edit Faces ..."
                ElseIf bIsWorkplan Then
                    pop_edit_faces.Text = "Add Faces to All Workingsteps"
                End If
                mnu_pop.Show(Me, e.Location)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks every cached tooltip in the tree so Tree_MouseMove rebuilds each one from current
    ''' data on the next hover.
    ''' </summary>
    Public Sub ClearAllTips()
        For Each n As TreeNode In treeVals.Nodes
            ClearChildTips(n)
        Next
    End Sub

    Private Sub ClearChildTips(ByVal tv As TreeNode)
        tv.ToolTipText = ""
        For Each n As TreeNode In tv.Nodes
            ClearChildTips(n)
        Next
    End Sub

    ''' <summary>
    ''' Clears the tooltip of a node and every ancestor. Parent times include their children's, so
    ''' they go stale together.
    ''' </summary>
    Private Sub ClearParentTips(ByVal tv As TreeNode)
        While tv IsNot Nothing
            tv.ToolTipText = ""
            tv = tv.Parent
        End While
    End Sub

    ''' <summary>
    ''' Builds a node's tooltip only when its text is empty, then caches it in ToolTipText. Anything
    ''' that changes times, distance or STRL must clear the tooltip to see new values.
    ''' </summary>
    Private Sub Tree_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles treeVals.MouseMove
        Dim n As TreeNode = Me.treeVals.GetNodeAt(e.X, e.Y)
        If Not n Is Nothing Then
            If n.ToolTipText = "" Then
                If CStr(n.Tag) = "PROJECT" Then Exit Sub
                Dim nID As Integer = Utilities.EntityStringToNumber(n.Name)
                Dim dTime As Double = oStp.oFind.GetExecutableBaseTime(nID)
                Dim dOptimized As Double = oStp.oFind.GetExecutableOptimizedTime(nID)
                Dim strDistUnit As String = oStp.oFind.GetExecutableDistanceUnit(nID)

                Dim strTip As String = n.Text
                strTip &= vbCrLf
                strTip &= "Base Time: " & Utilities.TimeAsString(dTime)
                ' The optimized time line appears only when it differs from the base time.
                If dTime <> dOptimized Then
                    strTip &= vbCrLf
                    strTip &= "Optimized Time: " & Utilities.TimeAsString(dOptimized)
                End If
                strTip &= vbCrLf
                ' Distance is formatted with "0.##", so 3 shows as "3" and 12.5 as "12.5",
                ' followed by the unit from the data.
                strTip &= "Distance: " & Format(oStp.oFind.GetExecutableDistance(nID), "0.##") & " " & strDistUnit

                If oStp.oApt.SetNameHasSTRL(nID) Then
                    strTip &= vbCrLf
                    strTip &= oStp.oApt.SetNameGetSTRL(nID)
                End If
                n.ToolTipText = strTip
            End If
        End If
    End Sub

#End Region

#Region "Popup Menu Items"

    ''' <summary>
    ''' Flips whether NC functions appear, saves the choice in user settings and rebuilds, since the
    ''' nodes exist only if inserted at load time.
    ''' </summary>
    Private Sub ToggleNCFn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_ncfuncs.Click
        ShowNCFuncs = Not ShowNCFuncs
        UserSettings.SaveBoolean("Settings", "Show NC Functions", ShowNCFuncs)
        Reload()
    End Sub
    ''' <summary>
    ''' The check mark is re-synced from ShowNCFuncs on every paint rather than kept in step by the
    ''' click handler.
    ''' </summary>
    Private Sub ToggleNCFn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pop_ncfuncs.Paint
        pop_ncfuncs.Checked = ShowNCFuncs
    End Sub

    ''' <summary>
    ''' On a workplan, faces within the threshold are added to all its workingsteps directly and
    ''' listeners are notified. On anything else the face manager dialog opens for the selected
    ''' workingstep.
    ''' </summary>
    Private Sub EditFaces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit_faces.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = SelectedExec()
        If oStp.oFind.IsWorkplan(nID) Then
            oStp.oTol.AddFacesWithinThresholdToWorkingstep(nID, -1)
            oStp.NotifyExecChangeFaces(Me, nID)
            NotifySelected()
        Else
            Dim dlg As New DlgFaceManage
            dlg.Initialize(Main.ctlExplore)
            dlg.ManageWorkingstep(SelectedExec())
            dlg.Show(Me)
        End If
    End Sub

    Private Sub EditName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit_name.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        BeginNameEdit(ContextNode)
    End Sub

    ''' <summary>
    ''' Pressing Enter on the selected node starts a rename, like the Edit Name menu item.
    ''' </summary>
    Private Sub Tree_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles treeVals.KeyPress
        If oStp Is Nothing Then Exit Sub
        If e.KeyChar = ChrW(13) Then
            BeginNameEdit(treeVals.SelectedNode)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches on label editing and replaces the label with the raw executable or project name,
    ''' because the normal label can be a composed string. Tree_AfterLabelEdit puts the composed
    ''' label back.
    ''' </summary>
    Private Sub BeginNameEdit(ByVal node As TreeNode)
        If node Is Nothing Then Exit Sub
        treeVals.SelectedNode = node
        treeVals.LabelEdit = True
        Dim strName As String = node.Text
        Dim nID As Integer = Utilities.EntityStringToNumber(node.Name)
        If CStr(node.Tag) = "PROJECT" Then
            strName = oStp.oFind.GetProjectName
        ElseIf nID <> 0 Then
            strName = oStp.oFind.GetExecutableName(nID)
        End If
        ' Text is replaced only when no edit is already running on this node.
        If Not node.IsEditing Then
            node.Text = strName
            node.BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' A non-empty label is stored as the new name and listeners are notified. Then the label is
    ''' rebuilt from the data, and label editing is turned off again until the next BeginNameEdit.
    ''' </summary>
    Private Sub Tree_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeVals.AfterLabelEdit
        'This handles AFTER editing. The sub handler "BeginNameEdit" handles before editing
        Dim bCancel As Boolean
        Dim nID As Integer = Utilities.EntityStringToNumber(e.Node.Name)
        ' A cancelled, Nothing or empty label keeps the old name.
        bCancel = e.CancelEdit OrElse e.Label Is Nothing OrElse e.Label = ""
        If Not bCancel Then
            oStp.oApt.SetName(nID, e.Label)
            oStp.NotifyExecChange(Me, nID)
        End If
        RefreshNodeText(e.Node)
        ' Cancelling stops the tree from keeping the typed text; the label just set by
        ' RefreshNodeText stays instead.
        e.CancelEdit = True
        treeVals.LabelEdit = False
    End Sub

    ''' <summary>
    ''' The project node opens workpiece properties with id 0, and a workingstep opens its process
    ''' feature. Other kinds get a message box.
    ''' </summary>
    Private Sub Properties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_properties.Click
        If ContextNode Is Nothing Then Return
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If CStr(ContextNode.Tag) = "PROJECT" Then
            Dim dlg As New DlgPropsExecWorkpiece
            dlg.Initialize(oStp, 0)
            dlg.ShowDialog(Me.FindForm)
            dlg.Dispose()
        Else
            Dim bIsWorkingstep As Boolean = (nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID))
            If bIsWorkingstep Then
                Dim dlg As New DlgFeatureInfo
                dlg.Initialize(Main.ctlExplore)
                dlg.ManageFeature(oStp.oFind.GetWorkingstepProcessFeature(nID))
                dlg.Show(Me.FindForm)
            Else
                MsgBox("Properties only for workpieces at the moment")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens workpiece properties for the context executable. The project maps to id 0 so the
    ''' dialog works on the project level.
    ''' </summary>
    Private Sub ShowWorkpieceProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_workpieceprops.Click
        If ContextNode Is Nothing Then Return
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If CStr(ContextNode.Tag) = "PROJECT" Then
            nID = 0
        End If
        Dim dlg As New DlgPropsExecWorkpiece
        dlg.Initialize(oStp, nID)
        dlg.ShowDialog(Me.FindForm)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Opens machine parameters for the context executable, using id 0 for the project.
    ''' </summary>
    Private Sub ShowMachineParams_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_machparams.Click
        If ContextNode Is Nothing Then Return
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If CStr(ContextNode.Tag) = "PROJECT" Then
            nID = 0
        End If
        Dim dlg As New DlgMachineParams
        dlg.Initialize(oStp, nID)
        dlg.ShowDialog(Me.FindForm)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Toggles the speed profile flag of a workingstep; other kinds are ignored.
    ''' </summary>
    Private Sub Basefeed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_base_feed.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID) Then
            Dim bOldVal As Boolean = oStp.oApt.GetCNCexportExecSpeedprofileActive(nID)
            oStp.oApt.SetCNCexportExecSpeedprofileActive(nID, Not bOldVal)
        End If
    End Sub

    ''' <summary>
    ''' Sets the check mark each time the item paints: it is checked when the speed profile is off,
    ''' meaning the base feed is in use. It is disabled unless the context node is a workingstep.
    ''' </summary>
    Private Sub Basefeed_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pop_base_feed.Paint
        If ContextNode Is Nothing Or oStp Is Nothing Then
            pop_base_feed.Enabled = False
            pop_base_feed.Checked = False
        Else
            Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
            If nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID) Then
                pop_base_feed.Enabled = True
                pop_base_feed.Checked = Not CBool(oStp.oApt.GetCNCexportExecSpeedprofileActive(nID))
            Else
                pop_base_feed.Enabled = False
                pop_base_feed.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces a workingstep's paths from a chosen file and asks for a complete reload, since node
    ''' ids and paths can all change.
    ''' </summary>
    Private Sub ReplaceMax5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_replace_max5.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID) Then
            Dim dlg As New OpenFileDialog
            dlg.Title = "Select Max5 APT File"
            dlg.Filter = "All Files (*.*)|*.*"
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Refreshing the main form first clears the closed file dialog from the screen
                ' before the possibly long import.
                Main.Refresh()
                oStp.oApt.ReplaceMax5APTclfile(dlg.FileName, nID)
                oStp.NotifyCompleteReload(Me, True, True)
            End If
        End If
    End Sub

    Private Sub ReplaceMax5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pop_replace_max5.Paint
        If ContextNode Is Nothing Or oStp Is Nothing Then
            pop_replace_max5.Enabled = False
        Else
            Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
            pop_replace_max5.Enabled = (nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID))
        End If
    End Sub

    ''' <summary>
    ''' Reads cross-section data for the context executable. After the full reload it reselects that
    ''' executable, because a reload rebuilds the tree.
    ''' </summary>
    Private Sub ImportCsect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_import_csect.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID <> 0 Then
            Dim dlg As New OpenFileDialog
            dlg.Title = "Select Cross Section File"
            dlg.Filter = "All Files (*.*)|*.*"
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Main.Refresh()
                oStp.oProcess.ReadCrossSectionData(dlg.FileName, nID)
                oStp.NotifyCompleteReload(Me, True, True)
                ShowExec(nID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a file with Utilities.GetOpenFile and imports its paths into the workingstep, followed
    ''' by a complete reload.
    ''' </summary>
    Private Sub ReplaceWorkingstepPaths_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_replace_paths.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID <> 0 AndAlso oStp.oFind.IsWorkingstep(nID) Then
            Dim dlg As New OpenFileDialog
            Dim strNew As String = ""
            If Utilities.GetOpenFile(strNew, "stepnc", "Replace With Paths from '" & oStp.oFind.GetExecutableName(nID) & "' in File") Then
                Main.Refresh()
                oStp.oApt.ImportWorkingstepPaths(nID, strNew)
                oStp.NotifyCompleteReload(Me, True, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts a selective to a workplan. The data returns a new id, so the tree is rebuilt and
    ''' that new node is selected.
    ''' </summary>
    Private Sub ToWorkplan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_to_workplan.Click
        If oStp Is Nothing OrElse ContextNode Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        Dim nNewID As Integer = oStp.oApt.WorkplanFromSelective(nID)
        Reload()
        ShowExec(nNewID)
        oStp.Changed()
    End Sub

    ''' <summary>
    ''' Converts a workplan to a selective, then rebuilds and selects the new id like
    ''' ToWorkplan_Click.
    ''' </summary>
    Private Sub ToSelective_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_to_selective.Click
        If oStp Is Nothing OrElse ContextNode Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        Dim nNewID As Integer = oStp.oApt.WorkplanToSelective(nID)
        Reload()
        ShowExec(nNewID)
        oStp.Changed()
    End Sub

    ''' <summary>
    ''' After the STRL editor confirms, the node's link styling and cached tooltip are refreshed,
    ''' because the tooltip shows the STRL text.
    ''' </summary>
    Private Sub EditSTRL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit_strl.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Dim dlg As New DlgEditSTRL
        dlg.Initialize(oStp, nID)
        Dim dlgRes As DialogResult = dlg.ShowDialog()
        If dlgRes = Windows.Forms.DialogResult.OK Then
            RefreshNodeFont(ContextNode)
            ContextNode.ToolTipText = ""
            oStp.Changed()
        End If
    End Sub

    ''' <summary>
    ''' Opens the STRL link through the main explorer control; the three import handlers below hand
    ''' the same id to it in the same way.
    ''' </summary>
    Private Sub FollowSTRL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_follow_strl.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Main.ctlExplore.OpenFollowLink(nID)
    End Sub


    Private Sub pop_import_workpieces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_import_workpieces.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Main.ctlExplore.ImportWorkpieceFromSTRL(nID)
    End Sub

    Private Sub pop_import_workstep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_import_workstep.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Main.ctlExplore.ImportWorkstepFromSTRL(nID)
    End Sub

    Private Sub pop_get_strl_toolparams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_import_toolparams.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Main.ctlExplore.ImportToolParamsFromSTRL(nID)
    End Sub

    ''' <summary>
    ''' Opens the feed optimizer for any executable. After OK, tooltips are cleared on the node, its
    ''' ancestors and its descendants, since their optimized times may have changed.
    ''' </summary>
    Private Sub pop_optimize_feeds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_optimize_feeds.Click
        If ContextNode Is Nothing OrElse oStp Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(ContextNode.Name)
        If nID = 0 Then Exit Sub
        Dim dlg As New DlgOptimize
        dlg.Initialize(oStp, nID)
        Dim dr As DialogResult = dlg.ShowDialog
        If dr = Windows.Forms.DialogResult.OK Then
            oStp.Changed()
            ClearParentTips(ContextNode)
            ClearChildTips(ContextNode)
        End If
    End Sub

#End Region

#Region "Toolbar Bottons"

    ''' <summary>
    ''' Toggles edit locking through the property so its side effects run.
    ''' </summary>
    Private Sub Editable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_editable.Click
        Editable = Not Editable
    End Sub

    Private Sub Enable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_enablemode.Click, tb_enable.Click
        ' Setting Checked here, or turning the check boxes off (which unchecks every node), must
        ' not write enable state back to the data, so AfterCheck is suppressed.
        bUpdating = True
        treeVals.CheckBoxes = Not treeVals.CheckBoxes
        For Each n As TreeNode In treeVals.Nodes
            RefreshAllCheckboxes(n)
        Next
        bUpdating = False

        ' Invalidating forces Enable_Paint, which syncs both check marks to the new CheckBoxes
        ' value.
        tb_enable.Invalidate()
        pop_enablemode.Invalidate()
    End Sub

    Private Sub Enable_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tb_enable.Paint, pop_enablemode.Paint
        tb_enable.Checked = treeVals.CheckBoxes
        pop_enablemode.Checked = treeVals.CheckBoxes
    End Sub

    ''' <summary>
    ''' Sets Checked on the node and its whole subtree from the data. The project node and id 0
    ''' count as enabled. Callers set bUpdating so these changes are not written back.
    ''' </summary>
    Private Sub RefreshAllCheckboxes(ByVal n As TreeNode)
        Dim nID As Integer = Utilities.EntityStringToNumber(n.Name)
        Dim bEnable As Boolean = True
        If CStr(n.Tag) <> "PROJECT" And nID <> 0 Then
            bEnable = oStp.oApt.GetCNCexportExecIsEnabled(nID)
        End If
        n.Checked = bEnable

        For Each nn As TreeNode In n.Nodes
            RefreshAllCheckboxes(nn)
        Next
    End Sub

    ''' <summary>
    ''' Runs after a user check so the enabled path from the node to the root stays consistent.
    ''' Every unchecked ancestor is checked, and at each selective ancestor the other checked
    ''' children are unchecked with their subtrees. Tooltips along the path are cleared because
    ''' times change.
    ''' </summary>
    Private Sub CheckAllParents(ByVal n As TreeNode)
        Dim nn As TreeNode = n
        Dim nput As TreeNode = n.Parent, s As TreeNode
        While Not nput Is Nothing
            nput.ToolTipText = ""
            If nn.Checked And Not nput.Checked Then
                nput.Checked = True
            End If

            ' Example: selective S has A checked and B unchecked. When the user checks B, A is
            ' unchecked through CheckAllNested(A, False), leaving B as S's only enabled child.
            If nn.Checked And CStr(nput.Tag) = "SELECTIVE" Then
                For Each s In nput.Nodes
                    If s IsNot nn And s.Checked Then CheckAllNested(s, False)
                Next
            End If

            nn = nput
            nput = nn.Parent
        End While
    End Sub

    ''' <summary>
    ''' Pushes a check state down a subtree. A checked selective keeps exactly one checked child:
    ''' the first one already checked stays, any later checked ones are cleared, and if none was
    ''' checked the first child is checked.
    ''' </summary>
    Private Sub CheckAllNested(ByVal n As TreeNode, ByVal bChecked As Boolean)
        If n.Checked <> bChecked Then n.Checked = bChecked
        If n.Nodes.Count <> 0 Then n.ToolTipText = ""
        If n.Checked And CStr(n.Tag) = "SELECTIVE" Then
            'if checking, only check one item (if none already exist)
            Dim bFound As Boolean = False
            Dim nn As TreeNode
            For Each nn In n.Nodes
                If nn.Checked Then
                    If bFound Then
                        CheckAllNested(nn, False)
                    Else
                        bFound = True
                    End If
                End If
            Next
            ' Selective with children A and B, both unchecked: A gets checked and B stays
            ' unchecked. If A and B were both checked, B is unchecked.
            If Not bFound And n.Nodes.Count > 0 Then CheckAllNested(n.Nodes(0), True)
        Else
            Dim nn As TreeNode
            For Each nn In n.Nodes
                CheckAllNested(nn, bChecked)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the node's new state to the data as enable or disable, restyles it and marks the data
    ''' changed. Check changes made by code also reach this handler when bUpdating is off, so
    ''' cascaded nodes are written as well.
    ''' </summary>
    Private Sub Tree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeVals.AfterCheck
        If bUpdating Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(e.Node.Name)

        If CStr(e.Node.Tag) <> "PROJECT" And nID <> 0 Then
            If e.Node.Checked Then
                oStp.oApt.SetCNCexportExecEnabled(nID)
            Else
                oStp.oApt.SetCNCexportExecDisabled(nID)
            End If
            RefreshNodeFont(e.Node)
            oStp.Changed()
        End If

        ' Only user actions cascade. Checks set inside CheckAllParents and CheckAllNested arrive
        ' with another action, so they update the data without starting another cascade.
        If e.Action = TreeViewAction.ByKeyboard Or e.Action = TreeViewAction.ByMouse Then
            CheckAllParents(e.Node)
            CheckAllNested(e.Node, e.Node.Checked)
            ' Re-announces the selection and asks for value refresh, since enabling or disabling
            ' changes times shown elsewhere.
            TreeAfterSelect(sender, New TreeViewEventArgs(treeVals.SelectedNode))
            oStp.NotifyExecRefreshValues(sender, False)
        End If
    End Sub

    Private Sub PopAddNCFn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_add_ncfunc.Click
        InsertNCFunc(ContextNode)
    End Sub

    Private Sub AddNCFn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_new_ncfunc.Click
        InsertNCFunc(treeVals.SelectedNode)
    End Sub

    ''' <summary>
    ''' Selects the destination node and opens the NC function dialog modelessly. Insertion is left
    ''' to the dialog, which works from the explorer's current selection.
    ''' </summary>
    Private Sub InsertNCFunc(ByVal DestNode As TreeNode)
        If oStp Is Nothing OrElse DestNode Is Nothing Then Exit Sub
        treeVals.SelectedNode = DestNode
        Dim dlg As New DlgMakeNCFunc
        dlg.Initialize(Main.ctlExplore)
        dlg.Show(Me)
    End Sub

    Private Sub PopAddWorkplan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pop_add_wkplan.Click
        InsertWorkplan(ContextNode)
    End Sub

    Private Sub AddWorkplan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_new_wkplan.Click
        InsertWorkplan(treeVals.SelectedNode)
    End Sub

    ''' <summary>
    ''' Creates a workplan after the selected node, or as the first child when a container or the
    ''' project is selected. It adds a matching node without rebuilding the tree. Right-click has
    ''' already selected the context node, so the selection reflects it.
    ''' </summary>
    Private Sub InsertWorkplan(ByVal DestNode As TreeNode)
        Dim WPNode As TreeNode = Nothing, stpidx As Integer = 0, WPID As Integer = 0, nodeidx As Integer = 0
        ' Returns the destination container, its id and both data and tree positions. Both
        ' positions are -1 for a container, which makes the new item its first child.
        FindInsertLocation(treeVals.SelectedNode, WPNode, WPID, stpidx, nodeidx)
        If WPID = 0 Or WPNode Is Nothing Then Exit Sub
        ' The data call returns the new workplan's id, which becomes the new node's key.
        Dim WPNew As Integer = oStp.oApt.NestWorkplanAfter("New Workplan", stpidx, WPID)
        Dim n As New TreeNode
        n.Name = "#" & WPNew
        n.Tag = "WORKPLAN"
        RefreshNodeIcon(n)
        RefreshNodeText(n)
        ' The tree position is one past the selected sibling. With nodeidx -1 that is index 0.
        WPNode.Nodes.Insert(nodeidx + 1, n)
        WPNode.Expand()
        ShowExec(WPNew)
        oStp.Changed()
    End Sub

    Private Sub AddWorkingstep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_new_ws.Click
        InsertWorkingstep(treeVals.SelectedNode)
    End Sub

    ''' <summary>
    ''' Same flow as InsertWorkplan but creates a workingstep and tags the node "WORKINGSTEP".
    ''' </summary>
    Private Sub InsertWorkingstep(ByVal DestNode As TreeNode)
        Dim WPNode As TreeNode = Nothing, stpidx As Integer = 0, WPID As Integer = 0, nodeidx As Integer = 0
        FindInsertLocation(treeVals.SelectedNode, WPNode, WPID, stpidx, nodeidx)
        If WPID = 0 Or WPNode Is Nothing Then Exit Sub
        Dim WPNew As Integer = oStp.oApt.WorkingstepAfter("New Workingstep", stpidx, WPID)
        Dim n As New TreeNode
        n.Name = "#" & WPNew
        n.Tag = "WORKINGSTEP"
        RefreshNodeIcon(n)
        RefreshNodeText(n)
        WPNode.Nodes.Insert(nodeidx + 1, n)
        WPNode.Expand()
        ShowExec(WPNew)
        oStp.Changed()
    End Sub

    Private Sub PopDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_delete.Click
        DeleteExecNode(ContextNode)
        ContextNode = Nothing
    End Sub
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_delete.Click
        DeleteExecNode(treeVals.SelectedNode)
    End Sub
    ''' <summary>
    ''' Asks for confirmation, deletes the executable from the data, removes the node and selects a
    ''' neighbour. The project node and id 0 are refused. Any exception on the way shows a failure
    ''' message instead of propagating.
    ''' </summary>
    Public Sub DeleteExecNode(ByVal node As TreeNode)
        If node Is Nothing Then Exit Sub
        Dim strName As String, nID As Integer = Utilities.EntityStringToNumber(node.Name)
        If nID = 0 Or CStr(node.Tag) = "PROJECT" Then Exit Sub
        strName = oStp.oFind.GetExecutableName(nID)
        If MsgBox("Delete executable '" & strName & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Try
            ' The next selection is chosen before Remove while siblings can still be reached: next
            ' sibling, else previous sibling, else parent.
            Dim nMove As TreeNode = node.NextNode
            If nMove Is Nothing Then nMove = node.PrevNode()
            If nMove Is Nothing Then nMove = node.Parent()
            ' Read before deletion, since the id may no longer answer queries afterwards. Deleting
            ' program structure triggers a full reload notification, anything else a single delete
            ' notification.
            Dim bRefreshAll As Boolean = oStp.oFind.IsProgramStructure(nID)
            oStp.oApt.DeleteExecutable(nID)
            node.Remove()
            ContextNode = Nothing
            If bRefreshAll Then
                oStp.NotifyExecReload(Me, True)
            Else
                oStp.NotifyExecDelete(Me, nID)
            End If
            treeVals.SelectedNode = nMove
            RaiseEvent DeleteRefresh(Me)
        Catch ex As Exception
            MsgBox("Could not delete executable")
        End Try
    End Sub

    Private Sub PopEditSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_edit_setup.Click
        EditSetupPlacement(ContextNode)
    End Sub
    Private Sub EditSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tb_edit_setup.Click
        EditSetupPlacement(treeVals.SelectedNode)
    End Sub
    ''' <summary>
    ''' Re-evaluated on each paint: setup editing is enabled only while a workplan is selected.
    ''' </summary>
    Private Sub EditSetup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tb_edit_setup.Paint
        Dim nID As Integer = SelectedExec()
        Me.tb_edit_setup.Enabled = (nID <> 0 AndAlso oStp.oFind.IsWorkplan(nID))
    End Sub
    Private Sub EditSetupPlacement(ByVal node As TreeNode)
        If oStp Is Nothing Then Exit Sub
        If node Is Nothing Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(node.Name)
        If nID = 0 Or CStr(node.Tag) = "PROJECT" Then Exit Sub
        If Not CBool(oStp.oFind.IsWorkplan(nID)) Then Exit Sub  'only whole workplans can have setups

        Dim dlg As New DlgSetup
        dlg.Initialize(Main.ctlExplore, nID)
        dlg.Show()
    End Sub

    ''' <summary>
    ''' Called after a setup dialog changes placement. The node's icon and tag are redone for the
    ''' new setup state, and the 3D view, dirty flag and selection listeners are refreshed.
    ''' </summary>
    Public Sub SetupPlacementChanged(ByVal nID As Integer)
        If oStp Is Nothing Then Exit Sub
        RefreshNodeIcon(FindExec(nID))
        Main.ctlExplore.ViewCtl.Reload()
        oStp.Changed()
        NotifySelected()
    End Sub

#End Region

#Region "Moving Operations"

    ''' <summary>
    ''' Shows a wait cursor around the move, since the data call can take a moment.
    ''' </summary>
    Private Sub MoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_up.Click
        Cursor = Cursors.WaitCursor
        MoveNodeUp(treeVals.SelectedNode)
        Cursor = Cursors.Default
    End Sub

    Private Sub MoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_down.Click
        Cursor = Cursors.WaitCursor
        MoveNodeDown(treeVals.SelectedNode)
        Cursor = Cursors.Default
    End Sub

    'This all depends on the tree being loaded with flat structure and correct tags
    Private Sub MoveNodeUp(ByVal MvNode As TreeNode)
        ' Moves the node one step up: before its previous sibling, or before its parent when it is
        ' the first child. The main workplan cannot move, and nothing may be placed relative to
        ' it, so the first child of the main workplan stays put.
        Dim nMainWP As Integer = oStp.oFind.GetMainWorkplan
        If MvNode Is Nothing Then Exit Sub

        If CStr(MvNode.Tag) = "PROJECT" Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(MvNode.Name)
        If nID = 0 Then Exit Sub
        If nID = nMainWP Then Exit Sub

        Dim nNodeTarget As TreeNode = MvNode.PrevNode
        If nNodeTarget Is Nothing Then nNodeTarget = MvNode.Parent
        Dim nIDTarget As Integer = Utilities.EntityStringToNumber(nNodeTarget.Name)
        If nIDTarget = 0 Then Exit Sub
        If nIDTarget = nMainWP Then Exit Sub

        Dim nNodeTargetWP As TreeNode = nNodeTarget.Parent
        Dim nIDTargetWP As Integer = Utilities.EntityStringToNumber(nNodeTargetWP.Name)
        ' Inserting after the entry before the target puts the node in the target's place. For
        ' siblings A, B, C, moving C up: B is at data index 1, the position is 0, the result is A,
        ' C, B, and the tree insert at B's old index 1 matches.
        Dim nIDTargetSTIB As Integer = FindStpIndex(nIDTargetWP, nIDTarget) - 1
        Dim nNodeIndex As Integer = nNodeTarget.Index

        oStp.oApt.ExecutableMoveAfter(nID, nIDTargetSTIB, nIDTargetWP)
        treeVals.BeginUpdate()
        MvNode.Remove()
        nNodeTargetWP.Nodes.Insert(nNodeIndex, MvNode)
        treeVals.EndUpdate()
        oStp.Changed()
        treeVals.SelectedNode = MvNode
    End Sub

    ''' <summary>
    ''' Moves the node one step down: after its next sibling, or after its parent when it is the
    ''' last child. The same main workplan rules apply as in MoveNodeUp.
    ''' </summary>
    Private Sub MoveNodeDown(ByVal MvNode As TreeNode)
        Dim nMainWP As Integer = oStp.oFind.GetMainWorkplan
        If MvNode Is Nothing Then Exit Sub

        If CStr(MvNode.Tag) = "PROJECT" Then Exit Sub
        Dim nID As Integer = Utilities.EntityStringToNumber(MvNode.Name)
        If nID = 0 Then Exit Sub
        If nID = nMainWP Then Exit Sub

        Dim nNodeTarget As TreeNode = MvNode.NextNode
        If nNodeTarget Is Nothing Then nNodeTarget = MvNode.Parent
        Dim nIDTarget As Integer = Utilities.EntityStringToNumber(nNodeTarget.Name)
        If nIDTarget = 0 Then Exit Sub
        If nIDTarget = nMainWP Then Exit Sub

        Dim nNodeTargetWP As TreeNode = nNodeTarget.Parent
        Dim nIDTargetWP As Integer = Utilities.EntityStringToNumber(nNodeTargetWP.Name)
        Dim nIDTargetSTIB As Integer = FindStpIndex(nIDTargetWP, nIDTarget)
        Dim nNodeIndex As Integer = nNodeTarget.Index

        ' When mover and target share a parent, removing the mover shifts the target one place
        ' earlier, so both positions drop by one. For A, B, C, moving A down: B at 1 becomes 0,
        ' and after Remove the insert at 1 gives B, A, C.
        If MvNode.Parent Is nNodeTarget.Parent Then
            nIDTargetSTIB -= 1
            nNodeIndex -= 1
        End If

        oStp.oApt.ExecutableMoveAfter(nID, nIDTargetSTIB, nIDTargetWP)
        treeVals.BeginUpdate()
        MvNode.Remove()
        nNodeTargetWP.Nodes.Insert(nNodeIndex + 1, MvNode)
        treeVals.EndUpdate()
        oStp.Changed()
        treeVals.SelectedNode = MvNode
    End Sub

    ''' <summary>
    ''' Resolves a destination node into the container to insert into plus data and tree positions.
    ''' The project maps to the start of the main workplan, a container to its own start, and any
    ''' other node to just after itself in its parent.
    ''' </summary>
    Private Sub FindInsertLocation(ByVal DestNode As TreeNode, ByRef WPNode As TreeNode, ByRef WPID As Integer, ByRef stpidx As Integer, ByRef nodeidx As Integer)
        ' With no destination the first root node, the project, is used.
        If DestNode Is Nothing Then DestNode = treeVals.Nodes(0)
        If DestNode Is Nothing Then Exit Sub
        Select Case CStr(DestNode.Tag)
            Case "PROJECT"
                WPID = oStp.oFind.GetMainWorkplan
                WPNode = FindExec(WPID)
                stpidx = -1
                nodeidx = -1
            Case "WORKPLAN", "WORKPLAN_WITH_SETUP", "SELECTIVE"
                WPID = Utilities.EntityStringToNumber(DestNode.Name)
                WPNode = DestNode
                stpidx = -1
                nodeidx = -1
            Case Else
                WPID = Utilities.EntityStringToNumber(DestNode.Parent.Name)
                WPNode = DestNode.Parent
                stpidx = FindStpIndex(WPID, Utilities.EntityStringToNumber(DestNode.Name))
                nodeidx = DestNode.Index
        End Select
    End Sub

    ''' <summary>
    ''' Gives the container and the data position after which an item goes so it lands before exec.
    ''' With owner 0 it resolves to the start of the main workplan. If exec is 0 or not found, the
    ''' position stays -1 (start); e.g. exec at index 2 gives 1.
    ''' </summary>
    Private Sub FindInsertBefore(ByVal exec As Integer, ByVal owner As Integer, ByRef nWP As Integer, ByRef nWPIdx As Integer)
        If owner = 0 Then
            FindInsertAtStart(0, 0, nWP, nWPIdx)
        Else
            nWP = owner
            nWPIdx = -1
            If exec = 0 Then Exit Sub
            Dim i As Integer
            For i = 0 To oStp.oFind.GetNestedExecutableCount(nWP) - 1
                If exec = oStp.oFind.GetNestedExecutableNext(nWP, i) Then
                    nWPIdx = i - 1
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gives the position after exec within owner, defaulting to the last index so an unknown or 0
    ''' exec appends at the end. With owner 0 it resolves to the end of the main workplan.
    ''' </summary>
    Private Sub FindInsertAfter(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If owner = 0 Then
            FindInsertAtEnd(0, 0, wp, idx)
            Exit Sub
        Else
            wp = owner
            idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
            If exec = 0 Then Exit Sub
            Dim i As Integer
            For i = 0 To oStp.oFind.GetNestedExecutableCount(wp) - 1
                If exec = oStp.oFind.GetNestedExecutableNext(wp, i) Then
                    idx = i
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Finds the start of the nearest workplan: exec itself if it is one, otherwise owner,
    ''' otherwise the main workplan. It recurses at most twice because the inner call passes owner
    ''' 0.
    ''' </summary>
    Private Sub FindInsertAtStart(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If exec = 0 Then
            wp = oStp.oFind.GetMainWorkplan
            idx = -1
            Exit Sub
        ElseIf oStp.oFind.IsWorkplan(exec) Then
            wp = exec
            idx = -1
            Exit Sub
        Else
            FindInsertAtStart(owner, 0, wp, idx)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same resolution as FindInsertAtStart but returns the last index of the chosen workplan, so
    ''' an insert lands at its end.
    ''' </summary>
    Private Sub FindInsertAtEnd(ByVal exec As Integer, ByVal owner As Integer, ByRef wp As Integer, ByRef idx As Integer)
        If exec = 0 Then
            wp = oStp.oFind.GetMainWorkplan
            idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
            Exit Sub
        ElseIf oStp.oFind.IsWorkplan(exec) Then
            wp = exec
            idx = oStp.oFind.GetNestedExecutableCount(wp) - 1
            Exit Sub
        Else
            FindInsertAtEnd(owner, 0, wp, idx)
            Exit Sub
        End If
    End Sub

#End Region

End Class
