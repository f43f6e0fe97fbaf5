''' <summary>
''' Base window for tool palettes shown over the main form. It restores its layout when it becomes
''' visible and saves it when hidden, and on closing it stores under "Forms\" plus its title whether
''' it stayed shown, which WasVisible reads back.
''' </summary>
Public Class Palette

    ''' <summary>
    ''' Empty hook that ShowPalette calls before showing; subclasses override it to bind to the
    ''' control.
    ''' </summary>
    Public Overridable Overloads Sub Initialize(ByRef ctl As CtlSTEPNCExplore)

    End Sub

    Public Sub ShowPalette(ByRef ctl As CtlSTEPNCExplore)
        Initialize(ctl)
        Me.Show(Main.FindForm)
    End Sub

    Public Sub ClosePalette()
        Me.Close()
    End Sub

    Public Function WasVisible(Optional ByVal dflt As Boolean = True) As Boolean

        ' Reads the flag PalFormClosing stores, or dflt if none was saved.
        WasVisible = QueryBoolean("Forms\" & Me.Text, "Shown", dflt)

    End Function

    Private Sub PalVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If DesignMode = True Then Exit Sub

        If Me.Visible = True Then
            RestoreFormLayout(Me, "")
        Else
            SaveFormLayout(Me, "")
        End If

    End Sub

    Private Sub PalFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.DesignMode = True Then Exit Sub

        ' Only want to "save" it closed by the user (not by selecting another ctl/document)
        SaveBoolean("Forms\" & Me.Text, "Shown", Me.Visible And Not (e.CloseReason = CloseReason.UserClosing))
        If Me.Visible Then
            SaveFormLayout(Me, "")
            Main.RefreshToolbar()
        End If
    End Sub

End Class
