''' <summary>Jobs 6 to 10: team colours, teamplay mode and scramble, presets, the GamePrefs import and the backup.</summary>
Public Class ColorTests
    Inherits LmmTest

    ''' <summary>
    ''' Presets are kept in colors.ini beside the executable; the harness deletes it before each
    ''' test.
    ''' </summary>
    Private ReadOnly Property ColorsIni As String
        Get
            Return Path.Combine(ExeDir, "colors.ini")
        End Get
    End Property

    <Fact>
    Sub ButtonsShowLocalPrefsAndAClickWritesTheChosenColour()
        Start()
        ' The harness's LocalPrefs.ini holds a TeamA colour but no TeamB key, so only TeamB's
        ' button is expected flat.
        Assert.Equal(FlatStyle.Standard, Main.btnTeamAColor.FlatStyle)
        Assert.Equal(FlatStyle.Flat, Main.btnTeamBColor.FlatStyle)
        ' Zero red, green and blue: the key is there, the button keeps its own colours.
        Assert.Equal(FlatStyle.Standard, Main.btnTeam3Color.FlatStyle)
        Assert.Equal(Control.DefaultBackColor, Main.btnTeam3Color.BackColor)
        ' The tooltip is the Color's ToString of the stored colour, here 255 0 0 with alpha 255.
        Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToString(), Main.ttTip.GetToolTip(Main.btnTeamAColor))

        Answer(ChooseColour(Color.FromArgb(10, 20, 30)))
        Click(Main.btnTeamBColor)
        ' The colour is stored quoted as red, green, blue and alpha, with alpha 255.
        Assert.Equal("""10 20 30 255""", UserPref("TeamColorTeamB"))
        Assert.Equal(FlatStyle.Standard, Main.btnTeamBColor.FlatStyle)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30), Main.btnTeamBColor.BackColor)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToString(), Main.ttTip.GetToolTip(Main.btnTeamBColor))
        ' Writing one key must leave the other keys, such as Name, as they were.
        Assert.Equal("Player", UserPref("Name"))
    End Sub

    <Fact>
    Sub RightClickRemovesTheColourKeyAfterTheConfirmationWhilePromptsAreOn()
        Start()
        ' With prompts on, the first right-click is answered No and must keep the key; only the
        ' Yes one removes it.
        Main.chkNag.Checked = True
        Answer(No)
        RightClick(Main.btnTeamAColor)
        Assert.Equal("""255 0 0 255""", UserPref("TeamColorTeamA"))
        Answer(Yes)
        RightClick(Main.btnTeamAColor)
        Assert.Null(UserPref("TeamColorTeamA"))
        Assert.Equal(FlatStyle.Flat, Main.btnTeamAColor.FlatStyle)
        AssertAllAnswered()
    End Sub

    <Fact>
    Sub TeamplayModeAndScrambleWriteTheirKeysAndRightClickRemovesThem()
        Start()
        ' TeamplayColors=1 in the harness's LocalPrefs.ini is expected to tick rbTcol1 on load.
        Assert.True(Main.rbTcol1.Checked)
        Main.rbTcol2.Checked = True
        Assert.Equal("2", UserPref("TeamplayColors"))
        Main.rbTcol0.Checked = True
        Assert.Equal("0", UserPref("TeamplayColors"))
        Main.rbTcolDef.Checked = True
        ' The default button writes -1 rather than removing the key.
        Assert.Equal("-1", UserPref("TeamplayColors"))
        Main.cbScrambleColors.Checked = False
        Assert.Equal("False", UserPref("ScrambleTeamplayColors"))

        ' A right-click on one mode button removes the key for the whole group and marks the
        ' default button flat.
        RightClick(Main.rbTcol0)
        Assert.Null(UserPref("TeamplayColors"))
        Assert.Equal(FlatStyle.Flat, Main.rbTcolDef.FlatStyle)
        RightClick(Main.cbScrambleColors)
        Assert.Null(UserPref("ScrambleTeamplayColors"))
        Assert.Equal(FlatStyle.Flat, Main.cbScrambleColors.FlatStyle)
    End Sub

    ''' <summary>
    ''' Returns two dialog steps in order: the preset form, where pick ticks keys before Save, and
    ''' then the name box, whose OK must start disabled while the name is empty.
    ''' </summary>
    Private Function SavePreset(ByVal name As String, ByVal pick As Action(Of frmSavePreset)) As Action(Of Form)()
        Return {Sub(f)
                    pick(CType(f, frmSavePreset))
                    CType(f, frmSavePreset).btnSave.PerformClick()
                End Sub,
                Sub(f)
                    Dim d = CType(f, dlgEnterLine)
                    Assert.False(d.OK_Button.Enabled)
                    d.tbName.Text = name
                    d.OK_Button.PerformClick()
                End Sub}
    End Function

    <Fact>
    Sub SavingAPresetKeepsTheChosenKeysAndRefusesANameInUse()
        Start()
        Answer(SavePreset("Red", Sub(p)
                                     ' TeamB has no key in LocalPrefs, so its box cannot be
                                     ' ticked.
                                     Assert.False(p.chkTeamBColor.Enabled)
                                     p.chkTeamAColor.Checked = True
                                     p.chkColorMode.Checked = True
                                 End Sub))
        Click(Main.btnSavePreset)
        AssertAllAnswered()
        ' Only the two ticked keys are written, the colour quoted and the mode bare.
        Assert.Equal({"[Red]", "TeamColorTeamA=""255 0 0 255""", "TeamplayColors=1"}, File.ReadAllLines(ColorsIni))
        Assert.Equal({"Red"}, Main.lbColorPresets.Items.Cast(Of String)())

        Answer(SavePreset("Red", Sub(p) p.chkScrambleColors.Checked = True))
        ' OK answers the message that refuses the name in use; the file below must stay as it was.
        Answer(OK)
        Click(Main.btnSavePreset)
        AssertAllAnswered()
        Assert.Equal({"[Red]", "TeamColorTeamA=""255 0 0 255""", "TeamplayColors=1"}, File.ReadAllLines(ColorsIni))
    End Sub

    <Fact>
    Sub LoadingAPresetWritesOnlyItsKeysAndDeleteRemovesIt()
        ' Two presets; Keep is there to check that deleting Blue removes only Blue's section.
        WriteFile(ColorsIni, "[Blue]", "TeamColorTeamB=""0 0 255 255""", "TeamplayColors=2", "[Keep]", "TeamplayColors=0")
        Start()
        Assert.Equal({"Blue", "Keep"}, Main.lbColorPresets.Items.Cast(Of String)())
        Main.lbColorPresets.SelectedItem = "Blue"
        Click(Main.btnLoadPreset)
        Assert.Equal("""0 0 255 255""", UserPref("TeamColorTeamB"))
        Assert.Equal("2", UserPref("TeamplayColors"))
        ' TeamA and the scramble key are absent from Blue, so loading leaves them at the harness
        ' values.
        Assert.Equal("""255 0 0 255""", UserPref("TeamColorTeamA"))
        Assert.Equal("True", UserPref("ScrambleTeamplayColors"))
        Assert.Equal(Color.FromArgb(255, 0, 0, 255), Main.btnTeamBColor.BackColor)
        Assert.True(Main.rbTcol2.Checked)

        ' Delete acts on the selected preset, so Blue is selected again before the click.
        Main.lbColorPresets.SelectedItem = "Blue"
        Answer(Yes)
        Click(Main.btnDeletePreset)
        Assert.Equal({"[Keep]", "TeamplayColors=0"}, File.ReadAllLines(ColorsIni))
        Assert.Equal({"Keep"}, Main.lbColorPresets.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub ImportCopiesEveryColourAndTeamplayKeyFromGamePrefs()
        Dim gamePrefs = Path.Combine(Work, "GamePrefs.ini")
        WriteFile(gamePrefs, "[UserPrefs]", "TeamColorTeamB=""9 8 7 255""", "TeamColorFFA15=""1 2 3 255""", "TeamplayColors=2", "ScrambleTeamplayColors=False")
        Start()
        ' Yes answers the confirmation, then Pick types the GamePrefs path into the open-file
        ' dialog.
        Answer(Yes, Pick(gamePrefs))
        Click(Main.btnGamePrefsColors)
        AssertAllAnswered()
        Assert.Equal("""9 8 7 255""", UserPref("TeamColorTeamB"))
        Assert.Equal("""1 2 3 255""", UserPref("TeamColorFFA15"))
        ' TeamA is absent from GamePrefs yet is expected to be written as "0 0 0 0".
        Assert.Equal("""0 0 0 0""", UserPref("TeamColorTeamA"))
        Assert.Equal("2", UserPref("TeamplayColors"))
        Assert.Equal("False", UserPref("ScrambleTeamplayColors"))
        Assert.Equal("Player", UserPref("Name"))
        ' TeamColorFFA15 is expected to show on btnTeam15Color.
        Assert.Equal(Color.FromArgb(255, 1, 2, 3), Main.btnTeam15Color.BackColor)
        Assert.EndsWith(": GamePrefs Colors --> LocalPrefs", LogLines()(0))
    End Sub

    <Fact>
    Sub TheFirstLoadBacksUpLocalPrefsAndRestoreBringsItBack()
        Dim original = File.ReadAllText(Prefs)
        Dim backup = Prefs & ".bak"
        Start()
        ' Only Start runs before this check, so the backup is expected on the first load.
        Assert.Equal(original, File.ReadAllText(backup))
        ' Prompts are off here, so the right-click removes TeamA with no dialog, which no queued
        ' answer could handle.
        RightClick(Main.btnTeamAColor)
        ' No keeps the backup as it was.
        Answer(No)
        Click(Main.btnDelBack)
        Assert.Equal(original, File.ReadAllText(backup))

        Click(Main.btnRestBack)
        Assert.Equal(original, File.ReadAllText(Prefs))
        ' Restoring brings TeamA back, so its button is no longer flat.
        Assert.Equal(FlatStyle.Standard, Main.btnTeamAColor.FlatStyle)

        RightClick(Main.btnTeamAColor)
        Answer(Yes)
        Click(Main.btnDelBack)
        ' After Yes the backup still exists but no longer holds TeamA, so it is expected to have
        ' been taken again from the current LocalPrefs.
        Assert.DoesNotContain("TeamColorTeamA", File.ReadAllText(backup))
        AssertAllAnswered()
    End Sub

End Class
