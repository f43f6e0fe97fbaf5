''' <summary>
''' Optimizes the feeds of an executable by setting its feed overrides, which the library uses for
''' the optimized time. Every override starts at the percentage given here.
''' </summary>
Friend Class DlgOptimize
    Inherits System.Windows.Forms.Form

    Private oStp As StpData
    Private nExec As Integer

    Public Sub Initialize(ByRef data As StpData, ByVal nID As Integer)
        oStp = data
        nExec = nID

        lblExec.Text = oStp.oFind.GetExecutableName(nID)
        lblBaseTime.Text = Utilities.TimeAsString(oStp.oFind.GetExecutableBaseTime(nID))
        lblOptTime.Text = Utilities.TimeAsString(oStp.oFind.GetExecutableOptimizedTime(nID))
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim dPercent As Double
        If Not Utilities.IsStringToDoubleValid(txtOverride.Text.Trim(), dPercent) OrElse dPercent <= 0 Then
            MsgBox("Please specify a positive numeric value for the feed override", MsgBoxStyle.Exclamation)
            txtOverride.Focus()
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()
        ' The library takes the override as a factor of the programmed feed, so 100% is 1.0.
        oStp.oProcess.InitializeOverrides(nExec, dPercent / 100, CInt(IIf(chkOnlyCross.Checked, 1, 0)))
        Me.Cursor = System.Windows.Forms.Cursors.Default

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
