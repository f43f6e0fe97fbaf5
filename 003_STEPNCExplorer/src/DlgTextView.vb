''' <summary>
''' Shows a text file read-only. The caller sets the title and names the file.
''' </summary>
Public Class DlgTextView

    ''' <summary>
    ''' Lines are joined with CR LF so a file with bare LF endings still shows line by line. A file
    ''' that cannot be read shows a short message in its place.
    ''' </summary>
    Public Sub DisplayFile(ByVal strFile As String)
        Try
            txtView.Text = String.Join(vbCrLf, System.IO.File.ReadAllLines(strFile))
        Catch ex As Exception
            txtView.Text = "Could not read " & strFile
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
