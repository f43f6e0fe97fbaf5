Public Class TreeViewEx
    Inherits TreeView

#Region "Variables"
#End Region

#Region "Methods"

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Select Case m.Msg
            ' A zero Result marks the message handled. Every other message reaches the base
            ' control.
            Case &H203 ' WM_LBUTTONDBLCLK
                'Swallow the double click so that the underlying control
                'does not toggle the node on its own.
                m.Result = IntPtr.Zero
            Case Else
                MyBase.WndProc(m)
        End Select

    End Sub

#End Region

End Class
