' Shows the tools of a working step, a workplan, or the workpiece's main workplan in a list view,
' one row per tool entity, read through oStp.oFind. As in the tolerance list, each Show call
' stores its request in nWSID and nWSType. While the control is hidden, it only sets NeedsReload,
' and DoVisibleChanged repeats the request once the control is visible. InsertItem builds each row
' keyed by "#id" and skips tools already listed. IsToolSelected and SelectedTool let callers pick
' a tool, falling back to the only row when nothing has focus.
Option Strict Off
Option Explicit On
Imports stepnclib
Public Class CtlToolList
    Inherits System.Windows.Forms.UserControl

    Private Enum ContentType
        Workingstep
        Workplan
        Workpiece
    End Enum
    Private oStp As StpData
    Private NeedsReload As Boolean
    Private nWSID As Integer
    Private nWSType As ContentType

    Public Event DblClickItem(ByVal Sender As Object, ByVal e As DblClickItemEventArgs)
    Public NotInheritable Class DblClickItemEventArgs
        Inherits EventArgs
        Public nID As Integer
        Public Sub New(ByRef nID As Integer)
            Me.nID = nID
        End Sub
    End Class
    Public Sub Initialize(ByRef data As StpData)
        oStp = data
        lstTools.SmallImageList = Icons.GetList()
        NeedsReload = False
        nWSID = 0
        nWSType = ContentType.Workingstep
    End Sub
    ''' <summary>
    ''' A working step has a single tool lookup here, so at most one row results.
    ''' </summary>
    Public Sub ShowWorkingstep(ByRef nID As Integer)
        nWSID = nID
        nWSType = ContentType.Workingstep
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ResetItems()
        If nID = 0 Or oStp Is Nothing Then Return
        InsertItem(oStp.oFind.GetWorkingstepTool(nID))
        AdjustColumns()
    End Sub

    Public Sub ShowWorkplan(ByRef nID As Integer)
        Dim i As Integer
        nWSID = nID
        nWSType = ContentType.Workplan
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ResetItems()
        If nID = 0 Or oStp Is Nothing Then Return
        ' Any id returned more than once is listed once, since InsertItem skips repeats.
        For i = 0 To oStp.oFind.GetWorkplanToolCount(nID) - 1
            InsertItem(oStp.oFind.GetWorkplanToolNext(nID, i))
        Next
        AdjustColumns()
    End Sub

    Public Sub ShowWorkpiece()
        nWSID = 0
        nWSType = ContentType.Workpiece
        If (Visible = False) Then
            NeedsReload = True
            Return
        End If
        NeedsReload = False
        ' Without data the list is only cleared; otherwise the main workplan's tools are shown.
        If oStp Is Nothing Then
            ResetItems()
            Return
        End If
        ' ShowWorkplan then stores the request as a Workplan with the main workplan's id, so a
        ' later deferred reload replays it that way.
        ShowWorkplan(oStp.oFind.GetMainWorkplan)
    End Sub
    Private Sub DoVisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If CType(sender, UserControl).Visible AndAlso NeedsReload Then
            Select Case nWSType
                Case ContentType.Workingstep
                    ShowWorkingstep(nWSID)
                Case ContentType.Workplan
                    ShowWorkplan(nWSID)
                Case ContentType.Workpiece
                    ShowWorkpiece()
            End Select
        End If
    End Sub

    Public Sub ResetItems()
        lstTools.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds a row with tool number, identifier, part name and diameter text, keyed "#id". An id of
    ''' 0 or a call before Initialize adds nothing.
    ''' </summary>
    Public Sub InsertItem(ByRef nID As Integer)
        Dim idx As Integer
        Dim diam As Double
        With Me
            If Not oStp Is Nothing Then
                If Not nID = 0 Then
                    Dim stNum, stIden, stName, stDiam, sId As String
                    Dim li As ListViewItem
                    sId = "#" & nID
                    stNum = oStp.oFind.GetToolNumber(nID)
                    stIden = oStp.oFind.GetToolIdentifier(nID)
                    stName = oStp.oFind.GetToolPartName(nID)
                    diam = oStp.oFind.GetToolDiameter(nID, idx)
                    If idx Then
                        stDiam = "Diameter = " & diam
                    Else
                        stDiam = "Diameter = <none>"
                    End If
                    ' The duplicate check comes after the lookups, so a repeated id still queries
                    ' oFind but adds no row.
                    If .lstTools.Items.Find(sId, True).Length > 0 Then Exit Sub
                    ' skip if it is already in the list

                    li = .lstTools.Items.Add("", 12)
                    li.Name = sId
                    li.SubItems.Add(stNum)
                    li.SubItems.Add(stIden)
                    li.SubItems.Add(stName)
                    li.SubItems.Add(stDiam)
                    ' Tag holds the "#id" key from which the double-click handler and SelectedTool
                    ' read the id back.
                    li.Tag = sId
                End If
            End If
        End With
    End Sub
    Public Sub AdjustColumns()
        lstTools.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Private Sub lstTools_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lstTools.DoubleClick
        RaiseEvent DblClickItem(Me, New DblClickItemEventArgs(Utilities.EntityStringToNumber(CStr(lstTools.FocusedItem.Tag))))
    End Sub

    ''' <summary>
    ''' True when a row has focus or the list has exactly one row, which are the cases where
    ''' SelectedTool returns a tool id.
    ''' </summary>
    Public Function IsToolSelected() As Boolean
        IsToolSelected = (Not lstTools.FocusedItem Is Nothing) OrElse (lstTools.Items.Count() = 1)
    End Function
    ''' <summary>
    ''' Prefers the focused row; with no focus, a single-row list yields its only tool, and any
    ''' other case returns 0.
    ''' </summary>
    Public Function SelectedTool() As Integer
        If Not lstTools.FocusedItem Is Nothing Then
            SelectedTool = Utilities.EntityStringToNumber(CStr(lstTools.FocusedItem.Tag))
        ElseIf lstTools.Items.Count() = 1 Then
            SelectedTool = Utilities.EntityStringToNumber(CStr(lstTools.Items(0).Tag))
        Else
            SelectedTool = 0
        End If
    End Function
End Class
