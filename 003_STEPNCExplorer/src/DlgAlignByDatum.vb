''' <summary>
''' Moves one workpiece so that three datums on it line up with three datums on another workpiece.
''' Initialize must be called before showing the form: it stores the control and its data, refuses
''' projects with fewer than two workpieces, and loads both workpiece lists. OK validates both
''' selections and datum fields, asks the tolerance object to place the workpiece, then requests a
''' geometry reload. The outcome reaches the caller through DialogResult.
''' </summary>
Friend Class DlgAlignByDatum
    Inherits System.Windows.Forms.Form

    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData

    ''' <summary>
    ''' Returns False before loading any list when the project has under two workpieces, so the
    ''' caller should not show the dialog then.
    ''' </summary>
    Public Function Initialize(ByRef ctl As CtlSTEPNCExplore) As Boolean
        Me.oCtl = ctl
        Me.oStp = ctl.Data

        If Me.oStp.oFind.GetWorkpieceCount < 2 Then
            MsgBox("The project must contain at least two workpieces to align to each other", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Me.txtOriginDat.Text = ""
        Me.txtTargetDat.Text = ""

        Me.lstOriginWP.Initialize(Me.oStp)
        Me.lstOriginWP.Text = " - Select Workpiece to Move - "
        Me.lstOriginWP.LoadWorkpieces()

        Me.lstTargetWP.Initialize(Me.oStp)
        Me.lstTargetWP.Text = " - Select Workpiece to Align With - "
        Me.lstTargetWP.LoadWorkpieces()

        Return True
    End Function

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        ' A SelectedWorkpiece of zero means nothing has been chosen from the list.
        If Me.lstOriginWP.SelectedWorkpiece = 0 Then
            MsgBox("Please select a workpiece to move", MsgBoxStyle.Exclamation)
            Me.lstOriginWP.Focus()
            Return
        End If
        ' The trimmed text must be exactly three characters, one per datum, so "ABC" passes while
        ' "AB" or "A B C" (five characters) is rejected.
        If Me.txtOriginDat.Text.Trim.Length <> 3 Then
            MsgBox("Please select a three datums on the part", MsgBoxStyle.Exclamation)
            Me.txtOriginDat.Focus()
            Return
        End If

        If Me.lstTargetWP.SelectedWorkpiece = 0 Then
            MsgBox("Please select a workpiece to align with", MsgBoxStyle.Exclamation)
            Me.lstTargetWP.Focus()
            Return
        End If
        If Me.txtTargetDat.Text.Trim.Length <> 3 Then
            MsgBox("Please select a three datums to align with", MsgBoxStyle.Exclamation)
            Me.txtTargetDat.Focus()
            Return
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' The target workpiece and its datums come first and the workpiece being moved second, so
        ' swapping the pairs would move the wrong part.
        Me.oStp.oTol.WorkpiecePlacementUsingDatum( _
            Me.lstTargetWP.SelectedWorkpiece, _
            Me.txtTargetDat.Text.Trim, _
            Me.lstOriginWP.SelectedWorkpiece, _
            Me.txtOriginDat.Text.Trim)

        ' The reload runs after placement so that views pick up the workpiece's new position.
        Call oStp.NotifyGeometryReload(Me, True)

        Me.Cursor = Cursors.Default
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


End Class
