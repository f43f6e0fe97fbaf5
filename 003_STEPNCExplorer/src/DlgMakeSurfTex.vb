' A dialog that lets the user pick one or more faces in the 3D view and attach a surface texture
' parameter, given as a parameter code, a numeric value and a method, to them. Initialize must be
' called first: it binds the control and its data, switches the view to face picking, and
' subscribes to face-pick and view-mode events. Each pick appends a face to lstFace. OK creates
' the parameter on the first face, adds the other faces to it, reloads tolerances and saves the
' entries as defaults. Closing restores the earlier view mode and removes both handlers.
Imports STEPNCLib
Friend Class DlgMakeSurfTex
    Inherits System.Windows.Forms.Form

    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    ''' <summary>
    ''' The view mode in effect before the dialog opened, restored on Cancel and again when the form
    ''' closes.
    ''' </summary>
    Private saved_viewmode As Integer

    ''' <summary>
    ''' A combo box item: ToString sets the visible text, such as "Ra - Roughness Average", while
    ''' only name is passed on and saved.
    ''' </summary>
    Private Class ParamName
        Public name As String
        Public desc As String
        Public Sub New(ByVal name As String, ByVal desc As String)
            Me.name = name
            Me.desc = desc
        End Sub
        Public Overrides Function ToString() As String
            Return name & " - " & desc
        End Function
    End Class


    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        lstFace.Initialize(ctl)
        lstFace.LoadNone()
        oCtl.ViewCtl.ClearSelection()
        saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        ' Called directly so the toolbar buttons already show pick-face mode, because the handler
        ' is only attached below.
        ViewModeChanged(Me)

        ' Both handlers stay attached until FormClosing removes them, so the control keeps calling
        ' into this form while it is open.
        AddHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged

        Dim item As Object

        txtLabel.Items.Add(New ParamName("Ra", "Roughness Average"))
        txtLabel.Items.Add(New ParamName("Rq", "RMS Roughness"))
        txtLabel.Items.Add(New ParamName("Rz", "Determined Roughness"))
        txtLabel.Items.Add(New ParamName("Rv", "Maximum Profile Valley Depth"))
        txtLabel.Items.Add(New ParamName("Rp", "Maximum Profile Peak Height"))
        txtLabel.Items.Add(New ParamName("Rt", "Maximum Height of the Profile (Rv+Rp)"))
        txtLabel.Items.Add(New ParamName("Rsk", "Skewness"))
        txtLabel.Items.Add(New ParamName("Rku", "Kurtosis"))
        txtLabel.Items.Add(New ParamName("Da", "Average Slope"))
        txtLabel.Items.Add(New ParamName("Dq", "RMS Average Slope"))
        txtLabel.Items.Add(New ParamName("Sm", "Mean Peak Spacing"))

        Dim text As String
        ' The saved code is matched against each item's name. If nothing matches, such as a custom
        ' code typed earlier, it is shown as free text instead.
        text = UserSettings.QueryString("Make Surface Texture", "Parameter", "Ra")
        For Each item In txtLabel.Items
            If CType(item, ParamName).name = text Then
                txtLabel.SelectedItem = item
                Exit For
            End If
        Next
        If txtLabel.SelectedItem Is Nothing Then
            txtLabel.Text = text
        End If

        ' The text is set before the list is filled, so a saved method that is not among the four
        ' listed is still kept.
        txtMethod.Text = UserSettings.QueryString("Make Surface Texture", "Method", "ISO 4287")
        txtMethod.Items.Add("ISO 4287")
        txtMethod.Items.Add("ISO 12085")
        txtMethod.Items.Add("ISO 13565")
        txtMethod.Items.Add("ISO 25178")
        txtValue.Text = UserSettings.QueryString("Make Surface Texture", "Value", "1.0")
    End Sub
    Private Sub DlgMakeSurfTex_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' 5.4.4 Reset view mode to the saved value, and remove pick face event
        ' handler
        ' 5.8.3 ignore error if the object has been deleted by the parent
        On Error Resume Next
        oCtl.ViewMode = saved_viewmode
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged
    End Sub
    Private Sub ViewPickFace(ByVal sender As System.Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        ' Faces are kept in pick order. The first one picked is the face the parameter is created
        ' on.
        lstFace.AddFace(e.eid)
        ' Returns focus to the dialog after the user clicks in the view.
        Focus()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        ' 5.4.4 Reset view mode to the saved value.
        oCtl.ViewMode = saved_viewmode
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        If lstFace.Count = 0 Then
            MsgBox("Please pick a face for the surface texture", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' With faces 12, 40 and 57 picked, the parameter is created on 12, and 40 and 57 are added
        ' by the loop below.
        Dim face As Integer = lstFace(0)
        Dim id As Integer

        Dim label As String
        ' A list item yields only its code ("Ra"). Typed text is trimmed, so blank input stops
        ' here.
        If Not txtLabel.SelectedItem Is Nothing Then
            label = CType(txtLabel.SelectedItem, ParamName).name
        Else
            label = txtLabel.Text.Trim
        End If
        If label = "" Then
            MsgBox("Please specify a surface texture parameter")
            Exit Sub
        End If

        Dim value As Double
        ' "0.8" passes. "abc" or an empty box stops here with nothing created.
        If txtValue.Text.Trim = "" _
                OrElse Not Double.TryParse(txtValue.Text, value) Then
            MsgBox("Please specify a numeric value for the surface texture")
            txtValue.Focus()
            Exit Sub
        End If

        Cursor = System.Windows.Forms.Cursors.WaitCursor
        Refresh()

        ' 2-14-06: ignore error if an object with the same name already exists
        On Error Resume Next

        ' Under Resume Next, a raised error skips the assignment, so id keeps its initial 0 and
        ' the failure message below is shown.
        id = oStp.oTol.AddSurfaceTextureParameter(face, label, value, txtMethod.Text)
        If id = 0 Then
            MsgBox("Could not create the surface texture", MsgBoxStyle.Exclamation)
            Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ' Clears any earlier error so the check in the loop sees only errors from adding faces.
        Err.Clear()
        ' If there is more than one face selected then add those faces to the
        ' new surface texture
        If lstFace.Count > 1 Then
            For i = 1 To lstFace.Count - 1
                oStp.oTol.AddFaceToCalloutAdd(id, lstFace(i))
                ' Faces added before the failing one remain attached. Later faces are not tried.
                If Err.Number <> 0 Then
                    MsgBox("Could not add face #" & CStr(lstFace(i)) & " to the new datum", MsgBoxStyle.Exclamation)
                    Exit For
                End If
            Next
        End If
        ' clear viewctl selection so oStp notification does not error
        oCtl.ViewCtl.ClearSelection()
        oStp.NotifyToleranceReload(Me, True)
        ' save label with same key as evaluate dialog uses
        UserSettings.SaveString("Make Surface Texture", "Parameter", label)
        ' Method and value are saved as raw text and become the defaults the next time Initialize
        ' runs.
        UserSettings.SaveString("Make Surface Texture", "Method", txtMethod.Text)
        UserSettings.SaveString("Make Surface Texture", "Value", txtValue.Text)
        Cursor = System.Windows.Forms.Cursors.Default
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    ''' <summary>
    ''' At most one button ends up checked. A mode other than these three leaves all of them
    ''' unchecked.
    ''' </summary>
    Private Sub ViewModeChanged(ByVal sender As System.Object)
        ' update the view mode buttons to correspond to the
        ' new view mode
        Dim mode As Integer = oCtl.ViewMode
        tb_rotate.Checked = (mode = CtlSTEPNCExplore.VIEW_ROTATE)
        tb_pan.Checked = (mode = CtlSTEPNCExplore.VIEW_PAN)
        tb_pickface.Checked = (mode = CtlSTEPNCExplore.VIEW_PICK_FACE)
    End Sub

    ''' <summary>
    ''' The toolbar handlers only set the mode. Updating which button is checked is left to
    ''' ViewModeChanged.
    ''' </summary>
    Private Sub Orbit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_rotate.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pan.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PAN
    End Sub

    Private Sub PickFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pickface.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub
End Class
