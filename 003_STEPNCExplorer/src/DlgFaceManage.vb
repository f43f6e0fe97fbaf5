Imports AxSTEPNCLib
Imports STEPNCLib


''' <summary>
''' Edits the faces linked to one tolerance, datum or workingstep. Faces are added by picking them
''' in the view.
''' </summary>
Friend Class DlgFaceManage
    Inherits System.Windows.Forms.Form


#Region "Private Data"
    Private oCtl As CtlSTEPNCExplore
    ''' <summary>
    ''' Restored when the dialog closes.
    ''' </summary>
    Private saved_viewmode As Integer
#End Region

#Region "Public Subs"
    ' -------------------------------------------------------------
    ' Initialize the form with a controller and STEP file information
    ' -------------------------------------------------------------
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl

        ' Save the old viewmode.  Set the new viewmode.
        saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        ' Called directly because the handler is not attached yet. This brings the toolbar checks
        ' in line with pick mode.
        Call ViewModeChanged(Me)

        ' Add event handling.
        AddHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged

        ' Initialize the subforms.
        lstFace.Initialize(ctl)
    End Sub
#End Region

#Region "Private Subs"
    ' --------------------------------------------------------
    ' Cleanup when the dialog is closed.
    ' --------------------------------------------------------
    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Skipping errors lets the view mode restore and the handler removal run even if one step
        ' fails.
        On Error Resume Next

        ' Reset the saved viewmode
        oCtl.ViewMode = saved_viewmode

        ' Remove event handling, leave everything else the same.
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged
    End Sub

    ' --------------------------------------------------------
    ' The user picked a face in a view area.
    ' --------------------------------------------------------
    Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        ' A face that cannot be added is only reported, and the list stays as it was.
        If lstFace.AddFace(e.eid) = False Then
            Call Main.DoStatus("Problems adding Face #" & e.eid)
        End If
        ' Returns focus to this dialog after the click in the view.
        Me.Focus()
    End Sub

    Public Sub ManageTolerance(ByVal nId As Integer)
        ' Id 0 leaves the callout and list unchanged.
        If nId = 0 Then Exit Sub

        ' Set the callout area
        pixCallout.Image = Icons.GetList.Images(Icons.GetIdxForTolType(oCtl.Data.oTol.GetToleranceType(nId)))
        lblCallout.Text = ToleranceAsString(oCtl.Data, nId)

        ' Load the listbox
        Call lstFace.LoadTolerance(nId)
    End Sub

    Public Sub ManageDatum(ByVal nId As Integer)
        If nId = 0 Then Exit Sub

        ' Set the callout area
        pixCallout.Image = Icons.GetList.Images(51)
        lblCallout.Text = "Datum " & oCtl.Data.oTol.GetDatumLabel(nId)

        ' Load the listbox
        Call lstFace.LoadDatum(nId)
    End Sub

    Public Sub ManageWorkingstep(ByVal nId As Integer)
        ' Ids that are not workingsteps leave the dialog unchanged.
        If nId = 0 Or oCtl.Data.oFind.IsWorkingstep(nId) = 0 Then Exit Sub

        ' Set the callout area
        pixCallout.Image = Icons.GetList.Images(14)
        lblCallout.Text = oCtl.Data.oFind.GetExecutableName(nId)

        ' Load the listbox
        Call lstFace.LoadWorkingstep(nId)
    End Sub

    Private Sub Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Done!  Close this dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lstFace_EnablePickClick(ByVal sender As Object) Handles lstFace.EnablePickClick
        ' Now we want to pick faces :)
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub

    ' --------------------------------------------------------
    ' The buttons on the toolbar.
    ' --------------------------------------------------------
    Private Sub ViewModeChanged(ByVal sender As Object)
        Dim m As Integer

        m = oCtl.ViewMode
        ' These mode values must match the ones set by the toolbar click handlers. Any other mode
        ' leaves all three buttons unchecked.
        tb_rotate.Checked = (m = CtlSTEPNCExplore.VIEW_ROTATE)
        tb_pan.Checked = (m = CtlSTEPNCExplore.VIEW_PAN)
        tb_pickface.Checked = (m = CtlSTEPNCExplore.VIEW_PICK_FACE)
    End Sub

    Private Sub Orbit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_rotate.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pan.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PAN
    End Sub

    Private Sub PickFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pickface.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub

#End Region

End Class
