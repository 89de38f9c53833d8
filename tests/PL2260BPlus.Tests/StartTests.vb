Public Class StartTests

    <Fact>
    Public Sub MainMenuLoadsWithTitleAndSettings()
        Dim f = MainMenu()
        Assert.StartsWith("PL2260+  V", OnUi(Function() f.Text))
        Assert.EndsWith(" - Main Menu", OnUi(Function() f.Text))
        Assert.Equal(PL2260B_Plus.Module2260.strModel, OnUi(Function() f.txtProgrammer.Text))
        Assert.Equal(SettingsDir & Path.DirectorySeparatorChar, PL2260B_Plus.Module2260.strUserSettingsDir)
        Assert.Equal(MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, PL2260B_Plus.Module2260.QuestionYNCancel)
    End Sub

    <Fact>
    Public Sub ShowMoreAndShowExtrasToggleTheirGroups()
        Dim f = MainMenu()
        OnUi(Sub()
                 If f.grpMore.Visible Then f.btnShowMore.PerformClick()
                 Assert.False(f.grpMore.Visible)
                 Assert.Equal("Show More ▼", f.btnShowMore.Text)
                 f.btnShowMore.PerformClick()
                 Assert.True(f.grpMore.Visible)
                 Assert.Equal("Hide More ▼", f.btnShowMore.Text)
                 f.btnShowExtras.PerformClick()
                 Assert.True(f.grpExtras.Visible)
                 f.btnShowExtras.PerformClick()
                 Assert.False(f.grpExtras.Visible)
                 Assert.True(f.grpMore.Visible)
             End Sub)
    End Sub

End Class
