' A dialog for viewing and editing one workplan's machine parameters: feedrate, spindle speed,
' power, torque and machine name. Initialize must run first, because it binds the StpData and the
' workplan that the click handlers use. The OK handler writes the boxes back through oStp.oProcess
' only after an edit, and the delete handler removes the parameters. Both call oStp.Changed and
' close with OK.
Option Strict Off
Option Explicit On

Friend Class DlgMachineParams
	Inherits System.Windows.Forms.Form
    Private oStp As StpData
    Private bDirty As Boolean
    Private nWP As Integer
	''' <summary>
	''' A zero nID stands for the main workplan from oFind.
	''' </summary>
	Public Sub Initialize(ByRef data As StpData, Optional ByVal nID As Integer = 0)
        oStp = data
        bDirty = False
		
		nWP = nID
		If nWP = 0 Then
            nWP = oStp.oFind.GetMainWorkplan()
		End If
        ' missing machine parameters in this workingstep/workplan
		If "unknown" = oStp.oFind.GetMachineParamatersFeedrateUnit(nWP) Or "unknown" = oStp.oFind.GetMachineParametersSpindleSpeedUnit(nWP) Or "unknown" = oStp.oFind.GetMachineParametersSpindlePowerUnit(nWP) Or "unknown" = oStp.oFind.GetMachineParametersSpindleTorqueUnit(nWP) Then
            ' If any of the four units reads "unknown", all four values are set to zero before
            ' they are read back into the boxes.
            oStp.oProcess.SetMachineParametersSpeedFeed(nWP, 0, 0, 0, 0)
        End If
        txtFeed.Text = CStr(oStp.oFind.GetMachineParametersFeedrate(nWP))
        ' may be evoked other way than via click event on feedrate so has no effect
        lblUnitFeed.Text = oStp.oFind.GetMachineParamatersFeedrateUnit(nWP)
        txtSpindle.Text = CStr(oStp.oFind.GetMachineParametersSpindleSpeed(nWP))
        lblUnitSpin.Text = oStp.oFind.GetMachineParametersSpindleSpeedUnit(nWP)
        txtPower.Text = CStr(oStp.oFind.GetMachineParametersSpindlePower(nWP))
        lblUnitPow.Text = oStp.oFind.GetMachineParametersSpindlePowerUnit(nWP)
        txtTorque.Text = CStr(oStp.oFind.GetMachineParametersSpindleTorque(nWP))
        lblUnitTorq.Text = oStp.oFind.GetMachineParametersSpindleTorqueUnit(nWP)
        Dim len As Integer
        txtName.Text = oStp.oFind.GetMachineParametersMachineName(nWP, len)
        ' Filling the boxes above raises TextChanged, which sets the flag, so it is cleared again
        ' here.
        bDirty = False
    End Sub

    ''' <summary>
    ''' One handler serves all five text boxes, so any edit marks the dialog dirty.
    ''' </summary>
    Private Sub txtFeed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpindle.TextChanged, txtName.TextChanged, txtFeed.TextChanged, txtPower.TextChanged, txtTorque.TextChanged
        bDirty = True
    End Sub
	
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub
	
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
        ' Nothing is written unless a box changed. Otherwise each number is parsed with Val, so
        ' "250mm" gives 250 and "abc" gives 0.
        If Not bDirty Then
        Else
            ' added dirty flag so here if earlier changes and then checks here if further
            ' changes, write back only if so earlier get overwritten by default zeros
            ' if a new machine is selected and no changes entered (width zero input)
            oStp.oProcess.SetMachineParametersSpeedFeed(nWP, Val(txtFeed.Text), Val(txtPower.Text), Val(txtSpindle.Text), Val(txtTorque.Text))
            Dim len As Integer
            ' The name is written only when it differs from the stored one.
            If txtName.Text <> oStp.oFind.GetMachineParametersMachineName(nWP, len) Then
                oStp.oProcess.SetMachineParametersMachineName(nWP, txtName.Text)
            End If
            oStp.Changed()
        End If
		DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
	End Sub
	
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Deleting also returns OK, just as a saved edit does.
        oStp.oProcess.SetMachineParametersDelete(nWP)
        oStp.Changed()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
