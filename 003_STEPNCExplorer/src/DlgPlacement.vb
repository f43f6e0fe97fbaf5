' Shows and edits the placement of the main workpiece, rawpiece or fixture in nine text boxes. The
' caller runs InitializePlacement to fill the boxes from the model, shows the form, and on OK
' calls CommitPlacement to write the values back through oApt. Both methods look up the geometry
' again from the type, so the same type must be passed to both.
Option Strict Off
Option Explicit On

Imports STEPNCLib

Friend Class DlgPlacement
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Chooses which oFind lookup both methods use to get the geometry.
	''' </summary>
	Public Enum GeomType
		Workpiece
		Rawpiece
		Fixture
	End Enum
	
	'Initialise class members from data supplied
	Public Sub InitializePlacement(ByVal data As StpData, ByVal type As GeomType)
		Dim rotX As Double
		Dim rotY As Double
		Dim rotZ As Double
		Dim refX As Double
		Dim refY As Double
		Dim refZ As Double
		Dim x As Double
		Dim y As Double
		Dim z As Double
		Dim wp As Integer
		
		Select Case type
			Case GeomType.Workpiece
				Text = "Placement - Workpiece"
				wp = data.oFind.GetWorkpieceToBeOfMain()
			Case GeomType.Rawpiece
				Text = "Placement - Rawpiece"
				wp = data.oFind.GetWorkpieceAsIsOfMain()
			Case GeomType.Fixture
				Text = "Placement - Fixture"
				wp = data.oFind.GetWorkpieceFixtureOfMain()
		End Select
		
		' A result of 0 means there is no such geometry, so only the title changes and the boxes
		' keep their current text.
		If wp = 0 Then
			Exit Sub
		End If
		
		data.oApt.GetWorkpiecePlacement(wp, x, y, z, rotX, rotY, rotZ, refX, refY, refZ)
		
		' Invariant formatting always writes a period as the decimal point, which Val in
		' CommitPlacement reads back whatever the user's locale.
		txtStockLocationX.Text = x.ToString(CultureInfo.InvariantCulture)
		txtStockLocationY.Text = y.ToString(CultureInfo.InvariantCulture)
		txtStockLocationZ.Text = z.ToString(CultureInfo.InvariantCulture)
		
		txtAxisX.Text = rotX.ToString(CultureInfo.InvariantCulture)
		txtAxisY.Text = rotY.ToString(CultureInfo.InvariantCulture)
		txtAxisZ.Text = rotZ.ToString(CultureInfo.InvariantCulture)
		
		txtRefX.Text = refX.ToString(CultureInfo.InvariantCulture)
		txtRefY.Text = refY.ToString(CultureInfo.InvariantCulture)
		txtRefZ.Text = refZ.ToString(CultureInfo.InvariantCulture)
	End Sub
	
	Public Sub CommitPlacement(ByVal data As StpData, ByVal type As GeomType)
		Dim x As Double
		Dim y As Double
		Dim z As Double
		Dim rotX As Double
		Dim rotY As Double
		Dim rotZ As Double
		Dim refX As Double
		Dim refY As Double
		Dim refZ As Double
		Dim wp As Integer
		
		'Gather the new details
		x = Val(txtStockLocationX.Text)
		' Val, here and on the line above, stops at the first character it cannot parse, so
		' "12.5mm" gives 12.5 and an empty box gives 0 without an error.
		y = Val(txtStockLocationY.Text)
		z = Val(txtStockLocationZ.Text)
		rotX = Val(txtAxisX.Text)
		rotY = Val(txtAxisY.Text)
		rotZ = Val(txtAxisZ.Text)
		refX = Val(txtRefX.Text)
		refY = Val(txtRefY.Text)
		refZ = Val(txtRefZ.Text)
		
		Select Case type
			Case GeomType.Workpiece
				wp = data.oFind.GetWorkpieceToBeOfMain()
			Case GeomType.Rawpiece
				wp = data.oFind.GetWorkpieceAsIsOfMain()
			Case GeomType.Fixture
				wp = data.oFind.GetWorkpieceFixtureOfMain()
		End Select
		
		' With no geometry of this type, nothing is written and the edits are dropped.
		If wp = 0 Then
			Exit Sub
		End If
		
		data.oApt.PutWorkpiecePlacement(wp, x, y, z, rotX, rotY, rotZ, refX, refY, refZ)
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' Setting DialogResult lets a ShowDialog caller tell OK from Cancel before it commits.
		DialogResult = Windows.Forms.DialogResult.OK
		Close()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		DialogResult = Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
End Class
