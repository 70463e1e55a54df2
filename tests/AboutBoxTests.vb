Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Both tests run on the one STA message loop that Application.Run uses, which is why the assembly
''' attribute above turns off parallel test runs.
''' </summary>
Public Class AboutBoxTests

  <Fact>
  Public Sub ShowsTheAssemblyInfoAndOKClosesIt()
    Dim Info As Assembly = GetType(AboutBox1).Assembly
    Dim About As New AboutBox1
    Dim Shown As String() = Nothing
    ' The captions are read once the box is shown, then OK is clicked, so RunUntilClosed returning
    ' True proves OK alone closed the box.
    AddHandler About.Shown, Sub()
                              Shown = {About.Text, About.LabelProductName.Text, About.LabelVersion.Text, About.LabelCopyright.Text, About.LabelCompanyName.Text}
                              About.OKButton.PerformClick()
                            End Sub

    Assert.True(RunUntilClosed(About))
    Assert.Equal({"About " & Info.GetCustomAttribute(Of AssemblyTitleAttribute)().Title,
                  Info.GetCustomAttribute(Of AssemblyProductAttribute)().Product,
                  "Version " & Info.GetName().Version.ToString(),
                  If(Info.GetCustomAttribute(Of AssemblyCopyrightAttribute)()?.Copyright, ""),
                  Info.GetCustomAttribute(Of AssemblyCompanyAttribute)().Company}, Shown)
  End Sub

End Class
