''' <summary>Jobs 2 to 5 and 13: the add-on lists, details and preview, install, removal and the emergency removal.</summary>
Public Class AddonTests
    Inherits LmmTest

    <Fact>
    Sub EachAddonShowsOnItsTabTickedWhenItsFolderIsInstalled()
        ' WriteAddon's tab numbers 1 to 5 are expected to land, in that order, in the textures,
        ' sounds, interface, music and other lists checked below.
        WriteAddon("tex", "Tex One", 1)
        WriteAddon("snd", "Sound One", 2)
        WriteAddon("hud", "Hud", 3)
        WriteAddon("song", "Song", 4)
        WriteAddon("misc", "Misc", 5)
        ' Only snd, song and misc get a folder in the game folder, so tex and hud are the ones
        ' expected unticked.
        Directory.CreateDirectory(Path.Combine(External, "snd"))
        ' A music add-on counts as installed from a folder under CDAudioAsOgg in the game folder,
        ' not from the game folder's top.
        Directory.CreateDirectory(Path.Combine(External, "CDAudioAsOgg", "song"))
        ' The other-tab add-on is expected ticked from its top-level folder; the CDAudioAsOgg
        ' folder inside it does not make it a music add-on.
        Directory.CreateDirectory(Path.Combine(External, "misc", "CDAudioAsOgg"))
        Start()
        Assert.Equal({"Tex One"}, Main.clbTextures.Items.Cast(Of String)())
        Assert.Equal({"Sound One"}, Main.clbSounds.Items.Cast(Of String)())
        Assert.Equal({"Hud"}, Main.clbInterface.Items.Cast(Of String)())
        Assert.Equal({"Song"}, Main.clbMusic.Items.Cast(Of String)())
        Assert.Equal({"Misc"}, Main.clbOther.Items.Cast(Of String)())
        Assert.False(Main.clbTextures.GetItemChecked(0))
        Assert.True(Main.clbSounds.GetItemChecked(0))
        Assert.False(Main.clbInterface.GetItemChecked(0))
        Assert.True(Main.clbMusic.GetItemChecked(0))
        Assert.True(Main.clbOther.GetItemChecked(0))
    End Sub

    <Fact>
    Sub AMalformedLmmIsSkippedWithItsReason()
        WriteAddon("good", "Good", 1)
        ' Each file below breaks one rule in turn: no Name, no Folder, a Tab outside 1 to 5, a
        ' Folder absent from the add-on folder, and a Name that Good already holds.
        WriteFile(Path.Combine(Addons, "noname.lmm"), "[LMM]", "Folder=good", "Tab=1")
        WriteFile(Path.Combine(Addons, "nofolder.lmm"), "[LMM]", "Name=No Folder", "Tab=1")
        WriteFile(Path.Combine(Addons, "badtab.lmm"), "[LMM]", "Name=Bad Tab", "Folder=good", "Tab=6")
        WriteFile(Path.Combine(Addons, "gone.lmm"), "[LMM]", "Name=Gone", "Folder=gone", "Tab=1")
        WriteFile(Path.Combine(Addons, "twice.lmm"), "[LMM]", "Name=Good", "Folder=good", "Tab=1")
        Start()
        Assert.Equal({"Good"}, Main.clbTextures.Items.Cast(Of String)())
        ' None of the bad files may turn up in another list.
        Assert.Empty(Main.clbOther.Items)
        Dim log = LogLines()
        ' Each reason is matched only at the end of a log line after ": ", so the time or prefix
        ' in front does not matter.
        For Each reason As String In {"Bad/No Name", "Bad/No Folder", "Bad/No Tab Number", "Folder Does Not Exist", "Name already used"}
            Assert.Contains(log, Function(l) l.EndsWith(": " & reason))
        Next
        ' Exactly five skip lines are expected, one per bad file; the good add-on adds none.
        Assert.Equal(5, log.Count(Function(l) l.EndsWith(": Malformed LMM, skipping")))
    End Sub

    <Fact>
    Sub SelectingAnAddonShowsItsDetailsAndPreview()
        ' The preview beside tex is a 40 by 30 bitmap named tex.png; snd gets the same bitmap
        ' under the name snd.wav, and Plain gets no file beside it.
        WriteAddon("tex", "Tex One", 1, ".png")
        WriteAddon("snd", "Sound One", 1, ".wav")
        WriteAddon("plain", "Plain", 1)
        Start()
        Main.clbTextures.SelectedItem = "Tex One"
        ' The text joins Description Line1 and the Author key with a CRLF.
        Assert.Equal("About Tex One" & vbCrLf & "by: Ann", Main.lblInfo.Text)
        Assert.True(Main.btnImage.Visible)
        ' The 40 by 30 picture is expected scaled to 95 by 95 on the button.
        Assert.Equal(New Size(95, 95), Main.btnImage.Image.Size)
        Click(Main.btnImage)
        Dim frame = Application.OpenForms.OfType(Of frmImage)().Single()
        Assert.True(frame.pbLargeImage.Visible)
        ' The large view keeps the picture at its own 40 by 30.
        Assert.Equal(New Size(40, 30), frame.pbLargeImage.Size)
        Click(frame.pbLargeImage)
        ' A click on the picture hides the frame rather than closing it, so the same frame is
        ' checked again for the sound add-on.
        Assert.False(frame.Visible)

        Main.clbTextures.SelectedItem = "Sound One"
        Assert.True(Main.btnImage.Visible)
        Click(Main.btnImage)
        ' For a .wav preview the frame shows its button instead of the picture, and SoundFile
        ' names the file beside the .lmm.
        Assert.True(frame.btnLargeImage.Visible)
        Assert.False(frame.pbLargeImage.Visible)
        Assert.EndsWith("snd.wav", frame.SoundFile)

        Main.clbTextures.SelectedItem = "Plain"
        ' With no preview file beside the .lmm, the button is hidden.
        Assert.False(Main.btnImage.Visible)
    End Sub

    ''' <summary>
    ''' The harness's settings.ini has no JunctionsOn key, so this test runs the linking path.
    ''' </summary>
    <Fact>
    Sub WithJunctionsTickingLinksTheAddonAndUntickingRemovesTheLink()
        WriteAddon("tex", "Tex One", 1)
        WriteAddon("song", "Song", 4)
        Start()
        Tick(Main.clbTextures, "Tex One", True)
        Tick(Main.clbMusic, "Song", True)
        Dim installed = Path.Combine(External, "tex")
        ' The link is made by a started process, so the test polls instead of checking at once.
        WaitFor(Function() File.Exists(Path.Combine(installed, "data.txt")))
        WaitFor(Function() File.Exists(Path.Combine(External, "CDAudioAsOgg", "song", "data.txt")))
        ' A link, not a copy: what the add-on's folder gets shows up in the game folder too.
        WriteFile(Path.Combine(Addons, "tex", "later.txt"), "later")
        Assert.True(File.Exists(Path.Combine(installed, "later.txt")))
        ' The log lists newest first: Song was installed after Tex One, so Tex One's line is at
        ' index 1.
        Assert.EndsWith(": Installing: Tex One", LogLines()(1))

        Tick(Main.clbTextures, "Tex One", False)
        ' Removal also runs in another process; the fixed wait gives it time before the folder is
        ' checked.
        Threading.Thread.Sleep(1000)
        Assert.False(Directory.Exists(installed))
        ' Both files must survive, so removal takes away the link and leaves the add-on's own
        ' folder alone.
        Assert.True(File.Exists(Path.Combine(Addons, "tex", "data.txt")))
        Assert.True(File.Exists(Path.Combine(Addons, "tex", "later.txt")))
        Assert.EndsWith(": Removing: Tex One", LogLines()(0))
    End Sub

    <Fact>
    Sub WithoutJunctionsTickingCopiesTheAddonAndUntickingDeletesTheCopy()
        ' JunctionsOn set to False under Settings switches installing to a copy.
        Call New IniReader(SettingsIni).Write("Settings", "JunctionsOn", False)
        WriteAddon("tex", "Tex One", 1)
        WriteAddon("song", "Song", 4)
        Start()
        Tick(Main.clbTextures, "Tex One", True)
        Tick(Main.clbMusic, "Song", True)
        ' Trim drops the line end that WriteAllLines put after the name.
        Assert.Equal("Tex One", File.ReadAllText(Path.Combine(External, "tex", "data.txt")).Trim())
        Assert.Equal("Song", File.ReadAllText(Path.Combine(External, "CDAudioAsOgg", "song", "data.txt")).Trim())
        WriteFile(Path.Combine(Addons, "tex", "later.txt"), "later")
        ' A copy is taken once, so a file added to the add-on afterwards does not reach the game
        ' folder.
        Assert.False(File.Exists(Path.Combine(External, "tex", "later.txt")))

        Tick(Main.clbTextures, "Tex One", False)
        Threading.Thread.Sleep(1000)
        Assert.False(Directory.Exists(Path.Combine(External, "tex")))
        Assert.True(File.Exists(Path.Combine(Addons, "tex", "data.txt")))
    End Sub

    <Fact>
    Sub EmergencyRemovalTurnsLinksIntoEmptyFoldersAndLeavesPlainFolders()
        WriteAddon("tex", "Tex One", 1)
        ' A plain folder with its own file, not a link, that the emergency removal must leave
        ' alone.
        WriteFile(Path.Combine(Directory.CreateDirectory(Path.Combine(External, "plain")).FullName, "own.txt"), "own")
        Start()
        Tick(Main.clbTextures, "Tex One", True)
        Dim linked = Path.Combine(External, "tex")
        WaitFor(Function() File.Exists(Path.Combine(linked, "data.txt")))
        ' Four Yes answers go to four confirmations in turn, then the folder picker gets the game
        ' folder; the queue gives out answers only in this order.
        Answer(Yes, Yes, Yes, Yes, ChooseFolder(External))
        Click(Main.btnEmergencyRemove)
        WaitFor(Function() LogLines()(0).EndsWith(": Killed all junctions in chosen folder O_o"))
        ' The link is expected to become an empty folder of the same name, not to vanish.
        WaitFor(Function() Directory.Exists(linked) AndAlso Directory.GetFileSystemEntries(linked).Length = 0)
        Assert.True(File.Exists(Path.Combine(External, "plain", "own.txt")))
        Assert.True(File.Exists(Path.Combine(Addons, "tex", "data.txt")))
        ' All five queued answers must have been used, which proves that exactly that many dialogs
        ' opened.
        AssertAllAnswered()
    End Sub

End Class
