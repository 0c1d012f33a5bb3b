''' <summary>Jobs 11, 12 and 14: the directories tab, the settings check boxes and the log.</summary>
Public Class SettingsTests
    Inherits LmmTest

    ''' <summary>
    ''' Reads the settings file fresh from disk on each call, so the asserts check what was saved
    ''' rather than what is in memory.
    ''' </summary>
    Private Function Setting(ByVal section As String, ByVal key As String) As String
        Return New IniReader(SettingsIni).ReadString(section, key)
    End Function

    <Fact>
    Sub DirectoriesAreSavedAndTheListsAndColoursReload()
        WriteAddon("tex", "Tex One", 1)
        Dim otherAddons = Path.Combine(Work, "other")
        Dim otherGame = Path.Combine(Work, "game2")
        Dim otherPrefs = Path.Combine(Work, "LocalPrefs2.ini")
        Directory.CreateDirectory(Path.Combine(otherAddons, "ui"))
        WriteFile(Path.Combine(otherAddons, "ui.lmm"), "[LMM]", "Name=Hud", "Folder=ui", "Tab=3")
        Directory.CreateDirectory(Path.Combine(otherGame, "ui"))
        WriteFile(otherPrefs, "[UserPrefs]", "TeamColorTeamB=""0 255 0 255""")
        Start()

        Main.tbDirLocal.Text = otherAddons
        Assert.True(Main.btnDirLocalChange.Enabled)
        Click(Main.btnDirLocalChange)
        Assert.Equal(otherAddons, Setting("Directories", "LocalDir"))
        Assert.Empty(Main.clbTextures.Items)
        Assert.Equal({"Hud"}, Main.clbInterface.Items.Cast(Of String)())
        ' Hud starts unchecked because the game directory in use at this point has no "ui" folder.
        Assert.False(Main.clbInterface.GetItemChecked(0))

        ' The folder-picker reply is queued before the click that opens the picker.
        Answer(ChooseFolder(otherGame))
        Click(Main.btnDirExternal)
        Assert.Equal(otherGame, Setting("Directories", "ExternalDir"))
        Assert.Equal(otherGame, Main.tbDirExternal.Text)
        Assert.True(Main.clbInterface.GetItemChecked(0))

        Main.tbDirLocalPrefs.Text = otherPrefs
        Click(Main.btnDirLocalPrefsChange)
        Assert.Equal(otherPrefs, Setting("Directories", "LocalPrefsIni"))
        ' The prefs value "0 255 0 255" becomes FromArgb(255, 0, 255, 0): the first three numbers
        ' are red, green and blue, and the fourth is alpha.
        Assert.Equal(Color.FromArgb(255, 0, 255, 0), Main.btnTeamBColor.BackColor)
        Assert.Equal(FlatStyle.Flat, Main.btnTeamAColor.FlatStyle)
        Assert.Equal(FlatStyle.Flat, Main.cbScrambleColors.FlatStyle)
        ' Loading the prefs file to read the colours leaves its contents unchanged.
        Assert.Equal({"[UserPrefs]", "TeamColorTeamB=""0 255 0 255"""}, File.ReadAllLines(otherPrefs))

        Directory.CreateDirectory(Path.Combine(otherAddons, "more"))
        WriteFile(Path.Combine(otherAddons, "more.lmm"), "[LMM]", "Name=More", "Folder=more", "Tab=5")
        ' Refresh rescans the local directory and picks up the addon created after the last load.
        Click(Main.btnRefresh)
        Assert.Equal({"More"}, Main.clbOther.Items.Cast(Of String)())
        AssertAllAnswered()
    End Sub

    <Fact>
    Sub ATypedLocalPrefsThatDoesNotExistOpensTheFirstRunDialog()
        Dim otherPrefs = Path.Combine(Work, "LocalPrefs2.ini")
        WriteFile(otherPrefs, "[UserPrefs]")
        Start()
        ' The typed path does not exist, so clicking change opens the first-run dialog. That
        ' dialog's file button takes the queued Pick, so the picked path is saved in place of the
        ' typed one.
        Main.tbDirLocalPrefs.Text = Path.Combine(Work, "missing.ini")
        Answer(Sub(f)
                   Dim d = CType(f, dlgFirstRun)
                   d.btnFile.PerformClick()
                   d.OK_Button.PerformClick()
               End Sub, Pick(otherPrefs))
        Click(Main.btnDirLocalPrefsChange)
        AssertAllAnswered()
        Assert.Equal(otherPrefs, Setting("Directories", "LocalPrefsIni"))
        Assert.Equal(FlatStyle.Flat, Main.btnTeamAColor.FlatStyle)
    End Sub

    <Fact>
    Sub SettingCheckBoxesAreSavedAndRestoredAtTheNextStart()
        Start()
        ' Setting Checked directly, with no other action, is enough to save the value as the text
        ' "False" or "True".
        Main.chkJunction.Checked = False
        Main.chkNag.Checked = True
        Main.chkTextTabs.Checked = True
        Assert.Equal("False", Setting("Settings", "JunctionsOn"))
        Assert.Equal("True", Setting("Settings", "AreYouSure"))
        Assert.Equal("True", Setting("Settings", "TextTabs"))
        Assert.Equal(TabSizeMode.Fixed, Main.tabPane.SizeMode)
        ' Closing and starting again builds a new main form, so the asserts below can only pass on
        ' values read back from the settings file.
        Main.Close()

        Start()
        Assert.False(Main.chkJunction.Checked)
        Assert.True(Main.chkNag.Checked)
        Assert.True(Main.chkTextTabs.Checked)
        Assert.Equal(TabSizeMode.Fixed, Main.tabPane.SizeMode)
    End Sub

    <Fact>
    Sub TheLogIsNumberedNewestFirstAndARightClickCopiesIt()
        Start()
        Dim shown = LogLines()
        ' Entries are shown newest first with ascending numbers, so the startup entry, number 1,
        ' is at the bottom.
        Assert.Equal("1: LMM1 Startup", shown.Last())
        Assert.StartsWith(shown.Length & ": ", shown.First())
        RightClick(Main.lbLog)
        Dim copied = Clipboard.GetText()
        ' The clipboard holds "LMM1 Log:" followed by each shown line in displayed order, joined
        ' with CRLF.
        Assert.Equal("LMM1 Log:" & vbCrLf & String.Join(vbCrLf, LogLines()), copied)
        ' The copy itself adds a log entry numbered one higher than the previous newest.
        Assert.StartsWith((shown.Length + 1) & ": Log on clipboard", LogLines()(0))
        Main.Close()
        ' On close the log file gets a version line first, then the entries oldest first, each
        ' with tab-separated "| number" and "| text" fields.
        Dim written = File.ReadAllLines(Path.Combine(ExeDir, "lmm.log"))
        Assert.EndsWith("| LMM Version 0.9 SVN", written(0))
        Assert.EndsWith(vbTab & "| 1" & vbTab & "| LMM1 Startup", written(1))
        Assert.EndsWith(vbTab & "| " & (shown.Length + 1) & vbTab & "| Log on clipboard", written.Last())
    End Sub

End Class
