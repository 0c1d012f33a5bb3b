''' <summary>Job 1: start and first run.</summary>
Public Class StartTests
    Inherits LmmTest

    <Fact>
    Sub StartLoadsListsAndColoursAndWritesTheLog()
        WriteAddon("tex", "Tex One", 1)
        Start()
        Assert.Equal("Local Mod Manager 1", Main.Text)
        ' Only one addon was written, and its Tab of 1 puts it in the textures list.
        Assert.Equal({"Tex One"}, Main.clbTextures.Items.Cast(Of String)())
        Assert.Equal(Color.FromArgb(255, 255, 0, 0), Main.btnTeamAColor.BackColor)
        Main.Close()
        Assert.Contains("| LMM1 Startup", File.ReadAllText(Path.Combine(ExeDir, "lmm.log")))
    End Sub

    <Fact>
    Sub FirstRunRebuildsSettingsAndStoresTheChosenLocalPrefs()
        File.Delete(SettingsIni)
        ' The replies are used in order: Yes to rebuild the deleted settings, then the first-run
        ' dialog picks Prefs through its file button and confirms with OK.
        Answer(Yes, Sub(f)
                        Dim d = CType(f, dlgFirstRun)
                        d.btnFile.PerformClick()
                        d.OK_Button.PerformClick()
                    End Sub, Pick(Prefs))
        Start()
        AssertAllAnswered()
        Assert.True(Main.Visible)
        Assert.Equal(Prefs, New IniReader(SettingsIni).ReadString("Directories", "LocalPrefsIni"))
    End Sub

    <Fact>
    Sub AnsweringNoToTheRebuildClosesTheProgram()
        File.Delete(SettingsIni)
        Answer(No)
        Start()
        ' Answering No leaves the form hidden and does not recreate the settings file.
        Assert.False(Main.Visible)
        Assert.False(File.Exists(SettingsIni))
    End Sub

    <Fact>
    Sub AMissingLocalPrefsAsksAgainAndCancelCloses()
        File.Delete(Prefs)
        ' Settings still exist, but the missing prefs file opens the first-run dialog anyway, and
        ' Cancel there stops the program from showing.
        Answer(Sub(f) CType(f, dlgFirstRun).Cancel_Button.PerformClick())
        Start()
        AssertAllAnswered()
        Assert.False(Main.Visible)
    End Sub

End Class
