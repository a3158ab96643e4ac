Public Class StartTests

    <Fact>
    Public Sub ProgramStartShowsMainFrm()
        Dim frm = App.Main()
        Assert.True(App.UI(Function() frm.Visible))
        Assert.Same(frm, App.UI(Function() DAS51.My.MyProject.Forms.MainFrm))
    End Sub

End Class
