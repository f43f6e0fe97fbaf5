Public NotInheritable Class DlgAbout
    Private Sub AboutBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As String
        ' An empty assembly title falls back to the assembly name without its extension, so the
        ' caption never reads a bare "About ".
        If My.Application.Info.Title <> "" Then
            t = My.Application.Info.Title
        Else
            t = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("About {0}", t)
        Me.txtProduct.Text = My.Application.Info.ProductName
        Me.txtVersion.Text = String.Format("Version {0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Me.tbCopyright.Text = My.Application.Info.Copyright & " by " & My.Application.Info.CompanyName
        Me.tbCopyright.AppendText(vbNewLine)
        Me.tbCopyright.AppendText(vbNewLine)
        Me.tbCopyright.AppendText(My.Application.Info.Trademark)
        Me.tbCopyright.AppendText(vbNewLine)
        Me.tbCopyright.AppendText(vbNewLine)
        Me.tbCopyright.AppendText("For the latest updates and information, visit us on the web at www.drabetro.com")

        Dim oSys As New STEPNCLib.StepncSystem
        Me.tbLicense.Text = "Licensed To:" & vbNewLine
        ' Without a key, a fixed fallback line replaces the owner and company.
        If oSys.GetKeyPresent Then
            Me.tbLicense.AppendText(oSys.GetKeyOwner & vbNewLine)
            Me.tbLicense.AppendText(oSys.GetKeyCompany)
        Else
            Me.tbLicense.AppendText("Machining Partner (no key present)")
        End If

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
