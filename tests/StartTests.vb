' Windows Forms under Mono is not safe from two threads at once, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartOpensTheGeneratorWindow()
        Dim window As Form = Nothing
        Dim sheet As String = Nothing
        ' Main's message loop runs this timer on the same thread; closing the window ends Main.
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick, Sub()
                                  look.Stop()
                                  window = Application.OpenForms.OfType(Of Global.AssassinTargetGen.AssassinTargetGen)().FirstOrDefault()
                                  If window IsNot Nothing Then sheet = window.Controls("contentBox").Text
                                  Application.OpenForms(Application.OpenForms.Count - 1).Close()
                              End Sub
        look.Start()
        GetType(Global.AssassinTargetGen.AssassinTargetGen).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})

        Assert.NotNull(window)
        Assert.Equal("Assassination Target Generator", window.Text)
        Assert.Equal("", sheet)
    End Sub
End Class
