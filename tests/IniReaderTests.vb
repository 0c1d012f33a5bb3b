''' <summary>The INI rules that every job rests on, through IniReader as the program calls it.</summary>
Public Class IniReaderTests
    Implements IDisposable

    Private ReadOnly file As String = Path.GetTempFileName()

    Sub New()
        ' The fixture holds two sections, a quoted value, a blank separator line, a value with a
        ' trailing unit ("12px") and a non-boolean word ("yes"), and later tests rely on each of
        ' these.
        IO.File.WriteAllLines(file, {"[UserPrefs]", "Name=Player", "TeamColorTeamA=""1 2 3 255""", "", "[Other]", "Count=12px", "Flag=yes"})
    End Sub

    <Fact>
    Sub WriteAddsOrChangesAKeyAndSavesAtOnce()
        Dim ini As New IniReader(file)
        Assert.False(ini.Write("UserPrefs", "TeamplayColors", 2))
        Assert.True(ini.Write("UserPrefs", "Name", "Ann"))
        Assert.False(ini.Write("New", "On", True))
        ' A second reader over the same path only sees these values if each Write has already
        ' saved the file.
        Dim reread As New IniReader(file)
        ' The default of -2 would come back if the value 2 had not been stored.
        Assert.Equal(2, reread.ReadInteger("UserPrefs", "TeamplayColors", -2))
        Assert.Equal("Ann", reread.ReadString("UserPrefs", "Name"))
        Assert.True(reread.ReadBoolean("New", "On", False))
    End Sub

    <Fact>
    Sub WriteNoNewChangesOnlyAKeyThatExists()
        Dim ini As New IniReader(file)
        ' Write_NoNew returns False and writes nothing when either the key or the whole section is
        ' missing. The reread below confirms that neither was created.
        Assert.False(ini.Write_NoNew("UserPrefs", "Missing", "x"))
        Assert.False(ini.Write_NoNew("Nowhere", "Name", "x"))
        Assert.True(ini.Write_NoNew("UserPrefs", "Name", "Bob"))
        Dim reread As New IniReader(file)
        Assert.Equal("", reread.ReadString("UserPrefs", "Missing"))
        Assert.False(reread.SectionExists("Nowhere"))
        Assert.Equal("Bob", reread.ReadString("UserPrefs", "Name"))
    End Sub

    <Fact>
    Sub DeleteKeyAndDeleteSectionReportWhatTheyRemoved()
        Dim ini As New IniReader(file)
        Assert.True(ini.DeleteKey("UserPrefs", "Name"))
        ' A repeated delete returns False, so the result tells whether anything was actually
        ' removed.
        Assert.False(ini.DeleteKey("UserPrefs", "Name"))
        Assert.False(ini.DeleteKey("Nowhere", "Name"))
        Assert.True(ini.DeleteSection("Other"))
        Assert.False(ini.DeleteSection("Other"))
        Dim reread As New IniReader(file)
        Assert.Equal("none", reread.ReadString("UserPrefs", "Name", "none"))
        ' After "Other" is dropped, "UserPrefs" is the only section name that GetSections still
        ' lists.
        Assert.Equal({"UserPrefs"}, reread.GetSections().Select(Function(s) s.name))
    End Sub

    <Fact>
    Sub ReadsGiveTheDefaultOnlyForAMissingKey()
        Dim ini As New IniReader(file)
        ' "12px" reads as 12, so trailing non-digits after the number do not trigger the default.
        Assert.Equal(12, ini.ReadInteger("Other", "Count", -1))
        Assert.Equal(-1, ini.ReadInteger("Other", "Missing", -1))
        Assert.Equal(-1, ini.ReadInteger("Nowhere", "Count", -1))
        Assert.True(ini.ReadBoolean("Other", "Missing", True))
        ' A value that exists but is not a boolean throws FormatException instead of falling back
        ' to True.
        Assert.Throws(Of FormatException)(Function() ini.ReadBoolean("Other", "Flag", True))
    End Sub

    <Fact>
    Sub ASaveKeepsTheOtherKeysTheirOrderAndTheQuotes()
        Dim ini As New IniReader(file)
        ' The quotes are passed as part of the value and are written back exactly as given.
        ini.Write("UserPrefs", "TeamColorTeamB", """4 5 6 255""")
        ' The new key goes straight after the section's last key, ahead of the blank line, and
        ' every other line stays in place.
        Assert.Equal({"[UserPrefs]", "Name=Player", "TeamColorTeamA=""1 2 3 255""", "TeamColorTeamB=""4 5 6 255""", "", "[Other]", "Count=12px", "Flag=yes"}, IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Sub AnEmptyFileTakesItsFirstSectionFromAWrite()
        IO.File.WriteAllText(file, "")
        Dim ini As New IniReader(file)
        Assert.Empty(ini.GetSections())
        ini.Write("Directories", "LocalPrefsIni", "/x/LocalPrefs.ini")
        ' Writing into an empty file creates the section header and then the key, with no leading
        ' blank line.
        Assert.Equal({"[Directories]", "LocalPrefsIni=/x/LocalPrefs.ini"}, IO.File.ReadAllLines(file))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(file)
    End Sub

End Class
