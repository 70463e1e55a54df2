' Fills the about dialog's caption and labels from the application's assembly information when the
' form loads. Clicking OK closes the dialog. Clicking the link label or the picture hands a fixed
' web address to the shell.
Imports System.Reflection

Partial Public NotInheritable Class AboutBox1

#Region "Assemblyattributen accessors"

  Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' If the assembly title is empty, the caption falls back to the assembly name with any
    ' extension stripped, so a blank title and the name "Tool" give "About Tool".
    Me.Text = String.Format("About {0}", If(My.Application.Info.Title <> "", My.Application.Info.Title, System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)))
    Me.LabelProductName.Text = My.Application.Info.ProductName
    Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
    Me.LabelCopyright.Text = My.Application.Info.Copyright
    Me.LabelCompanyName.Text = My.Application.Info.CompanyName
  End Sub

#End Region

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    Me.Close()
  End Sub

  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    ' Process.Start with a URL lets the shell open it in the default browser.
    System.Diagnostics.Process.Start("http://www.softwarehouse.example/antisepticen.php")
  End Sub

  Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    System.Diagnostics.Process.Start("http://www.softwarehouse.example/donatiedoenen.php")
  End Sub

End Class
