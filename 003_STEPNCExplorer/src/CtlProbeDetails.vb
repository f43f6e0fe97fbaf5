' Shows the details of a workpiece probing workingstep: the tolerances attached to the step and
' every probe of the step's feature, with its expected point and result values. Initialize must
' run first, because UpdateValues does nothing until the data object is set. ShowWorkingstep,
' ShowWorkplan and ShowWorkpiece each set the current step ID and then refresh. A refresh
' requested while the control is hidden is only flagged in NeedsReload, and the VisibleChanged
' handler runs it once the control is shown again. The Eval button evaluates the tolerance list
' and notifies the shared data object.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

<System.Drawing.ToolboxBitmap(GetType(CtlProbeDetails), "CtlProbeDetails.ToolboxBitmap")> _
Public Class CtlProbeDetails
    Inherits System.Windows.Forms.UserControl
    Private Const FIELD_OFFSET As Short = 150
    Private Const FRAME_OFFSET As Short = 270
    Private Const FIELD_IN_FRAME_OFFSET As Short = 185
    Private nFieldLeft As Short
    Private nWSID As Integer
    Private Const COLOR_RED As Integer = 204 'b/g/r hex 0000CC
    Private Const COLOR_YELLOW As Integer = 43690 'b/g/r hex 00AAAA
    Private Const COLOR_GREEN As Integer = 43520 'b/g/r hex 00AA00
    Private oStp As StpData
    Private boldfont As Font
    ''' <summary>
    ''' Set when UpdateValues was skipped because the control was hidden.
    ''' </summary>
    Private NeedsReload As Boolean

    Public Sub Initialize(ByRef data As StpData)
        oStp = data
        lstTols.Initialize(data)
        lstOps.SmallImageList = Icons.GetList

        boldfont = New Font(Me.Font, FontStyle.Bold)

        NeedsReload = False

    End Sub
    Public Sub ShowWorkingstep(ByRef nID As Integer)
        nWSID = nID
        UpdateValues()


    End Sub
    ''' <summary>
    ''' The nID argument is not stored, so this always shows the "no probe" state.
    ''' </summary>
    Public Sub ShowWorkplan(ByRef nID As Integer)

        nWSID = 0
        UpdateValues()


    End Sub
    Public Sub ShowWorkpiece()
        nWSID = 0
        UpdateValues()


    End Sub
    Public Sub UpdateValues()

        Dim tnum As Integer
        Dim a_tnum As Double
        Dim a_value As Double
        Dim i, nTpID As Integer
        Dim ptstr As String
        Dim x_exp, y_exp, z_exp, h_exp, r_exp, p_exp As Double
        Dim li As ListViewItem
        Dim s As String

        If oStp Is Nothing Then Exit Sub

        ' Skipping hidden refreshes avoids rebuilding lists nobody can see, and the flag makes
        ' sure the refresh is not lost.
        If Not Visible Then
            NeedsReload = True
            Exit Sub
        Else
            NeedsReload = False
        End If


        ' OrElse stops the type lookup from running for an ID of 0.
        If nWSID = 0 OrElse oStp.oFind.GetExecutableType(nWSID) <> "WORKPIECE_PROBING" Then
            lblName.Text = "no probe"
            lstOps.Items.Clear()
            lstTols.ResetItems()
            cmdEvalTol.Visible = False
            Exit Sub
        End If
        cmdEvalTol.Visible = True
        ' Probes are listed per feature rather than per step, so every probe of this feature
        ' appears.
        tnum = oStp.oFind.GetFeatureID(nWSID)

        lstTols.ResetItems()
        For i = 0 To oStp.oTol.GetWorkingstepToleranceCount(nWSID) - 1
            lstTols.InsertItem((oStp.oTol.GetWorkingstepToleranceNext(nWSID, i)))
        Next
        lstTols.AdjustColumns()

        lblName.Text = "Feature #" & tnum 'other information
        lstOps.Items.Clear()

        For i = 0 To oStp.oTol.GetToleranceProbeCount(tnum) - 1
            nTpID = oStp.oTol.GetToleranceProbeNext(tnum, i)
            ptstr = oStp.oTol.GetProbeInitialData(nTpID, x_exp, y_exp, z_exp, h_exp, r_exp, p_exp)
            a_tnum = oStp.oTol.GetProbeResultData(nTpID, a_value)
            ' Image index 11 refers to the list set in Initialize.
            li = lstOps.Items.Add("", 11)
            ' Without this, the fonts and colours set on single subitems below would be overridden
            ' by the item style.
            li.UseItemStyleForSubItems = False
            li.SubItems.Add(ptstr)
            li.SubItems.Add("(" & Format(x_exp, "0.0#####") & "," & Format(y_exp, "0.0#####") & "," & Format(z_exp, "0.0#####") & ")")
            li.SubItems.Add(Format(a_value, "0.0#####"))
            li.SubItems.Add(Format(a_tnum, "0.0#####"))

            ' Str adds a leading space for positive numbers, so 42 becomes " 42".
            li.Tag = Str(nTpID)
            ' Only the probe whose ID equals the shown workingstep is made bold and focused.
            If nTpID = nWSID Then
                li.SubItems(1).Font = boldfont
                li.SubItems(2).Font = boldfont
                li.SubItems(3).Font = boldfont
                li.SubItems(4).Font = boldfont
                lstOps.FocusedItem = li
            End If

            ' The grade colour is applied after the bold check, so it sets the colour of subitem 1
            ' in any case. Other grade strings keep the default colour.
            s = oStp.oTol.GetProbeGrade(nTpID)
            If s = "tolerance red" Then
                li.SubItems(1).Font = boldfont
                li.SubItems(1).ForeColor = System.Drawing.Color.Red
            ElseIf s = "tolerance yellow" Then
                li.SubItems(1).Font = boldfont
                li.SubItems(1).ForeColor = System.Drawing.Color.Yellow
            ElseIf s = "tolerance green" Then
                li.SubItems(1).Font = boldfont
                li.SubItems(1).ForeColor = System.Drawing.Color.Green

            End If

        Next i

        lstOps.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)


    End Sub

    Private Sub Eval_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEvalTol.Click
        lstTols.EvaluateTols()
        ' Me is passed, presumably so the data object can tell which control sent the change.
        oStp.NotifyToleranceRefreshValues(Me, False)
    End Sub

    Private Sub DoVisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If CType(sender, UserControl).Visible Then
            ' Runs the refresh that was deferred while the control was hidden.
            If NeedsReload Then
                UpdateValues()
            End If
        End If
    End Sub
End Class
