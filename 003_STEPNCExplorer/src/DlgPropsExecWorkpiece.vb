''' <summary>
''' Dialog that shows the as-is and to-be executable workpieces of one workplan side by side, the
''' first in rawparams and the second in wpparams. Initialize must be called before the dialog is
''' shown: it stores the StpData, resolves the workplan number and fills both editors. OK calls
''' FlushMaterial on both editors and then closes with an OK result. Cancel closes with a Cancel
''' result and calls no flush.
''' </summary>
Friend Class DlgPropsExecWorkpiece
	Inherits System.Windows.Forms.Form
	'=========================================================================================
	' PROPRIETES D'UN SETUP ET D'UNE PIECE
	'=========================================================================================
	' Class module : DlgPropsExecWorkpiece.frm
	'=========================================================================================

	'-----------------------------------------------------------------------------------------
	' VARIABLES INTERNES
	'-----------------------------------------------------------------------------------------
	Private oStp As StpData

	'-----------------------------------------------------------------------------------------
	' Name : Initialize
	' Role : initialise la dlg avant de l'afficher
	'-----------------------------------------------------------------------------------------
	Public Overloads Sub Initialize(ByRef data As StpData, Optional ByVal nWP As Integer = 0)

		oStp = data
		' With no data the method returns before either editor is initialized, so oStp stays
		' Nothing.
		If oStp Is Nothing Then Exit Sub

		'--- obtient le workplan courant
		If nWP = 0 Then
			' Zero is the default for nWP and selects the main workplan, so callers can leave the
			' argument out.
			nWP = oStp.oFind.GetMainWorkplan
		End If

		' Both workpieces are looked up with the same nWP, so the two editors always refer to one
		' workplan.
		rawparams.Initialize(data, oStp.oFind.GetExecutableWorkpieceAsIs(nWP))
		wpparams.Initialize(data, oStp.oFind.GetExecutableWorkpieceToBe(nWP))

	End Sub

	'-----------------------------------------------------------------------------------------
	' Name : cmdOK_Click
	' Role : ferme la dlg, modifs acceptées
	'-----------------------------------------------------------------------------------------
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		' Both flushes run before DialogResult is set, so they have completed by the time the
		' dialog reports OK.
		rawparams.FlushMaterial()
		wpparams.FlushMaterial()

		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub

	'-----------------------------------------------------------------------------------------
	' Name : cmdCancel_Click
	' Role : ferme la dlg, modifs refusées
	'-----------------------------------------------------------------------------------------
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Cancel skips FlushMaterial on both editors.
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub
End Class
