''' <summary>
''' Edits the STRL link of an executable. OK is returned only when a link was written.
''' </summary>
Friend Class DlgEditSTRL
    Inherits System.Windows.Forms.Form

    Private oStp As StpData
    Private nExec As Integer
    Private strOld As String

    Public Sub Initialize(ByRef data As StpData, ByVal nID As Integer)
        oStp = data
        nExec = nID

        lblExec.Text = oStp.oFind.GetExecutableName(nID)
        strOld = oStp.oApt.SetNameGetSTRL(nID)
        txtSTRL.Text = strOld
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim strNew As String = txtSTRL.Text.Trim()

        ' An unchanged link is not written again, so the caller sees no change.
        If strNew = strOld Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' An empty text clears the link. A link that fails the check is kept, with a warning.
        oStp.oApt.SetNameSTRL(nExec, strNew)
        If strNew <> "" AndAlso oStp.oApt.SetNameCheckSTRL(nExec) = 0 Then
            MsgBox("The STRL link was saved, but it does not check as a valid link", MsgBoxStyle.Exclamation)
        End If

        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
