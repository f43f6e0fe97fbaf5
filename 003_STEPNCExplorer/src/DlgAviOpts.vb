''' <summary>
''' A modal dialog that collects a title and a timestamp flag for a caller, which builds it with a
''' StpData, shows it, and reads TitleText and TitleStamp once DialogResult is OK. It opens with the
''' file-name choice and the timestamp box ticked. TitleText returns the typed text when the custom
''' choice is set, and otherwise only the name part of oStp.strFileName. Typing in the title box
''' selects the custom choice.
''' </summary>
Public Class DlgAviOpts
    Dim oStp As StpData

    Public Sub New(ByVal data As StpData)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        oStp = data
        opt_filename.Checked = True
        chk_timestamp.Checked = True
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Function TitleText() As String
        If opt_custom.Checked Then
            Return txtTitle.Text
        Else
            Return System.IO.Path.GetFileName(oStp.strFileName)
        End If
    End Function
    Public Function TitleStamp() As Boolean
        Return chk_timestamp.Checked
    End Function
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If Not opt_custom.Checked Then
            opt_custom.Checked = True
        End If
    End Sub
End Class
