' Part of the main Windows Forms window: it releases the designer's component container on
' disposal and holds form-level fields for an MRU strip menu, a mount dialog and several other
' objects.
Imports System.Runtime.InteropServices.Marshal
Imports STEPNCLib
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit dispose; when disposing is False,
        ' managed objects are left untouched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Class level vars "

    Private MruMenu As MRU.MruStripMenu
    Private dlgMount As DlgMachineAxis
    Private oFeeds As PalFeeds
    Private oPosition As PalPosition
    Private oCSect As PalCrossSect
    Private oExecProps As PalExecProps
#End Region

#Region " Class level controls "

    Private alreadyFocused As Boolean

#End Region

End Class
