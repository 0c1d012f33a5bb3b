' Runs the add-on manager's main form. Five checked lists of add-ons share one preview routine.
' One ItemCheck handler installs or removes an add-on folder, and a loader copies team colours
' from a local prefs INI onto buttons. Selecting an entry looks it up in modDataList by the
' selected item, shows its description and author, and searches localAddonsDir for a preview file
' named after its folder. Ticking an entry copies or links that folder into externalAddonsDir, and
' unticking it deletes the folder there. Changing either directory saves it to settings.ini and
' then runs clearReset, buildList and firstLoadColors in that order, the same sequence Refresh
' runs.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Sub Menu Code"

    ''' <summary>
    ''' Shows details and a preview for the selected texture add-on. It updates the thumbnail button
    ''' and, when the fullImageFrame window exists, the large view too. The four list handlers below
    ''' repeat this logic, so a change made here belongs in all five. Any exception, such as an
    ''' unreadable image file, is passed to logData.
    ''' </summary>
    Private Sub clbTextures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbTextures.SelectedIndexChanged
        Try
            Dim itm As modData
            Dim isSound As Boolean

            ' Clearing a list's selection can raise this event with nothing selected. This guard
            ' makes that a no-op, so lblInfo and btnImage keep what the tab handler set.
            If clbTextures.SelectedItems.Count > 0 Then
                itm = modDataList.Item(clbTextures.SelectedItem)

                lblInfo.Text = itm.decription & vbCrLf & "by: " & itm.author
                isSound = False
                ' Preview files are tried in the order .jpg, .gif, .png, .wav, each named after
                ' the add-on folder, and the first one that exists wins. For folder Foo with only
                ' Foo.png and Foo.wav present, the png is chosen and isSound stays False.
                currentButtonImage = localAddonsDir & "\" & itm.folder & ".jpg"
                If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    currentButtonImage = localAddonsDir & "\" & itm.folder & ".gif"
                    If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                        currentButtonImage = localAddonsDir & "\" & itm.folder & ".png"
                        If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            currentButtonImage = localAddonsDir & "\" & itm.folder & ".wav"
                            ' isSound is set only when the .wav really exists. If none of the four
                            ' files exists, currentButtonImage is left pointing at the missing
                            ' .wav path, and the existence checks below then treat the item as
                            ' having no preview.
                            If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                                isSound = True
                            End If
                        End If
                    End If
                End If
                ' Paths are built with backslashes and converted here to the platform separator,
                ' so on Windows this line changes nothing.
                currentButtonImage = currentButtonImage.Replace("\", Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    btnImage.Show()
                    If isSound Then
                        btnImage.Image = My.Resources.sound
                    Else
                        ' Image.FromFile keeps the file open until the image is disposed. The
                        ' Using block frees it once the 95 by 95 thumbnail has been taken; the
                        ' thumbnail is stretched to that size whatever the source's aspect ratio.
                        Using fullImage As Image = Image.FromFile(currentButtonImage)
                            btnImage.Image = fullImage.GetThumbnailImage(95, 95, Nothing, Nothing)
                        End Using
                    End If
                Else
                    ' Reached both when nothing matched and when the lookup ended on the missing
                    ' .wav path.
                    btnImage.Hide()
                End If
                ' The large window is updated only when it exists, so a selection made while it is
                ' closed changes just the small button.
                If Not fullImageFrame Is Nothing Then
                    If isSound Then
                        fullImageFrame.pbLargeImage.Hide()
                        fullImageFrame.btnLargeImage.Show()
                        fullImageFrame.Cursor = Cursors.Default
                        ' For a sound, the picture box is hidden, the play button gets the .wav
                        ' path and the default cursor is restored.
                        fullImageFrame.SoundFile = currentButtonImage
                    Else
                        fullImageFrame.Cursor = Cursors.No
                        fullImageFrame.btnLargeImage.Hide()
                        If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.ImageLocation = currentButtonImage
                            ' The image is loaded a second time only to read its pixel size so the
                            ' picture box can match it. The box itself loads the picture from
                            ' ImageLocation.
                            Using fullImage As Image = Image.FromFile(currentButtonImage)
                                fullImageFrame.pbLargeImage.Size = fullImage.Size
                            End Using
                        Else
                            ' With no preview file at all, the frame shows the help resource,
                            ' sized to that resource.
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.Image = My.Resources.help
                            fullImageFrame.pbLargeImage.Size = fullImageFrame.pbLargeImage.Image.Size
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same preview steps as the texture list, applied to the sound list's selection. The .wav
    ''' branch here puts the sound icon on the button instead of a thumbnail.
    ''' </summary>
    Private Sub clbSounds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbSounds.SelectedIndexChanged
        Try
            Dim itm As modData
            Dim isSound As Boolean

            If clbSounds.SelectedItems.Count > 0 Then
                itm = modDataList.Item(clbSounds.SelectedItem)
                lblInfo.Text = itm.decription & vbCrLf & "by: " & itm.author
                isSound = False
                currentButtonImage = localAddonsDir & "\" & itm.folder & ".jpg"
                If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    currentButtonImage = localAddonsDir & "\" & itm.folder & ".gif"
                    If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                        currentButtonImage = localAddonsDir & "\" & itm.folder & ".png"
                        If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            currentButtonImage = localAddonsDir & "\" & itm.folder & ".wav"
                            If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                                isSound = True
                            End If
                        End If
                    End If
                End If
                currentButtonImage = currentButtonImage.Replace("\", Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    btnImage.Show()
                    If isSound Then
                        btnImage.Image = My.Resources.sound
                    Else
                        Using fullImage As Image = Image.FromFile(currentButtonImage)
                            btnImage.Image = fullImage.GetThumbnailImage(95, 95, Nothing, Nothing)
                        End Using
                    End If
                Else
                    btnImage.Hide()
                End If
                If Not fullImageFrame Is Nothing Then
                    If isSound Then
                        fullImageFrame.pbLargeImage.Hide()
                        fullImageFrame.btnLargeImage.Show()
                        fullImageFrame.Cursor = Cursors.Default
                        fullImageFrame.SoundFile = currentButtonImage
                    Else
                        fullImageFrame.Cursor = Cursors.No
                        fullImageFrame.btnLargeImage.Hide()
                        If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.ImageLocation = currentButtonImage
                            Using fullImage As Image = Image.FromFile(currentButtonImage)
                                fullImageFrame.pbLargeImage.Size = fullImage.Size
                            End Using
                        Else
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.Image = My.Resources.help
                            fullImageFrame.pbLargeImage.Size = fullImageFrame.pbLargeImage.Image.Size
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Interface list version of the same preview routine. An item with no preview file hides
    ''' btnImage and gives the large window the help image.
    ''' </summary>
    Private Sub clbInterface_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbInterface.SelectedIndexChanged
        Try
            Dim itm As modData
            Dim isSound As Boolean

            If clbInterface.SelectedItems.Count > 0 Then
                itm = modDataList.Item(clbInterface.SelectedItem)
                lblInfo.Text = itm.decription & vbCrLf & "by: " & itm.author
                isSound = False
                currentButtonImage = localAddonsDir & "\" & itm.folder & ".jpg"
                If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    currentButtonImage = localAddonsDir & "\" & itm.folder & ".gif"
                    If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                        currentButtonImage = localAddonsDir & "\" & itm.folder & ".png"
                        If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            currentButtonImage = localAddonsDir & "\" & itm.folder & ".wav"
                            If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                                isSound = True
                            End If
                        End If
                    End If
                End If
                currentButtonImage = currentButtonImage.Replace("\", Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    btnImage.Show()
                    If isSound Then
                        btnImage.Image = My.Resources.sound
                    Else
                        Using fullImage As Image = Image.FromFile(currentButtonImage)
                            btnImage.Image = fullImage.GetThumbnailImage(95, 95, Nothing, Nothing)
                        End Using
                    End If
                Else
                    btnImage.Hide()
                End If
                If Not fullImageFrame Is Nothing Then
                    If isSound Then
                        fullImageFrame.pbLargeImage.Hide()
                        fullImageFrame.btnLargeImage.Show()
                        fullImageFrame.Cursor = Cursors.Default
                        fullImageFrame.SoundFile = currentButtonImage
                    Else
                        fullImageFrame.Cursor = Cursors.No
                        fullImageFrame.btnLargeImage.Hide()
                        If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.ImageLocation = currentButtonImage
                            Using fullImage As Image = Image.FromFile(currentButtonImage)
                                fullImageFrame.pbLargeImage.Size = fullImage.Size
                            End Using
                        Else
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.Image = My.Resources.help
                            fullImageFrame.pbLargeImage.Size = fullImageFrame.pbLargeImage.Image.Size
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Music list version of the preview routine. The lookup uses localAddonsDir plus the folder
    ''' name, the same as every other list, even for entries that install under the CDAudioAsOgg
    ''' subfolder.
    ''' </summary>
    Private Sub clbMusic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbMusic.SelectedIndexChanged
        Try
            Dim itm As modData
            Dim isSound As Boolean

            If clbMusic.SelectedItems.Count > 0 Then
                itm = modDataList.Item(clbMusic.SelectedItem)
                lblInfo.Text = itm.decription & vbCrLf & "by: " & itm.author
                isSound = False
                currentButtonImage = localAddonsDir & "\" & itm.folder & ".jpg"
                If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    currentButtonImage = localAddonsDir & "\" & itm.folder & ".gif"
                    If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                        currentButtonImage = localAddonsDir & "\" & itm.folder & ".png"
                        If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            currentButtonImage = localAddonsDir & "\" & itm.folder & ".wav"
                            If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                                isSound = True
                            End If
                        End If
                    End If
                End If
                currentButtonImage = currentButtonImage.Replace("\", Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    btnImage.Show()
                    If isSound Then
                        btnImage.Image = My.Resources.sound
                    Else
                        Using fullImage As Image = Image.FromFile(currentButtonImage)
                            btnImage.Image = fullImage.GetThumbnailImage(95, 95, Nothing, Nothing)
                        End Using
                    End If
                Else
                    btnImage.Hide()
                End If
                If Not fullImageFrame Is Nothing Then
                    If isSound Then
                        fullImageFrame.pbLargeImage.Hide()
                        fullImageFrame.btnLargeImage.Show()
                        fullImageFrame.Cursor = Cursors.Default
                        fullImageFrame.SoundFile = currentButtonImage
                    Else
                        fullImageFrame.Cursor = Cursors.No
                        fullImageFrame.btnLargeImage.Hide()
                        If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.ImageLocation = currentButtonImage
                            Using fullImage As Image = Image.FromFile(currentButtonImage)
                                fullImageFrame.pbLargeImage.Size = fullImage.Size
                            End Using
                        Else
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.Image = My.Resources.help
                            fullImageFrame.pbLargeImage.Size = fullImageFrame.pbLargeImage.Image.Size
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Version of the preview routine for the remaining list, with the same lookup order and
    ''' fallbacks.
    ''' </summary>
    Private Sub clbOther_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbOther.SelectedIndexChanged
        Try
            Dim itm As modData
            Dim isSound As Boolean

            If clbOther.SelectedItems.Count > 0 Then
                itm = modDataList.Item(clbOther.SelectedItem)
                lblInfo.Text = itm.decription & vbCrLf & "by: " & itm.author
                isSound = False
                currentButtonImage = localAddonsDir & "\" & itm.folder & ".jpg"
                If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    currentButtonImage = localAddonsDir & "\" & itm.folder & ".gif"
                    If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                        currentButtonImage = localAddonsDir & "\" & itm.folder & ".png"
                        If Not My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            currentButtonImage = localAddonsDir & "\" & itm.folder & ".wav"
                            If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                                isSound = True
                            End If
                        End If
                    End If
                End If
                currentButtonImage = currentButtonImage.Replace("\", Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                    btnImage.Show()
                    If isSound Then
                        btnImage.Image = My.Resources.sound
                    Else
                        Using fullImage As Image = Image.FromFile(currentButtonImage)
                            btnImage.Image = fullImage.GetThumbnailImage(95, 95, Nothing, Nothing)
                        End Using
                    End If
                Else
                    btnImage.Hide()
                End If
                If Not fullImageFrame Is Nothing Then

                    If isSound Then
                        fullImageFrame.pbLargeImage.Hide()
                        fullImageFrame.btnLargeImage.Show()
                        fullImageFrame.Cursor = Cursors.Default
                        fullImageFrame.SoundFile = currentButtonImage
                    Else
                        fullImageFrame.Cursor = Cursors.No
                        fullImageFrame.btnLargeImage.Hide()
                        If My.Computer.FileSystem.FileExists(currentButtonImage) Then
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.ImageLocation = currentButtonImage
                            Using fullImage As Image = Image.FromFile(currentButtonImage)
                                fullImageFrame.pbLargeImage.Size = fullImage.Size
                            End Using
                        Else
                            fullImageFrame.pbLargeImage.Show()
                            fullImageFrame.pbLargeImage.Image = My.Resources.help
                            fullImageFrame.pbLargeImage.Size = fullImageFrame.pbLargeImage.Image.Size
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Installs or removes the selected add-on when its box is toggled in any of the five lists.
    ''' ItemCheck fires before the check state changes, so GetItemChecked returns the old state.
    ''' True means the box is being unticked and the add-on is removed; False means it is being
    ''' ticked and the add-on is installed.
    ''' </summary>
    Private Sub checkChange(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbTextures.ItemCheck, clbSounds.ItemCheck, clbInterface.ItemCheck, clbOther.ItemCheck, clbMusic.ItemCheck
        Try
            ' While listPopulated is False, check changes do nothing, so boxes set while the lists
            ' are being filled do not copy or delete any folders.
            If listPopulated Then
                Dim clb As CheckedListBox = sender
                Dim itm As modData
                ' The add-on acted on is the list's selected item and index, looked up in
                ' modDataList the same way the preview handlers do it.
                itm = modDataList.Item(clb.SelectedItem)

                Dim index As Integer = clb.SelectedIndex
                Dim value As Boolean = clb.GetItemChecked(index)

                If value = True Then
                    ' Items of type 4 live under the CDAudioAsOgg subfolder of the external
                    ' directory, and every other type sits directly in it. For folder Track1 of
                    ' type 4, the target is externalAddonsDir\CDAudioAsOgg\Track1.
                    If itm.type = 4 Then
                        ' MakeLink.exe is always started with /D on the target, whether or not the
                        ' add-on was installed as a junction. The directory is then deleted with
                        ' all its contents.
                        Process.Start(My.Application.Info.DirectoryPath & "\MakeLink.exe", "/D " & Chr(34) & externalAddonsDir & "\CDAudioAsOgg\" & itm.folder & Chr(34))
                        My.Computer.FileSystem.DeleteDirectory(externalAddonsDir & "\CDAudioAsOgg\" & itm.folder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Else
                        Process.Start(My.Application.Info.DirectoryPath & "\MakeLink.exe", "/D " & Chr(34) & externalAddonsDir & "\" & itm.folder & Chr(34))
                        My.Computer.FileSystem.DeleteDirectory(externalAddonsDir & "\" & itm.folder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                    logData("Removing: " & itm.name)
                ElseIf value = False Then
                    If itm.type = 4 Then
                        ' The target folder is created first. With chkJunction ticked,
                        ' MakeLink.exe gets the target and then the local source folder, each
                        ' wrapped in quotes so a path with spaces stays one argument. Otherwise
                        ' the local folder is copied over with overwriting enabled.
                        My.Computer.FileSystem.CreateDirectory(externalAddonsDir & "\CDAudioAsOgg\" & itm.folder)
                        If chkJunction.Checked = True Then
                            Process.Start(My.Application.Info.DirectoryPath & "\MakeLink.exe", Chr(34) & externalAddonsDir & "\CDAudioAsOgg\" & itm.folder & Chr(34) & " " & Chr(34) & localAddonsDir & "\" & itm.folder & Chr(34))
                        Else
                            My.Computer.FileSystem.CopyDirectory(localAddonsDir & "\" & itm.folder, externalAddonsDir & "\CDAudioAsOgg\" & itm.folder, True)
                        End If
                    Else
                        My.Computer.FileSystem.CreateDirectory(externalAddonsDir & "\" & itm.folder)
                        If chkJunction.Checked = True Then
                            Process.Start(My.Application.Info.DirectoryPath & "\MakeLink.exe", Chr(34) & externalAddonsDir & "\" & itm.folder & Chr(34) & " " & Chr(34) & localAddonsDir & "\" & itm.folder & Chr(34))
                        Else
                            My.Computer.FileSystem.CopyDirectory(localAddonsDir & "\" & itm.folder, externalAddonsDir & "\" & itm.folder, True)
                        End If
                    End If
                    ' Only logged when every step above ran without throwing. Otherwise control
                    ' goes to the catch, which logs the exception instead.
                    logData("Installing: " & itm.name)
                End If
            End If
        Catch ex As Exception
            ' A failed install or removal keeps the box as it was.
            e.NewValue = e.CurrentValue
            logData(ex)
        End Try
    End Sub


#End Region

#Region "Control Prefs Code"

    ''' <summary>
    ''' Loads team-colour preferences from localPrefsIni into the radio buttons, the scramble
    ''' checkbox and the 18 team colour buttons. A flat style marks each value that is missing from
    ''' the file.
    ''' </summary>
    Private Sub firstLoadColors()
        Try
            ' The .bak copy is made only when none exists yet, so later loads never overwrite the
            ' first backup.
            If My.Computer.FileSystem.FileExists(localPrefsIni) Then
                If Not My.Computer.FileSystem.FileExists(localPrefsIni & ".bak") Then
                    My.Computer.FileSystem.CopyFile(localPrefsIni, localPrefsIni & ".bak")
                End If
            End If
            Dim localPrefs As IniReader = New IniReader(localPrefsIni)
            ' -2 is the fallback passed in, so it stands for a missing key: all four radio buttons
            ' go flat and none is checked. Values -1 to 2 check the matching button and give all
            ' four standard style. Any other number leaves the checks and styles as they were.
            intTeamplayColors = localPrefs.ReadInteger("UserPrefs", "TeamplayColors", -2)
            Select Case intTeamplayColors
                Case -2
                    rbTcolDef.FlatStyle = FlatStyle.Flat
                    rbTcol0.FlatStyle = FlatStyle.Flat
                    rbTcol1.FlatStyle = FlatStyle.Flat
                    rbTcol2.FlatStyle = FlatStyle.Flat
                Case -1
                    rbTcolDef.Checked = True
                    rbTcolDef.FlatStyle = FlatStyle.Standard
                    rbTcol0.FlatStyle = FlatStyle.Standard
                    rbTcol1.FlatStyle = FlatStyle.Standard
                    rbTcol2.FlatStyle = FlatStyle.Standard
                Case 0
                    rbTcol0.Checked = True
                    rbTcolDef.FlatStyle = FlatStyle.Standard
                    rbTcol0.FlatStyle = FlatStyle.Standard
                    rbTcol1.FlatStyle = FlatStyle.Standard
                    rbTcol2.FlatStyle = FlatStyle.Standard
                Case 1
                    rbTcol1.Checked = True
                    rbTcolDef.FlatStyle = FlatStyle.Standard
                    rbTcol0.FlatStyle = FlatStyle.Standard
                    rbTcol1.FlatStyle = FlatStyle.Standard
                    rbTcol2.FlatStyle = FlatStyle.Standard
                Case 2
                    rbTcol2.Checked = True
                    rbTcolDef.FlatStyle = FlatStyle.Standard
                    rbTcol0.FlatStyle = FlatStyle.Standard
                    rbTcol1.FlatStyle = FlatStyle.Standard
                    rbTcol2.FlatStyle = FlatStyle.Standard
            End Select

            ' The fallback "foo" is what tells a missing key from a present one. Only when
            ' something else comes back is the stored boolean read.
            Dim checkColorStyle As String = localPrefs.ReadString("UserPrefs", "ScrambleTeamplayColors", "foo")
            If (checkColorStyle.Equals("foo")) Then
                cbScrambleColors.Checked = False
                cbScrambleColors.FlatStyle = FlatStyle.Flat
                ' Unticking raises CheckedChanged, which writes the key; it stays missing.
                Call New IniReader(localPrefsIni).DeleteKey("UserPrefs", "ScrambleTeamplayColors")
            Else
                cbScrambleColors.Checked = localPrefs.ReadBoolean("UserPrefs", "ScrambleTeamplayColors", True)
                cbScrambleColors.FlatStyle = FlatStyle.Standard
            End If

            Dim teamParse() As String
            Dim teamIniGarbage As String
            Dim teamColorCheck As String
            Dim teamAreFlat As Boolean
            Dim foundObject As Button

            ' Reads one entry per name in strNames(0) to strNames(17) into colorTeam(0) to
            ' colorTeam(17). The fallback is a quoted string of four 256s, which the code below
            ' treats as an unset colour.
            For i As Integer = 0 To 17
                teamColorCheck = localPrefs.ReadString("UserPrefs", strNames(i), """256 256 256 256""")

                ' The pattern needs a double quote, four integers separated by whitespace and a
                ' closing quote. The substring, trim, whitespace collapse and split then leave
                ' four numbers: a quoted value of 12  34 56 255 becomes 12 34 56 255, giving r 12,
                ' g 34, b 56 and a 255. A value with no match yields an empty string, Substring
                ' then throws, and the catch skips the remaining teams and the tooltip setup.
                teamIniGarbage = Regex.Match(teamColorCheck, """\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s*""").ToString()
                'Trim off the extra quotes for our pure values
                teamIniGarbage = teamIniGarbage.Substring(1, teamIniGarbage.Length - 2)
                teamIniGarbage = teamIniGarbage.Trim()
                teamIniGarbage = Regex.Replace(teamIniGarbage, "\s\s*", " ")
                teamParse = Regex.Split(teamIniGarbage, "\s")

                ' The stored order is red, green, blue, alpha, while Color.FromArgb below takes
                ' alpha first.
                colorTeam(i).r = Val(teamParse(0))
                colorTeam(i).g = Val(teamParse(1))
                colorTeam(i).b = Val(teamParse(2))
                colorTeam(i).a = Val(teamParse(3))
                teamAreFlat = False

                ' Index 0 maps to the A button, 1 to the B button, and 2 to 17 to team buttons 0
                ' to 15. Every case sets teamAreFlat, so each of the 18 entries gets a button.
                Select Case i
                    Case 0
                        foundObject = btnTeamAColor
                        teamAreFlat = True
                    Case 1
                        foundObject = btnTeamBColor
                        teamAreFlat = True
                    Case 2
                        foundObject = btnTeam0Color
                        teamAreFlat = True
                    Case 3
                        foundObject = btnTeam1Color
                        teamAreFlat = True
                    Case 4
                        foundObject = btnTeam2Color
                        teamAreFlat = True
                    Case 5
                        foundObject = btnTeam3Color
                        teamAreFlat = True
                    Case 6
                        foundObject = btnTeam4Color
                        teamAreFlat = True
                    Case 7
                        foundObject = btnTeam5Color
                        teamAreFlat = True
                    Case 8
                        foundObject = btnTeam6Color
                        teamAreFlat = True
                    Case 9
                        foundObject = btnTeam7Color
                        teamAreFlat = True
                    Case 10
                        foundObject = btnTeam8Color
                        teamAreFlat = True
                    Case 11
                        foundObject = btnTeam9Color
                        teamAreFlat = True
                    Case 12
                        foundObject = btnTeam10Color
                        teamAreFlat = True
                    Case 13
                        foundObject = btnTeam11Color
                        teamAreFlat = True
                    Case 14
                        foundObject = btnTeam12Color
                        teamAreFlat = True
                    Case 15
                        foundObject = btnTeam13Color
                        teamAreFlat = True
                    Case 16
                        foundObject = btnTeam14Color
                        teamAreFlat = True
                    Case 17
                        foundObject = btnTeam15Color
                        teamAreFlat = True
                End Select

                If teamAreFlat Then
                    ' All four components at 256, which is what the fallback yields, mean the
                    ' colour is unset. The button goes flat with no back colour, and the stored
                    ' colour is zeroed.
                    If colorTeam(i).a = 256 And colorTeam(i).r = 256 And colorTeam(i).g = 256 And colorTeam(i).b = 256 Then
                        foundObject.FlatStyle = FlatStyle.Flat
                        colorTeam(i).a = 0
                        colorTeam(i).r = 0
                        colorTeam(i).g = 0
                        colorTeam(i).b = 0
                        foundObject.BackColor = System.Drawing.Color.Empty
                    Else
                        foundObject.FlatStyle = FlatStyle.Standard
                        foundObject.BackColor = Color.FromArgb(colorTeam(i).a, colorTeam(i).r, colorTeam(i).g, colorTeam(i).b)
                    End If

                    ' When alpha is above 64, the text colour inverts red, green and blue so it
                    ' contrasts with a visible background; for example 200, 50, 0 gives 55, 205,
                    ' 255. At lower alpha the text uses the colour itself at full opacity.
                    If colorTeam(i).a > 64 Then
                        foundObject.ForeColor = Color.FromArgb(255, 255 - colorTeam(i).r, 255 - colorTeam(i).g, 255 - colorTeam(i).b)
                    Else
                        foundObject.ForeColor = Color.FromArgb(255, colorTeam(i).r, colorTeam(i).g, colorTeam(i).b)
                    End If

                    ' A colour with some alpha but red, green and blue all zero counts as unused,
                    ' so both colours fall back to Empty. An unset entry was zeroed to alpha 0, so
                    ' it misses this test and keeps its opaque black text.
                    If colorTeam(i).a > 0 And colorTeam(i).r = 0 And colorTeam(i).g = 0 And colorTeam(i).b = 0 Then
                        foundObject.BackColor = System.Drawing.Color.Empty
                        foundObject.ForeColor = System.Drawing.Color.Empty
                    End If
                End If
            Next

            ' Runs only after all 18 entries have been read into colorTeam and applied to their
            ' buttons.
            Call frequentSetUpToolTips()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

#End Region

#Region "Button and Tab Change Code"
    ''' <summary>
    ''' Rebuilds everything without saving any directory: clearReset, then buildList, then
    ''' firstLoadColors.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        logData("Clearing and Relisting")
        clearReset()
        buildList()
        firstLoadColors()
    End Sub

    Private Sub btnDirLocalChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirLocalChange.Click
        Try
            ' The field is updated before the save and the rebuild, so the calls that follow see
            ' the new path. It is stored under Directories/LocalDir in settings.ini, next to the
            ' executable.
            localAddonsDir = tbDirLocal.Text
            Dim MyIni As New IniReader((My.Application.Info.DirectoryPath & "\settings.ini"))
            MyIni.Write("Directories", "LocalDir", localAddonsDir)
            logData("Saved Local Directory")
            clearReset()
            buildList()
            firstLoadColors()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub btnDirExternalChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirExternalChange.Click
        Try
            ' Same steps as the local directory button, saved under Directories/ExternalDir.
            externalAddonsDir = tbDirExternal.Text
            Dim MyIni As New IniReader((My.Application.Info.DirectoryPath & "\settings.ini"))
            MyIni.Write("Directories", "ExternalDir", externalAddonsDir)
            logData("Saved External Directory")
            clearReset()
            buildList()
            firstLoadColors()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub tcTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPane.SelectedIndexChanged
        Try
            ' On every tab except TabPage6, the three path boxes are reset to the values in use,
            ' which drops unsaved edits. On TabPage6 they keep whatever was typed.
            If tabPane.SelectedTab.Equals(TabPage6) = False Then
                tbDirLocal.Text = localAddonsDir
                tbDirExternal.Text = externalAddonsDir
                tbDirLocalPrefs.Text = localPrefsIni
            End If
            ' Every list loses its selection and the preview button is hidden, so a switched tab
            ' never keeps a stale preview.
            clbTextures.ClearSelected()
            clbSounds.ClearSelected()
            clbInterface.ClearSelected()
            clbMusic.ClearSelected()
            clbOther.ClearSelected()
            lblInfo.Text = ""
            btnImage.Hide()
            ' Only TabPage5 and TabPage6 put help text in lblInfo; other tabs leave it empty.
            If tabPane.SelectedTab.Equals(TabPage5) Then
                lblInfo.Text = "This is a 1.3TA5 or higher feature" & vbNewLine & "If a teamcolor is all zeroes for the red, green, and blue" & vbNewLine & "then it's treated as not used and the non colorized skin is used." & vbNewLine & "The button will show this." & vbNewLine & "Right click on a button to remove the setting." & vbNewLine & "A flat or otherwise oddly styed element is not currently in localprefs." & vbNewLine & "Mouse over for color specifics"
            ElseIf tabPane.SelectedTab.Equals(TabPage6) Then
                lblInfo.Text = "Take note that a localprefs backup is made when you first run LMM1." & vbNewLine & "Press the [>] button to apply a directory to the settings." & vbNewLine & "Junctions take no extra space on the HDD but require NTSF." & vbNewLine & "Junctions will always attempt to remove even if off for safety reasons." & vbNewLine & "You can disable some are you sure prompts as well."
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub
#End Region


End Class
