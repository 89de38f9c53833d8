''' <summary>
''' Checks the main menu form on its own, without a programmer link: its title and the model and
''' settings values, the Show More and Show Extras toggles, and the save prompt when closing. Each
''' test gets the form from MainMenu and reads or changes controls through OnUi. The closing test
''' answers the prompt via Answering, first with Cancel, which keeps the window and writes nothing,
''' then with Yes, which disposes the form and writes the settings file.
''' </summary>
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
                 ' The More group is hidden first, so the toggle checks do not depend on its
                 ' starting state.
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
                 ' Hiding Extras must leave More visible.
                 Assert.True(f.grpMore.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAsksCancelKeepsTheWindowAndYesSavesTheSettings()
        Dim f = MainMenu()
        Dim settings = Path.Combine(SettingsDir, "Settings1.txt")
        OnUi(Sub() f.rbSet1.Checked = True)
        OnUi(Sub() f.txtBaudDelay.Text = "123")
        Dim asked = Answering({"Cancel"}, Sub() f.Close())
        Assert.Contains("Save current settings to Set 1 (Yes/No)", asked(0))
        Assert.True(OnUi(Function() f.Visible))
        ' Line index 47 of Settings1.txt holds the delay as "value~47 HiSpeed msec Delay". After
        ' Cancel it must not yet show 123.
        Assert.NotEqual("123~47 HiSpeed msec Delay", File.ReadAllLines(settings)(47))
        Answering({"Yes"}, Sub() f.Close())
        Assert.True(OnUi(Function() f.IsDisposed))
        Assert.Equal("123~47 HiSpeed msec Delay", File.ReadAllLines(settings)(47))
    End Sub

End Class
