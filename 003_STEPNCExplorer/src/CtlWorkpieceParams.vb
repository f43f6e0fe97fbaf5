' Shows one workpiece's shape, dimensions, name and material in a form control, and writes an
' edited material name back. Initialize stores the data source and workpiece id. It then asks the
' finder for a block, a cylinder and an explicit shape, in that order, and fills the text boxes
' and icon from the first lookup that returns nonzero. FlushMaterial reuses the stored source and
' id, so Initialize must be called first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class CtlWorkpieceParams

    ''' <summary>
    ''' Indices into imgList; each branch of Initialize picks its picture by these, so the image
    ''' list order must match them.
    ''' </summary>
    Const ICON_NONE As Short = 0
    Const ICON_BLOCK As Short = 1
    Const ICON_CYLINDER As Short = 2
    Const ICON_EXPLICIT As Short = 3

    Private oStp As StpData
    ' data source for object
    Private nWP As Integer
    ' workpiece id for object (displayed)

    Public Sub Initialize(ByRef data As StpData, ByVal wkpc As Integer)
        'Initialize control to display workpiece
        If data Is Nothing Then Exit Sub
        oStp = data
        nWP = wkpc

        Dim sUnits As String
        ' The finder lookups fill these by reference; which one shows as length, width or height
        ' depends on its argument position in each call.
        Dim dZ As Double
        Dim dY As Double
        Dim dX As Double
        Dim nText As Double
        Dim nIdx As Double
        Dim nType As Double

        'Get units of measure string
        sUnits = oStp.oFind.GetWorkpieceUnits(nWP)

        'Display workpiece shape and parameters
        If nWP <> 0 AndAlso oStp.oFind.GetWorkpieceBlock(nWP, nText, nIdx, nType, dZ, dY, dX) <> 0 Then
            'Advanced block
            txtX.Text = VB.Format(dY, "Length (x) = 0.0##### ") & sUnits
            txtY.Text = VB.Format(dX, "Width (y)  = 0.0##### ") & sUnits
            txtZ.Text = VB.Format(dZ, "Height (z) = 0.0##### ") & sUnits
            txtShape.Text = "Parametric Block Shape"
            picWP.Image = imgList.Images(ICON_BLOCK)
        ElseIf nWP <> 0 AndAlso oStp.oFind.GetWorkpieceCylinder(nWP, nText, nIdx, nType, dZ, dY) <> 0 Then
            'Advanced cylinder
            txtX.Text = VB.Format(dZ, "Length = 0.0##### ") & sUnits
            txtY.Text = VB.Format(dY, "Diameter = 0.0##### ") & sUnits
            txtZ.Text = String.Empty
            txtShape.Text = "Parametric Cylinder Shape"
            picWP.Image = imgList.Images(ICON_CYLINDER)
        ElseIf nWP <> 0 AndAlso oStp.oFind.GetWorkpieceShape(nWP, nText, nIdx, nType, dY, dX, dZ) <> 0 Then
            'Advanced explicit geometry
            txtX.Text = VB.Format(dY, "Length (x) = 0.0##### ") & sUnits
            txtY.Text = VB.Format(dX, "Width (y)  = 0.0##### ") & sUnits
            txtZ.Text = VB.Format(dZ, "Height (z) = 0.0##### ") & sUnits
            txtShape.Text = "Explicit Geometric Shape"
            picWP.Image = imgList.Images(ICON_EXPLICIT)
        Else
            'Default to no shape
            txtX.Text = String.Empty
            txtY.Text = String.Empty
            txtZ.Text = String.Empty
            txtShape.Text = "No Workpiece Shape"
            ' Also reached when nWP is 0, because AndAlso then skips every lookup.
            picWP.Image = imgList.Images(ICON_NONE)
        End If

        'Display workpiece material
        If nWP <> 0 Then
            txtMaterial.Text = oStp.oFind.GetMaterialName(nWP)
            txtMaterial.Enabled = True
            txtName.Text = oStp.oFind.GetWorkpieceName(nWP)
        Else
            txtMaterial.Text = String.Empty
            ' With no workpiece the material box is disabled, matching FlushMaterial, which
            ' ignores id zero.
            txtMaterial.Enabled = False
            txtName.Text = "- -"
        End If
    End Sub

    Public Sub FlushMaterial()

        'If no workpiece then bale
        If oStp Is Nothing Or nWP = 0 Then Exit Sub

        ' Writing and calling Changed only on a real difference keeps the data from being flagged
        ' modified when the material was left untouched.
        If Me.txtMaterial.Text <> oStp.oFind.GetMaterialName(nWP) Then
            Call oStp.oProcess.material(nWP, Me.txtMaterial.Text)
            oStp.Changed()
        End If

    End Sub

End Class
