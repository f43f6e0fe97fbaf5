''' <summary>
''' Dialog that edits the parameters of a single workpiece, all of them held in wpparams. Initialize
''' stores the StpData and passes the workplan number straight to wpparams. OK calls FlushMaterial
''' on wpparams and then closes with an OK result, while Cancel closes with a Cancel result and
''' calls no flush.
''' </summary>
Friend Class DlgPropsWorkpiece
	Inherits System.Windows.Forms.Form
	'=========================================================================================
	' PROPRIETES D'UN SETUP ET D'UNE PIECE
	'=========================================================================================
	' Class module : DlgPropsWorkpiece.frm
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
        ' Null data stops here, so wpparams is left uninitialized.
        If oStp Is Nothing Then Exit Sub

		' Unlike the executable-workpiece dialog, nWP is forwarded unchanged, zero included, and
		' no workpiece is looked up here.
		wpparams.Initialize(data, nWP)

	End Sub

	'-----------------------------------------------------------------------------------------
	' Name : cmdOK_Click
	' Role : ferme la dlg, modifs acceptées
	'-----------------------------------------------------------------------------------------
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		' The flush runs before DialogResult is set, so it has completed before the dialog reports
		' OK.
		wpparams.FlushMaterial()

		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub

	'-----------------------------------------------------------------------------------------
	' Name : cmdCancel_Click
	' Role : ferme la dlg, modifs refusées
	'-----------------------------------------------------------------------------------------
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Closing without FlushMaterial is the only difference from the OK path.
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub

  End Class
