' Lets the user choose three faces to move, three faces to align them to, and a workpiece, then
' places that workpiece using those faces. Initialize switches the shared explorer control into
' face-pick mode and subscribes to its pick and view-mode events, and the closing handler restores
' the mode and unsubscribes. Each pick goes to whichever face list has EnablePick set, and picking
' moves to the target list once the origin list is full. OK checks both lists and the workpiece
' choice before running the placement.
Option Strict Off
Option Explicit On
Friend Class DlgAlignByFace
	Inherits System.Windows.Forms.Form
	Private oCtl As CtlSTEPNCExplore
	Private oStp As StpData
	Private saved_viewmode As Integer
	
	''' <summary>
	''' Must run before the dialog is shown; with fewer than two workpieces it returns False before
	''' touching the view mode or hooking events.
	''' </summary>
	Function Initialize(ByRef ctl As CtlSTEPNCExplore) As Boolean
		oCtl = ctl
		oStp = ctl.Data
		
		If oStp.oFind.GetWorkpieceCount() < 2 Then
			MsgBox("The project must contain at least two workpieces to align to each other", MsgBoxStyle.Exclamation, Me.Text)
			Initialize = False
			Exit Function
		End If
			
		saved_viewmode = oCtl.ViewMode
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
		' Called directly so the toolbar toggles match pick mode before the event handler is
		' attached.
		ViewModeChanged(Me)
		
		'save and change view mode. If it wasn't for this, we could have
		'used the modeless version of this dialog
		AddHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
		AddHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
		
		Call lstOrigin.Initialize(ctl)
		lstOrigin.LoadNone()
		lstOrigin.Label = "Faces to Move"
		lstOrigin.EnablePick = True
		
		Call lstTarget.Initialize(ctl)
		lstTarget.LoadNone()
		lstTarget.Label = "Faces to Align To"
		lstTarget.EnablePick = False
		
		Call lstWorkpieces.Initialize(oStp)
		lstWorkpieces.Text = " - Select Workpiece to Move - "
		lstWorkpieces.LoadWorkpieces()
		
		Initialize = True
	End Function
	
	Private Sub Dialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
		' Lets each restore step still run if an earlier one throws.
		On Error Resume Next
		oCtl.ViewMode = saved_viewmode
		RemoveHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
		RemoveHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
	End Sub
	
	Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
		If lstOrigin.EnablePick Then
			' Keeps the list at three faces: the third entry is dropped before the new face is
			' added, so a fourth pick replaces it.
			Do While lstOrigin.Count >= 3
				lstOrigin.DeleteFace(lstOrigin.Item(2))
			Loop
			lstOrigin.AddFace(e.eid)
			' A face is never kept in both lists, so picking it here removes it from the other
			' list.
			lstTarget.DeleteFace(e.eid)
			' Switches only while the target list is still empty, so correcting an origin face
			' later leaves picking on the origin list.
			If lstOrigin.Count = 3 AndAlso lstTarget.Count = 0 Then
				lstOrigin.EnablePick = False
				lstTarget.EnablePick = True
			End If
		ElseIf lstTarget.EnablePick Then 
			Do While lstTarget.Count >= 3
				lstTarget.DeleteFace(lstTarget.Item(2))
			Loop
			lstTarget.AddFace(e.eid)
			lstOrigin.DeleteFace(e.eid)
		End If
		
		' Returns focus to the dialog after a click in the view.
		Me.Focus()
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		If lstOrigin.Count < 3 Then
			MsgBox("Please pick a three origin faces", MsgBoxStyle.Exclamation)
			' Each failed check turns picking on for the list that is short.
			lstOrigin.EnablePick = True
			lstTarget.EnablePick = False
			Exit Sub
		End If
		If lstTarget.Count < 3 Then
			MsgBox("Please pick three target faces", MsgBoxStyle.Exclamation)
			lstOrigin.EnablePick = False
			lstTarget.EnablePick = True
			Exit Sub
		End If
		If lstWorkpieces.SelectedWorkpiece = 0 Then
			MsgBox("Please select a workpiece to move", MsgBoxStyle.Exclamation)
			lstWorkpieces.Focus()
			Exit Sub
		End If
		
		Me.Cursor = Cursors.WaitCursor
		Me.Refresh()
		' Target faces come before origin faces, and index 0 to 2 of each list are passed in
		' matching order.
		oStp.oTol.WorkpiecePlacementUsingFaces(lstWorkpieces.SelectedWorkpiece, lstTarget.Item(0), lstTarget.Item(1), lstTarget.Item(2), lstOrigin.Item(0), lstOrigin.Item(1), lstOrigin.Item(2))
		' Makes the views reload geometry so the moved workpiece shows its new placement.
		oStp.NotifyGeometryReload(Me, True)
		Me.Cursor = Cursors.Default
		
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
	End Sub
	
	Private Sub lstOrigin_EnablePickClick(ByVal sender As Object) Handles lstOrigin.EnablePickClick
		lstOrigin.EnablePick = True
		lstTarget.EnablePick = False
		' Also returns the view to pick mode, since the user may have switched to rotate or pan.
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
	End Sub
	
	Private Sub lstTarget_EnablePickClick(ByVal sender As Object) Handles lstTarget.EnablePickClick
		lstOrigin.EnablePick = False
		lstTarget.EnablePick = True
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
	End Sub
	
	''' <summary>
	''' Also runs on the control's ViewModeChanged event, so the toolbar clicks below update these
	''' checks through it.
	''' </summary>
	Private Sub ViewModeChanged(ByVal sender As Object)
		Dim mode As Integer = oCtl.ViewMode
		
		tb_rotate.Checked = (mode = CtlSTEPNCExplore.VIEW_ROTATE)
		tb_pan.Checked = (mode = CtlSTEPNCExplore.VIEW_PAN)
		tb_pickface.Checked = (mode = CtlSTEPNCExplore.VIEW_PICK_FACE)
	End Sub
	
	Private Sub Orbit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_rotate.Click
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
	End Sub
	
	Private Sub Pan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_pan.Click
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PAN
	End Sub
	
	Private Sub PickFace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_pickface.Click
		oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
	End Sub
End Class
