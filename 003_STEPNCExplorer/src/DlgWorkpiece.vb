' Fills a workpiece dialog from the StpData passed to Initialize, showing the stock (as-is) and
' finished part (to-be) of the main workpiece with their shape icon, units, material and
' dimensions. Initialize stores the data object in oStp, and cmdOK_Click later reads it to write
' back edited material names. Only materials are saved; dimensions and units are display only.
' IconText turns a shape index into the label used for both the tooltip and the shape caption.
Option Strict Off
Option Explicit On

Friend Class DlgWorkpiece
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------
    'File: DlgWorkpiece.frm - Workpiece Properties Dialog
    '
    'Comments:
    '    Displays workpiece-related properties
    '---------------------------------------------------------
    Const ICON_NONE As Short = 0 'workpiece_none.gif
    ''' <summary>
    ''' Each shape constant serves as both an index into imgList.Images and a key in IconText, so
    ''' the image list order must follow these values.
    ''' </summary>
    Const ICON_BLOCK As Short = 1 'workpiece_block.gif
    Const ICON_CYLINDER As Short = 2 'workpiece_cyl.gif
    Const ICON_EXPLICIT As Short = 3 'workpiece_shape.gif

    ''' <summary>
    ''' Set by Initialize and reused by cmdOK_Click to find the same stock and part again.
    ''' </summary>
    Dim oStp As StpData

    Sub Initialize(ByRef data As StpData)

        oStp = data
        ' With no data, the method returns before touching any control, so the form keeps its
        ' designer defaults.
        If oStp Is Nothing Then Exit Sub

        Dim nIcon As Integer
        Dim nStock As Integer
        Dim nPart As Integer

        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim length_x As Double
        Dim length_y As Double
        Dim length_z As Double

        nStock = oStp.oFind.GetWorkpieceAsIsOfMain()
        ' Stock shape kinds are tried in order block, cylinder, explicit; the first call returning
        ' nonzero picks the icon and skips the rest.
        If (oStp.oFind.GetRawpieceBlock(x, y, z, length_x, length_y, length_z) <> 0) Then
            nIcon = ICON_BLOCK
        ElseIf (oStp.oFind.GetRawpieceCylinder(x, y, z, length_x, length_y) <> 0) Then
            nIcon = ICON_CYLINDER
        ElseIf (oStp.oFind.GetRawpieceShape(x, y, z, length_x, length_y, length_z) <> 0) Then
            nIcon = ICON_EXPLICIT
        Else
            nIcon = ICON_NONE

        End If
        picStock.Image = imgList.Images.Item(nIcon)
        ToolTip1.SetToolTip((picStock), IconText((nIcon)))
        lblStkShape.Text = IconText((nIcon))
        txtRawUnit.Text = oStp.oFind.GetWorkpieceUnits(nStock)
        txtRawMaterial.Text = oStp.oFind.GetMaterialName(nStock)

        ' Cylinder stock hides the length, width and height boxes and shows diameter and length
        ' boxes instead; every other shape does the reverse.
        txtStkLength.Visible = Not nIcon = ICON_CYLINDER
        txtStkWidth.Visible = Not nIcon = ICON_CYLINDER
        txtStkHeight.Visible = Not nIcon = ICON_CYLINDER
        txtStkCylDia.Visible = nIcon = ICON_CYLINDER
        txtStkCylLen.Visible = nIcon = ICON_CYLINDER

        If (nIcon = ICON_CYLINDER) Then
            ' For a cylinder, length_y is shown as the diameter and length_x as the length,
            ' matching the two lengths passed to GetRawpieceCylinder.
            txtStkCylDia.Text = Format(length_y, "0.0#####")
            txtStkCylLen.Text = Format(length_x, "0.0#####")
        Else
            txtStkLength.Text = Format(length_x, "0.0#####")
            txtStkWidth.Text = Format(length_y, "0.0#####")
            txtStkHeight.Text = Format(length_z, "0.0#####")
        End If

        nPart = oStp.oFind.GetWorkpieceToBeOfMain()
        ' The part is only checked for an explicit shape, so nIcon here is ICON_EXPLICIT or
        ' ICON_NONE and the box fields are the ones shown.
        If (oStp.oFind.GetWorkpieceShape(x, y, z, length_x, length_y, length_z) <> 0) Then
            nIcon = ICON_EXPLICIT
        Else
            nIcon = ICON_NONE

        End If
        picWP.Image = imgList.Images.Item(nIcon)
        ToolTip1.SetToolTip((picWP), IconText((nIcon)))
        lblWPShape.Text = IconText((nIcon))
        txtPartUnit.Text = oStp.oFind.GetWorkpieceUnits(nPart)
        txtPartMaterial.Text = oStp.oFind.GetMaterialName(nPart)

        txtWPLength.Visible = Not nIcon = ICON_CYLINDER
        txtWPWidth.Visible = Not nIcon = ICON_CYLINDER
        txtWPHeight.Visible = Not nIcon = ICON_CYLINDER
        txtWPCylDia.Visible = nIcon = ICON_CYLINDER
        txtWPCylLen.Visible = nIcon = ICON_CYLINDER

        If (nIcon = ICON_CYLINDER) Then
            txtWPCylDia.Text = Format(length_y, "0.0#####")
            txtWPCylLen.Text = Format(length_x, "0.0#####")
        Else
            txtWPLength.Text = Format(length_x, "0.0#####")
            txtWPWidth.Text = Format(length_y, "0.0#####")
            txtWPHeight.Text = Format(length_z, "0.0#####")
        End If


    End Sub
    ''' <summary>
    ''' Each material is written back only when its text differs from the stored name. Editing just
    ''' the part material calls material and Changed once, and leaving both unchanged does not mark
    ''' the data changed.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Dim nStock As Integer
        Dim nPart As Integer

        nStock = oStp.oFind.GetWorkpieceAsIsOfMain()
        nPart = oStp.oFind.GetWorkpieceToBeOfMain()
        If (txtRawMaterial.Text <> oStp.oFind.GetMaterialName(nStock)) Then
            oStp.oProcess.material(nStock, txtRawMaterial.Text)
            oStp.Changed()
        End If

        If (txtPartMaterial.Text <> oStp.oFind.GetMaterialName(nPart)) Then
            oStp.oProcess.material(nPart, txtPartMaterial.Text)
            oStp.Changed()
        End If

        ' Setting DialogResult lets a caller using ShowDialog tell OK from Cancel.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Any value outside 0 to 3 falls to Case Else and gives "Unknown Shape".
    ''' </summary>
    Private Function IconText(ByRef nIcon As Integer) As String

        Select Case nIcon
            Case ICON_NONE : IconText = "No Shape"
            Case ICON_BLOCK : IconText = "Block Shape"
            Case ICON_CYLINDER : IconText = "Cylinder Shape"
            Case ICON_EXPLICIT : IconText = "Explicit Shape"
            Case Else : IconText = "Unknown Shape"
        End Select

    End Function


End Class
