''' <summary>
''' A ToolStrip that takes focus when it is clicked while it does not have focus.
''' </summary>
Public Class ToolStripEx
    Inherits ToolStrip

    '=====================================================================================================================
    ' C'tor's
    '=====================================================================================================================
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal ParamArray items() As ToolStripItem)
        MyBase.New(items)
    End Sub

    '=====================================================================================================================
    ' WndProc
    '=====================================================================================================================
    Private Const WM_MOUSEACTIVATE As Integer = &H21 ' 33

    ''' <summary>
    ''' Focus is taken before the base handling, which still runs for every message, this one
    ''' included.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        'are we being requested to say whether we want to activate
        'while the mouse button is down, used to support dragging stuff
        'onto inactive windows
        If (m.Msg = WM_MOUSEACTIVATE) _
            AndAlso Me.CanFocus _
            AndAlso Not Me.Focused Then
            Me.Focus()
        End If

        MyBase.WndProc(m)
    End Sub
End Class
