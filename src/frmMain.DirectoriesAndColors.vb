' Handles the Directories, Colors and ColorPresets tabs of the main form, reading and writing
' three ini files through IniReader. settings.ini beside the executable stores the chosen folders
' and the path of the LocalPrefs file; the UserPrefs section of that LocalPrefs file holds the
' team colors; colors.ini beside the executable holds named presets, one section per preset. The
' 18 team colors live in the shared colorTeam array, which runs parallel to strNames (the ini key
' names) and to the 18 color buttons. Handlers that edit a single slot update colorTeam and the
' ini, then call frequentSetUpToolTips. Handlers that replace many values write the ini and then
' call firstLoadColors to reload from it.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Directories Tab"
    ''' <summary>
    ''' Lets the user pick the local addons folder, with the browser starting at the current one. On
    ''' OK the path is kept in memory, shown, saved under Directories/LocalDir in settings.ini, and
    ''' then the list and colors are rebuilt. Cancel changes nothing.
    ''' </summary>
    Private Sub btnDirLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirLocal.Click
        Try
            fbdDirectory.SelectedPath = localAddonsDir
            Dim result As DialogResult = fbdDirectory.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                localAddonsDir = fbdDirectory.SelectedPath
                tbDirLocal.Text = localAddonsDir
                Dim Read As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                Read.Write("Directories", "LocalDir", localAddonsDir)
                logData("Saved Local Directory")
                ' clearReset runs before buildList, and colors are reloaded last, after the new
                ' folder has been stored.
                clearReset()
                buildList()
                firstLoadColors()
            End If
        Catch ex As Exception
            ' Any failure, whether in the ini write or in the rebuild, is only logged; by then the
            ' in-memory path and text box may already hold the new folder.
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the local folder handler but for the external addons folder, which is saved under
    ''' Directories/ExternalDir.
    ''' </summary>
    Private Sub btnDirExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirExternal.Click
        Try
            fbdDirectory.SelectedPath = externalAddonsDir
            Dim result As DialogResult = fbdDirectory.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                externalAddonsDir = fbdDirectory.SelectedPath
                tbDirExternal.Text = externalAddonsDir
                Dim Read As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                Read.Write("Directories", "ExternalDir", externalAddonsDir)
                logData("Saved External Directory")
                clearReset()
                buildList()
                firstLoadColors()
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the LocalPrefs ini file itself rather than a folder; the filter only lists files named
    ''' LocalPrefs*.ini. On OK the full file path is saved under Directories/LocalPrefsIni and
    ''' colors are reloaded from it. Unlike the folder handlers, the addon list is not rebuilt.
    ''' </summary>
    Private Sub btnDirLocalPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirLocalPrefs.Click
        Try
            ofdOpenFile.Title = "Open"
            ofdOpenFile.FileName = "LocalPrefs.ini"
            ofdOpenFile.Filter = "LocalPrefs Inis|LocalPrefs*.ini"
            ' InitialDirectory receives the stored ini file path as it stands, not a separate
            ' folder value.
            ofdOpenFile.InitialDirectory = localPrefsIni
            Dim result As DialogResult = ofdOpenFile.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                localPrefsIni = ofdOpenFile.FileName
                tbDirLocalPrefs.Text = localPrefsIni
                Dim Read As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                Read.Write("Directories", "LocalPrefsIni", localPrefsIni)
                logData("Saved LocalPrefs Directory")
                firstLoadColors()
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a path typed into the text box. The path is saved before it is checked, so a missing
    ''' file stays persisted until the first-run dialog replaces it.
    ''' </summary>
    Private Sub btnDirLocalPrefsChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirLocalPrefsChange.Click
        Try
            localPrefsIni = tbDirLocalPrefs.Text
            Dim Read As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
            Read.Write("Directories", "LocalPrefsIni", localPrefsIni)
            logData("Saved LocalPrefs Directory")
            ' If the file is absent, dlgFirstRun must supply one. OK replaces and re-saves the
            ' path and switches to TabPage5; any other result closes the main form and returns
            ' without reloading colors.
            If My.Computer.FileSystem.FileExists(localPrefsIni) = False Then
                Dim firstRun As New dlgFirstRun
                If firstRun.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    localPrefsIni = firstRun.iniFile
                    Dim Read2 As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                    Read2.Write("Directories", "LocalPrefsIni", localPrefsIni)
                    tabPane.SelectTab(TabPage5)
                Else
                    Close()
                    Exit Sub
                End If
            End If
            ' Reached only when the typed file existed or the first-run dialog returned OK.
            firstLoadColors()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub
#End Region

#Region "Colors Tab"
    ''' <summary>
    ''' Sets all tooltips: the 18 color tooltips, plus the log box hint, which never changes
    ''' afterwards.
    ''' </summary>
    Public Sub setUpToolTips()
        Try
            frequentSetUpToolTips()
            ttTip.SetToolTip(lbLog, "Right click to copy log.")
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds each color button's tooltip from the text form of its slot's ARGB value, so
    ''' tooltips follow colorTeam after every edit. Slot 0 is TeamA, slot 1 is TeamB, and Team n is
    ''' slot n+2, so btnTeam15Color maps to slot 17. A removed slot shows all-zero components.
    ''' </summary>
    Public Sub frequentSetUpToolTips()
        Try
            ' FromArgb takes alpha first, matching the a, r, g, b fields of colorTeam. A component
            ' outside 0..255 throws and is logged, which leaves the later tooltips unchanged.
            ttTip.SetToolTip(btnTeamAColor, System.Drawing.Color.FromArgb(colorTeam(0).a, colorTeam(0).r, colorTeam(0).g, colorTeam(0).b).ToString)
            ttTip.SetToolTip(btnTeamBColor, System.Drawing.Color.FromArgb(colorTeam(1).a, colorTeam(1).r, colorTeam(1).g, colorTeam(1).b).ToString)
            ttTip.SetToolTip(btnTeam0Color, System.Drawing.Color.FromArgb(colorTeam(2).a, colorTeam(2).r, colorTeam(2).g, colorTeam(2).b).ToString)
            ttTip.SetToolTip(btnTeam1Color, System.Drawing.Color.FromArgb(colorTeam(3).a, colorTeam(3).r, colorTeam(3).g, colorTeam(3).b).ToString)
            ttTip.SetToolTip(btnTeam2Color, System.Drawing.Color.FromArgb(colorTeam(4).a, colorTeam(4).r, colorTeam(4).g, colorTeam(4).b).ToString)
            ttTip.SetToolTip(btnTeam3Color, System.Drawing.Color.FromArgb(colorTeam(5).a, colorTeam(5).r, colorTeam(5).g, colorTeam(5).b).ToString)
            ttTip.SetToolTip(btnTeam4Color, System.Drawing.Color.FromArgb(colorTeam(6).a, colorTeam(6).r, colorTeam(6).g, colorTeam(6).b).ToString)
            ttTip.SetToolTip(btnTeam5Color, System.Drawing.Color.FromArgb(colorTeam(7).a, colorTeam(7).r, colorTeam(7).g, colorTeam(7).b).ToString)
            ttTip.SetToolTip(btnTeam6Color, System.Drawing.Color.FromArgb(colorTeam(8).a, colorTeam(8).r, colorTeam(8).g, colorTeam(8).b).ToString)
            ttTip.SetToolTip(btnTeam7Color, System.Drawing.Color.FromArgb(colorTeam(9).a, colorTeam(9).r, colorTeam(9).g, colorTeam(9).b).ToString)
            ttTip.SetToolTip(btnTeam8Color, System.Drawing.Color.FromArgb(colorTeam(10).a, colorTeam(10).r, colorTeam(10).g, colorTeam(10).b).ToString)
            ttTip.SetToolTip(btnTeam9Color, System.Drawing.Color.FromArgb(colorTeam(11).a, colorTeam(11).r, colorTeam(11).g, colorTeam(11).b).ToString)
            ttTip.SetToolTip(btnTeam10Color, System.Drawing.Color.FromArgb(colorTeam(12).a, colorTeam(12).r, colorTeam(12).g, colorTeam(12).b).ToString)
            ttTip.SetToolTip(btnTeam11Color, System.Drawing.Color.FromArgb(colorTeam(13).a, colorTeam(13).r, colorTeam(13).g, colorTeam(13).b).ToString)
            ttTip.SetToolTip(btnTeam12Color, System.Drawing.Color.FromArgb(colorTeam(14).a, colorTeam(14).r, colorTeam(14).g, colorTeam(14).b).ToString)
            ttTip.SetToolTip(btnTeam13Color, System.Drawing.Color.FromArgb(colorTeam(15).a, colorTeam(15).r, colorTeam(15).g, colorTeam(15).b).ToString)
            ttTip.SetToolTip(btnTeam14Color, System.Drawing.Color.FromArgb(colorTeam(16).a, colorTeam(16).r, colorTeam(16).g, colorTeam(16).b).ToString)
            ttTip.SetToolTip(btnTeam15Color, System.Drawing.Color.FromArgb(colorTeam(17).a, colorTeam(17).r, colorTeam(17).g, colorTeam(17).b).ToString)
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared click handler for all 18 color buttons. It finds the clicked button's slot and opens
    ''' the color dialog on that slot's color. On OK it updates colorTeam, the button's look and the
    ''' matching key in the UserPrefs section of the LocalPrefs file.
    ''' </summary>
    Private Sub btnTeamColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeamAColor.Click, btnTeamBColor.Click, btnTeam0Color.Click, btnTeam1Color.Click, btnTeam2Color.Click, btnTeam3Color.Click, btnTeam4Color.Click, btnTeam5Color.Click, btnTeam6Color.Click, btnTeam7Color.Click, btnTeam8Color.Click, btnTeam9Color.Click, btnTeam10Color.Click, btnTeam11Color.Click, btnTeam12Color.Click, btnTeam13Color.Click, btnTeam14Color.Click, btnTeam15Color.Click
        Try

            Dim btnColor As System.Windows.Forms.Button = sender
            Dim place As Integer

            ' Uses the same mapping as the tooltips: TeamA 0, TeamB 1, Team n at n+2. A sender
            ' that matches no button exits without changes.
            If btnColor.Equals(btnTeamAColor) Then
                place = 0
            ElseIf btnColor.Equals(btnTeamBColor) Then
                place = 1
            ElseIf btnColor.Equals(btnTeam0Color) Then
                place = 2
            ElseIf btnColor.Equals(btnTeam1Color) Then
                place = 3
            ElseIf btnColor.Equals(btnTeam2Color) Then
                place = 4
            ElseIf btnColor.Equals(btnTeam3Color) Then
                place = 5
            ElseIf btnColor.Equals(btnTeam4Color) Then
                place = 6
            ElseIf btnColor.Equals(btnTeam5Color) Then
                place = 7
            ElseIf btnColor.Equals(btnTeam6Color) Then
                place = 8
            ElseIf btnColor.Equals(btnTeam7Color) Then
                place = 9
            ElseIf btnColor.Equals(btnTeam8Color) Then
                place = 10
            ElseIf btnColor.Equals(btnTeam9Color) Then
                place = 11
            ElseIf btnColor.Equals(btnTeam10Color) Then
                place = 12
            ElseIf btnColor.Equals(btnTeam11Color) Then
                place = 13
            ElseIf btnColor.Equals(btnTeam12Color) Then
                place = 14
            ElseIf btnColor.Equals(btnTeam13Color) Then
                place = 15
            ElseIf btnColor.Equals(btnTeam14Color) Then
                place = 16
            ElseIf btnColor.Equals(btnTeam15Color) Then
                place = 17
            Else
                Exit Sub
            End If


            ' The dialog starts on the slot's current color; a removed slot starts at all zeros.
            Dim defaultColor As Color = System.Drawing.Color.FromArgb(colorTeam(place).a, colorTeam(place).r, colorTeam(place).g, colorTeam(place).b)

            cdColors.Color = defaultColor
            Dim result As DialogResult = cdColors.ShowDialog()
            If result = DialogResult.OK Then
                Dim ChosenColor As Color = cdColors.Color
                colorTeam(place).r = ChosenColor.R
                colorTeam(place).b = ChosenColor.B
                colorTeam(place).g = ChosenColor.G
                ' Alpha is forced to 255 for any picked color, so a picked slot is never all
                ' zeros. Elsewhere in this file, all zeros marks an absent entry, both in
                ' right-click removal and in preset saving.
                colorTeam(place).a = 255


                ' The Standard style undoes the Flat style that right-click removal sets.
                btnColor.FlatStyle = Windows.Forms.FlatStyle.Standard

                ' With alpha at 255, this branch is taken only for pure black, which resets the
                ' button to default system colors instead of showing a black face.
                If colorTeam(place).a > 0 And colorTeam(place).r = 0 And colorTeam(place).g = 0 And colorTeam(place).b = 0 Then
                    btnColor.BackColor = Drawing.Color.Empty
                    btnColor.ForeColor = Drawing.Color.Empty
                Else
                    btnColor.BackColor = System.Drawing.Color.FromArgb(colorTeam(place).a, colorTeam(place).r, colorTeam(place).g, colorTeam(place).b)
                    If colorTeam(place).a > 64 Then
                        ' The text color is the RGB complement of the back color, e.g. a back
                        ' color of (200, 50, 10) gives text (55, 205, 245).
                        btnColor.ForeColor = System.Drawing.Color.FromArgb(255, 255 - colorTeam(place).r, 255 - colorTeam(place).g, 255 - colorTeam(place).b)
                    Else
                        btnColor.ForeColor = System.Drawing.Color.FromArgb(255, colorTeam(place).r, colorTeam(place).g, colorTeam(place).b)
                    End If

                End If

                Dim Read As New IniReader(localPrefsIni)
                ' A missing key reads as a quoted "0 0 0 0", so the replace below still finds a
                ' group and the write creates the key.
                Dim oldData As String = Read.ReadString("UserPrefs", strNames(place), """0 0 0 0""")
                Dim newLine As String = """" & colorTeam(place).r.ToString & " " & colorTeam(place).g.ToString & " " & colorTeam(place).b.ToString & " " & colorTeam(place).a.ToString & """"
                ' Replaces each quoted group of four whitespace-separated integers with the new
                ' quoted "r g b a" value and keeps any text around it; e.g. "0 0 0 0" becomes "255
                ' 128 0 255" for orange. A stored value with no such group is written back
                ' unchanged.
                oldData = Regex.Replace(oldData, """\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s\s*[0-9][0-9]*\s*""", newLine)
                Read.Write("UserPrefs", strNames(place), oldData)
            End If
            ' Also runs after a cancel, in which case the tooltips are rebuilt from unchanged
            ' values.
            frequentSetUpToolTips()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' MouseDown handler for the same 18 buttons that clears a slot and deletes its key from the
    ''' LocalPrefs file. Left presses do nothing here except refresh the tooltips; the Click handler
    ''' deals with them.
    ''' </summary>
    Private Sub btnTeamColor_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnTeamAColor.MouseDown, btnTeamBColor.MouseDown, btnTeam0Color.MouseDown, btnTeam1Color.MouseDown, btnTeam2Color.MouseDown, btnTeam3Color.MouseDown, btnTeam4Color.MouseDown, btnTeam5Color.MouseDown, btnTeam6Color.MouseDown, btnTeam7Color.MouseDown, btnTeam8Color.MouseDown, btnTeam9Color.MouseDown, btnTeam10Color.MouseDown, btnTeam11Color.MouseDown, btnTeam12Color.MouseDown, btnTeam13Color.MouseDown, btnTeam14Color.MouseDown, btnTeam15Color.MouseDown
        Try
            Dim place As Integer
            Dim btnColor As System.Windows.Forms.Button = sender

            If btnColor.Equals(btnTeamAColor) Then
                place = 0
            ElseIf btnColor.Equals(btnTeamBColor) Then
                place = 1
            ElseIf btnColor.Equals(btnTeam0Color) Then
                place = 2
            ElseIf btnColor.Equals(btnTeam1Color) Then
                place = 3
            ElseIf btnColor.Equals(btnTeam2Color) Then
                place = 4
            ElseIf btnColor.Equals(btnTeam3Color) Then
                place = 5
            ElseIf btnColor.Equals(btnTeam4Color) Then
                place = 6
            ElseIf btnColor.Equals(btnTeam5Color) Then
                place = 7
            ElseIf btnColor.Equals(btnTeam6Color) Then
                place = 8
            ElseIf btnColor.Equals(btnTeam7Color) Then
                place = 9
            ElseIf btnColor.Equals(btnTeam8Color) Then
                place = 10
            ElseIf btnColor.Equals(btnTeam9Color) Then
                place = 11
            ElseIf btnColor.Equals(btnTeam10Color) Then
                place = 12
            ElseIf btnColor.Equals(btnTeam11Color) Then
                place = 13
            ElseIf btnColor.Equals(btnTeam12Color) Then
                place = 14
            ElseIf btnColor.Equals(btnTeam13Color) Then
                place = 15
            ElseIf btnColor.Equals(btnTeam14Color) Then
                place = 16
            ElseIf btnColor.Equals(btnTeam15Color) Then
                place = 17
            Else
                Exit Sub
            End If

            ' Only a right press removes an entry, and when chkNag is checked the user must first
            ' confirm with Yes.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim remConf As Boolean
                If chkNag.Checked = True Then
                    If MsgBox("Are you sure you want to remove this entry from your preferences?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        remConf = True
                    Else
                        remConf = False
                    End If
                Else
                    remConf = True
                End If

                If remConf = True Then
                    btnColor.BackColor = Drawing.Color.Empty
                    btnColor.ForeColor = Drawing.Color.Empty
                    ' The Flat style marks the button as having no stored entry; a later color
                    ' pick sets it back to Standard.
                    btnColor.FlatStyle = Windows.Forms.FlatStyle.Flat

                    ' All four components are zeroed; btnSavePreset treats this all-zero value as
                    ' an absent slot.
                    colorTeam(place).a = 0
                    colorTeam(place).r = 0
                    colorTeam(place).g = 0
                    colorTeam(place).b = 0
                    Dim Write As New IniReader(localPrefsIni)
                    ' The key is deleted rather than set to zeros, so the entry disappears from
                    ' UserPrefs entirely.
                    Write.DeleteKey("UserPrefs", strNames(place))

                    logData("Removed " & strNames(place) & "from LocalPrefs")
                End If
            End If
            frequentSetUpToolTips()

        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores LocalPrefs from the ".bak" copy beside it, but only when both files exist;
    ''' otherwise nothing happens and nothing is logged. The current file is deleted first because
    ''' CopyFile without the overwrite flag fails on an existing target. Colors are then reloaded
    ''' from the restored file.
    ''' </summary>
    Private Sub btnRestBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestBack.Click
        Try
            If My.Computer.FileSystem.FileExists(localPrefsIni) AndAlso My.Computer.FileSystem.FileExists(localPrefsIni & ".bak") Then
                My.Computer.FileSystem.DeleteFile(localPrefsIni)
                My.Computer.FileSystem.CopyFile(localPrefsIni & ".bak", localPrefsIni)
                firstLoadColors()
                logData("Restored Backup LocalPrefs")
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies LocalPrefs to a ".bak" file beside it. The first backup is made without asking; an
    ''' existing backup is replaced, by delete and then copy, only after a Yes. Without a LocalPrefs
    ''' file nothing happens.
    ''' </summary>
    Private Sub btnDelBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelBack.Click
        Try
            If My.Computer.FileSystem.FileExists(localPrefsIni) Then
                If My.Computer.FileSystem.FileExists(localPrefsIni & ".bak") = False Then
                    My.Computer.FileSystem.CopyFile(localPrefsIni, localPrefsIni & ".bak")
                    logData("Created Backup LocalPrefs")
                Else
                    If MsgBox("Backup already exists, replace?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(localPrefsIni & ".bak")
                        My.Computer.FileSystem.CopyFile(localPrefsIni, localPrefsIni & ".bak")
                        logData("Updated Backup LocalPrefs")
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the sender control's tooltip text in a message box titled Color Help.
    ''' </summary>
    Private Sub pbColorHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            MsgBox(ttTip.GetToolTip(sender), MsgBoxStyle.OkOnly, "Color Help")
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, copies the 18 color keys plus ScrambleTeamplayColors and TeamplayColors
    ''' from the UserPrefs section of a chosen GamePrefs.ini into the LocalPrefs file, then reloads
    ''' the colors.
    ''' </summary>
    Private Sub btnGamePrefsColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamePrefsColors.Click
        Try
            If MsgBox("Whis will wipe out all your custom colors." & vbCrLf & "Are you sure you wish to do this?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                ofdOpenFile.Title = "Open"
                ofdOpenFile.FileName = "GamePrefs.ini"
                ofdOpenFile.Filter = "GamePrefs.ini|GamePrefs.ini"
                ofdOpenFile.InitialDirectory = localPrefsIni
                Dim result As DialogResult = ofdOpenFile.ShowDialog()
                If result = Windows.Forms.DialogResult.OK Then
                    Dim Read As New IniReader(ofdOpenFile.FileName)
                    Dim Write As New IniReader(localPrefsIni)
                    For i = 0 To 17
                        ' Every key is written even if it is absent from the source: a missing
                        ' color becomes a quoted "0 0 0 0", so all 18 slots in LocalPrefs are
                        ' overwritten.
                        Write.Write("UserPrefs", strNames(i), Read.ReadString("UserPrefs", strNames(i), """0 0 0 0"""))
                    Next

                    ' A missing value defaults to True for scrambling and to -1 for the teamplay
                    ' color mode.
                    Write.Write("UserPrefs", "ScrambleTeamplayColors", Read.ReadBoolean("UserPrefs", "ScrambleTeamplayColors", True))
                    Write.Write("UserPrefs", "TeamplayColors", Read.ReadInteger("UserPrefs", "TeamplayColors", -1))

                    firstLoadColors()

                    logData("GamePrefs Colors --> LocalPrefs")
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A right click copies the log to the clipboard as text: a header line, then one line per list
    ''' item, joined with CRLF.
    ''' </summary>
    Private Sub lbLog_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbLog.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                logData("Log on clipboard")
                Dim logText As String = "LMM1 Log:"
                Dim i As Integer = 0
                For i = 0 To lbLog.Items.Count - 1
                    logText += vbCrLf + lbLog.Items.Item(i)
                Next
                ' The clipboard is cleared before the new text is set.
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(logText)
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub
#End Region

#Region "ColorPresets Tab"

    ''' <summary>
    ''' Applies the preset selected in lbColorPresets from colors.ini onto UserPrefs in LocalPrefs.
    ''' It needs a selection. If colors.ini does not exist, an empty one is created and the click
    ''' does nothing more.
    ''' </summary>
    Private Sub btnLoadPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPreset.Click
        Try
            If lbColorPresets.SelectedItems.Count > 0 Then
                Dim selectedPreset As String = lbColorPresets.SelectedItem
                If Not (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\colors.ini")) Then
                    ' Create a new FileInfo object.
                    Dim newFile As New IO.FileInfo(My.Application.Info.DirectoryPath & "\colors.ini")
                    ' Use the Create method to create the file, then release it.
                    newFile.Create().Dispose()
                Else
                    Dim ReadyToGo As Boolean
                    If chkNag.Checked = True Then
                        If MsgBox("Whis will wipe out some of your custom colors." & vbCrLf & "Are you sure you wish to do this?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                            ReadyToGo = True
                        Else
                            ReadyToGo = False
                        End If
                    Else
                        ReadyToGo = True
                    End If
                    If ReadyToGo = True Then
                        Dim Read As New IniReader(My.Application.Info.DirectoryPath & "\colors.ini")
                        Dim Write As New IniReader(localPrefsIni)

                        ' A preset name with no section in colors.ini is ignored silently.
                        If Read.SectionExists(selectedPreset) Then
                            For i = 0 To 17
                                ' Only keys that are present and non-empty in the preset are
                                ' copied, so colors the preset omits keep their current LocalPrefs
                                ' values. The text is copied as stored, without parsing.
                                Dim presetColor As String = Read.ReadString(selectedPreset, strNames(i))
                                If Not String.IsNullOrEmpty(presetColor) Then
                                    Write.Write("UserPrefs", strNames(i), presetColor)
                                End If
                            Next
                            ' "foo" is a sentinel for a missing key: the flag is written only when
                            ' the key exists, and its boolean is read with a default of True.
                            If Not Read.ReadString(selectedPreset, "ScrambleTeamplayColors", "foo").Equals("foo") Then
                                Write.Write("UserPrefs", "ScrambleTeamplayColors", Read.ReadBoolean(selectedPreset, "ScrambleTeamplayColors", True))
                            End If
                            ' -2 means missing, and only -1 through 2 are written; e.g. a stored 3
                            ' or a missing key leaves LocalPrefs unchanged. intTeamplayColors is
                            ' still assigned from the preset even when the value is out of range.
                            intTeamplayColors = Read.ReadInteger(selectedPreset, "TeamplayColors", -2)
                            If intTeamplayColors > -2 And intTeamplayColors <= 2 Then
                                Write.Write("UserPrefs", "TeamplayColors", intTeamplayColors)
                            End If
                            ' Colors are reloaded only when the preset section existed.
                            firstLoadColors()
                            logData("Color Preset " & selectedPreset & " --> LocalPrefs")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected preset's section from colors.ini and reruns
    ''' clearReset and buildList. If colors.ini is missing, an empty one is created instead and
    ''' nothing is deleted.
    ''' </summary>
    Private Sub btnDeletePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePreset.Click
        Try
            If lbColorPresets.SelectedItems.Count > 0 Then
                Dim selectedPreset As String = lbColorPresets.SelectedItem
                If Not (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\colors.ini")) Then
                    ' Create a new FileInfo object.
                    Dim newFile As New IO.FileInfo(My.Application.Info.DirectoryPath & "\colors.ini")
                    ' Use the Create method to create the file, then release it.
                    newFile.Create().Dispose()
                Else
                    If MsgBox("Delete this preset?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        Dim Write As New IniReader(My.Application.Info.DirectoryPath & "\colors.ini")
                        Write.DeleteSection(selectedPreset)
                        logData("Color Preset " & selectedPreset & " Deleted")
                        clearReset()
                        buildList()
                    End If
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves chosen parts of the current colors as a new preset section in colors.ini.
    ''' frmSavePreset is prepared first, with the checkbox of each slot that holds no value
    ''' disabled.
    ''' </summary>
    Private Sub btnSavePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePreset.Click
        Try
            Dim savePreset As New frmSavePreset
            For i = 0 To 17
                ' An all-zero slot is the absent marker set by right-click removal.
                If colorTeam(i).a = 0 And colorTeam(i).r = 0 And colorTeam(i).g = 0 And colorTeam(i).b = 0 Then
                    Select Case i
                        Case 0
                            savePreset.chkTeamAColor.Enabled = False
                        Case 1
                            savePreset.chkTeamBColor.Enabled = False
                        Case 2
                            savePreset.chkTeam0Color.Enabled = False
                        Case 3
                            savePreset.chkTeam1Color.Enabled = False
                        Case 4
                            savePreset.chkTeam2Color.Enabled = False
                        Case 5
                            savePreset.chkTeam3Color.Enabled = False
                        Case 6
                            savePreset.chkTeam4Color.Enabled = False
                        Case 7
                            savePreset.chkTeam5Color.Enabled = False
                        Case 8
                            savePreset.chkTeam6Color.Enabled = False
                        Case 9
                            savePreset.chkTeam7Color.Enabled = False
                        Case 10
                            savePreset.chkTeam8Color.Enabled = False
                        Case 11
                            savePreset.chkTeam9Color.Enabled = False
                        Case 12
                            savePreset.chkTeam10Color.Enabled = False
                        Case 13
                            savePreset.chkTeam11Color.Enabled = False
                        Case 14
                            savePreset.chkTeam12Color.Enabled = False
                        Case 15
                            savePreset.chkTeam13Color.Enabled = False
                        Case 16
                            savePreset.chkTeam14Color.Enabled = False
                        Case 17
                            savePreset.chkTeam15Color.Enabled = False
                    End Select
                End If
            Next
            ' A Flat style on these controls is treated as an absent setting, which disables the
            ' matching checkbox in the dialog.
            If cbScrambleColors.FlatStyle = FlatStyle.Flat Then savePreset.chkScrambleColors.Enabled = False
            If rbTcolDef.FlatStyle = FlatStyle.Flat Then savePreset.chkColorMode.Enabled = False
            Dim result As DialogResult = savePreset.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                Dim ReadyToSave As Boolean = False
                ' checkArray is read after the dialog closes. Indices 0-17 match the color slots,
                ' 18 the scramble flag and 19 the teamplay color mode, as used below. If none is
                ' true, nothing is saved and no message is shown.
                For i = 0 To 19
                    If checkArray(i) = True Then
                        ReadyToSave = True
                        Exit For
                    End If
                Next
                If ReadyToSave = True Then
                    Dim enterName As New dlgEnterLine
                    ' colors.ini is created empty when missing, before it is opened for the name
                    ' check.
                    If Not (My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\colors.ini")) Then
                        ' Create a new FileInfo object.
                        Dim newFile As New IO.FileInfo(My.Application.Info.DirectoryPath & "\colors.ini")
                        ' Use the Create method to create the file, then release it.
                        newFile.Create().Dispose()
                    End If
                    Dim Write As New IniReader(My.Application.Info.DirectoryPath & "\colors.ini")
                    If enterName.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' A name that is already in use aborts with a message, so an existing
                        ' preset is never overwritten here.
                        If Write.SectionExists(enterName.getFileName) Then
                            MsgBox("Preset Name Already Exists!", vbExclamation, "Error")
                            Exit Sub
                        End If
                        Dim Read As New IniReader(localPrefsIni)
                        For i = 0 To 17
                            If checkArray(i) = True Then
                                ' A slot is saved only if it is checked and LocalPrefs has a
                                ' non-empty value for its key. The value written comes from
                                ' colorTeam, not from the ini text, in quoted "r g b a" form such
                                ' as "255 128 0 255".
                                Dim oldData As String = Read.ReadString("UserPrefs", strNames(i))
                                If Not String.IsNullOrEmpty(oldData) Then
                                    Dim newLine As String = """" & colorTeam(i).r.ToString & " " & colorTeam(i).g.ToString & " " & colorTeam(i).b.ToString & " " & colorTeam(i).a.ToString & """"
                                    Write.Write(enterName.getFileName, strNames(i), newLine)
                                End If
                            End If
                        Next
                        If checkArray(18) = True Then
                            ' The scramble flag is taken from the checkbox state and the teamplay
                            ' mode from intTeamplayColors in memory.
                            Write.Write(enterName.getFileName, "ScrambleTeamplayColors", cbScrambleColors.Checked)
                        End If
                        If checkArray(19) = True Then
                            Write.Write(enterName.getFileName, "TeamplayColors", intTeamplayColors)
                        End If
                        logData("Color Preset " & enterName.getFileName & " Saved")
                        ' Runs the same clear-and-rebuild sequence as after a preset is deleted.
                        clearReset()
                        buildList()
                    End If
                End If
            End If

        Catch ex As Exception
            logData(ex)
        End Try
    End Sub
#End Region

End Class
