' Event handlers for the general tab of the main form, which save user choices to two INI files
' through IniReader and report each change or exception through logData. The team colour radio
' buttons and the scramble checkbox write keys under UserPrefs in localPrefsIni. A right-click
' deletes the key and sets the controls to Flat, while a normal change sets them back to Standard,
' so FlatStyle shows whether a preference is stored. Application toggles go to settings.ini beside
' the executable, and only once formLoaded is true.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a name, numeric type, folder, author and decription together as one value-type record.
    ''' </summary>
    Private Structure modData
        Dim name As String
        Dim type As Integer
        Dim folder As String
        Dim author As String
        Dim decription As String
    End Structure

    ''' <summary>
    ''' Asks four Yes/No questions in a row, and any No ends the handler without logging. After the
    ''' last Yes, a folder browser opens at externalAddonsDir, and each direct subfolder of the
    ''' picked directory is passed to MakeLink.exe in the application folder as /D plus the quoted
    ''' full path; deeper levels are not visited.
    ''' </summary>
    Private Sub btnEmergencyRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmergencyRemove.Click
        Dim folders As System.IO.DirectoryInfo() 'array storing all modfolders found in the asisgned addons directory
        Dim folder As System.IO.DirectoryInfo 'one specific foldeer referred later
        Dim goPick As DialogResult ' the folderpicking dialog return value, only select ok as valid
        Try
            If MsgBox("Are you SURE you wish to do this?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                If MsgBox("This will remove ALL junctions from the specified folder!" & System.Environment.NewLine _
                          & "This means ALL junctions, but if you made your own, you likely don't need this button.", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                    If MsgBox("OK, well, this will leave empty folders behind, be sure to clean them up.", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        If MsgBox("You will have to run this on the CDAudioAsOgg subfolder too if you have music added and whant to kill it. Continue?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                            fbdDirectory.SelectedPath = externalAddonsDir
                            goPick = fbdDirectory.ShowDialog()
                            If goPick = Windows.Forms.DialogResult.OK Then
                                Dim goFolders As New System.IO.DirectoryInfo(fbdDirectory.SelectedPath)
                                ' A picked path that no longer exists ends the handler without a
                                ' log entry.
                                If Not goFolders.Exists Then
                                    Exit Sub
                                End If
                                folders = goFolders.GetDirectories()
                                For Each folder In folders
                                    If My.Computer.FileSystem.DirectoryExists(folder.FullName) Then
                                        ' Process.Start does not wait, so one MakeLink process is
                                        ' started per subfolder and they may still be running when
                                        ' Explorer opens; the quotes keep a path with spaces as a
                                        ' single argument.
                                        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\MakeLink.exe", _
                                            "/D " & """" & folder.FullName & """")
                                    End If
                                Next
                                System.Diagnostics.Process.Start("explorer.exe", fbdDirectory.SelectedPath)
                                ' Logged once the processes are started, not when they finish, so
                                ' it says nothing about their results.
                                logData("Killed all junctions in chosen folder O_o")
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ' GENERAL TAB
    Private Sub rbTcolDef_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTcolDef.CheckedChanged
        Try
            If formLoaded Then
                ' Only this handler checks formLoaded; after loading it writes -1 on any
                ' CheckedChanged. Setting all four buttons back to Standard marks the preference
                ' as stored again after a right-click removal made them Flat.
                intTeamplayColors = -1 '-1 = D, 0 = R, 1 = B, 2 = G
                rbTcolDef.FlatStyle = Windows.Forms.FlatStyle.Standard
                rbTcol0.FlatStyle = Windows.Forms.FlatStyle.Standard
                rbTcol1.FlatStyle = Windows.Forms.FlatStyle.Standard
                rbTcol2.FlatStyle = Windows.Forms.FlatStyle.Standard
                ' A new IniReader is made for each write; the value goes to key TeamplayColors in
                ' section UserPrefs of localPrefsIni.
                Dim ini As New IniReader(localPrefsIni)
                ini.Write("UserPrefs", "TeamplayColors", intTeamplayColors)
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub rbTcol0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTcol0.CheckedChanged
        Try
            ' There is no formLoaded check and Checked is not read, so the constant 0 is written
            ' whenever this button's Checked changes in either direction.
            intTeamplayColors = 0 '-1 = D, 0 = R, 1 = B, 2 = G
            rbTcolDef.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol0.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol1.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol2.FlatStyle = Windows.Forms.FlatStyle.Standard
            Dim ini As New IniReader(localPrefsIni)
            ini.Write("UserPrefs", "TeamplayColors", intTeamplayColors)
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub rbTcol1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTcol1.CheckedChanged
        Try
            ' Same pattern as the button for 0, writing 1 on any Checked change.
            intTeamplayColors = 1 '-1 = D, 0 = R, 1 = B, 2 = G
            rbTcolDef.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol0.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol1.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol2.FlatStyle = Windows.Forms.FlatStyle.Standard
            Dim ini As New IniReader(localPrefsIni)
            ini.Write("UserPrefs", "TeamplayColors", intTeamplayColors)
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub rbTcol2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTcol2.CheckedChanged
        Try
            ' Same pattern again, writing 2 on any Checked change.
            intTeamplayColors = 2 '-1 = D, 0 = R, 1 = B, 2 = G
            rbTcolDef.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol0.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol1.FlatStyle = Windows.Forms.FlatStyle.Standard
            rbTcol2.FlatStyle = Windows.Forms.FlatStyle.Standard
            Dim ini As New IniReader(localPrefsIni)
            ini.Write("UserPrefs", "TeamplayColors", intTeamplayColors)
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub cbScrambleColors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScrambleColors.CheckedChanged
        Try
            ' Writes the current checkbox state as ScrambleTeamplayColors on every change, with no
            ' formLoaded check.
            cbScrambleColors.FlatStyle = Windows.Forms.FlatStyle.Standard
            Dim ini As New IniReader(localPrefsIni)
            ini.Write("UserPrefs", "ScrambleTeamplayColors", cbScrambleColors.Checked)
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click removes the stored ScrambleTeamplayColors key, and other mouse buttons are
    ''' ignored. With chkNag checked the user must answer Yes first; otherwise the key is removed at
    ''' once.
    ''' </summary>
    Private Sub cbScrambleColors_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbScrambleColors.MouseDown
        Try
            Dim confirm As Boolean
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If chkNag.Checked Then
                    If MsgBox("Are you sure you want to remove this entry from your preferences?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        confirm = True
                    Else
                        confirm = False
                    End If
                Else
                    confirm = True
                End If
                If confirm Then
                    ' If the box was checked, unchecking it raises CheckedChanged, which writes
                    ' False and sets Standard. The Flat style and DeleteKey that follow must come
                    ' after this, so the key ends up removed and the box Flat; done first, the
                    ' handler would write the key back.
                    cbScrambleColors.Checked = False
                    cbScrambleColors.FlatStyle = Windows.Forms.FlatStyle.Flat
                    Dim ini As New IniReader(localPrefsIni)
                    ini.DeleteKey("UserPrefs", "ScrambleTeamplayColors")
                    logData("Removed ScrambleTeamplayColors from LocalPrefs")
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shared right-click handler for all four team colour buttons: it clears them all and deletes
    ''' TeamplayColors, with the same confirmation rule as the scramble checkbox.
    ''' </summary>
    Private Sub rbTcol_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles rbTcol0.MouseDown, rbTcol1.MouseDown, rbTcol2.MouseDown, rbTcolDef.MouseDown
        Try
            Dim confirm As Boolean
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If chkNag.Checked Then
                    If MsgBox("Are you sure you want to remove this entry from your preferences?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                        confirm = True
                    Else
                        confirm = False
                    End If
                Else
                    confirm = True
                End If
                If confirm Then
                    ' Unchecking the selected button raises its CheckedChanged, which writes
                    ' TeamplayColors and sets Standard style (for rbTcolDef, only when formLoaded
                    ' is true). Setting Flat and deleting the key afterwards undoes that write, so
                    ' this order must stay.
                    rbTcolDef.Checked = False
                    rbTcol0.Checked = False
                    rbTcol1.Checked = False
                    rbTcol2.Checked = False
                    rbTcolDef.FlatStyle = Windows.Forms.FlatStyle.Flat
                    rbTcol0.FlatStyle = Windows.Forms.FlatStyle.Flat
                    rbTcol1.FlatStyle = Windows.Forms.FlatStyle.Flat
                    rbTcol2.FlatStyle = Windows.Forms.FlatStyle.Flat
                    Dim ini As New IniReader(localPrefsIni)
                    ini.DeleteKey("UserPrefs", "TeamplayColors")
                    logData("Removed TeamplayColors from LocalPrefs")
                End If
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Try
            fullImageFrame.Show()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub tbDirLocal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDirLocal.TextChanged
        Try
            ' The change button is enabled only while the text differs from the stored
            ' localAddonsDir; typing the exact saved path back disables it again.
            If tbDirLocal.Text = localAddonsDir Then
                btnDirLocalChange.Enabled = False
            Else
                btnDirLocalChange.Enabled = True
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub tbDirExternal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDirExternal.TextChanged
        Try
            ' Same rule, compared against externalAddonsDir.
            If tbDirExternal.Text = externalAddonsDir Then
                btnDirExternalChange.Enabled = False
            Else
                btnDirExternalChange.Enabled = True
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub tbDirLocalPrefs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDirLocalPrefs.TextChanged
        Try
            ' Same rule, compared against localPrefsIni, which is the INI file path given to
            ' IniReader.
            If tbDirLocalPrefs.Text = localPrefsIni Then
                btnDirLocalPrefsChange.Enabled = False
            Else
                btnDirLocalPrefsChange.Enabled = True
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub chkNag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNag.CheckedChanged
        Try
            If formLoaded Then
                ' Application settings go to settings.ini in the executable's folder, apart from
                ' localPrefsIni; changes before formLoaded is true are not saved.
                Dim ini As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                ini.Write("Settings", "AreYouSure", chkNag.Checked)
                logData("Are You Sure Questions set to " + chkNag.Checked.ToString)
            End If
        Catch ex As Exception
            logData(ex)
        End Try

    End Sub

    Private Sub chkJunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJunction.CheckedChanged
        Try
            If formLoaded Then
                Dim ini As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                ini.Write("Settings", "JunctionsOn", chkJunction.Checked)
                logData("Junctions set to " + chkJunction.Checked.ToString)
            End If
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the writer that logData uses as the form shuts down; unlike the other handlers,
        ' this call is not inside a Try.
        logStreamWriter.Close()
    End Sub

    Private Sub chkTextTabs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTextTabs.CheckedChanged
        Try
            If formLoaded Then
                Dim ini As New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                ini.Write("Settings", "TextTabs", chkTextTabs.Checked)
                logData("Collapse Tab Names set to " + chkTextTabs.Checked.ToString)
            End If
        Catch ex As Exception
            logData(ex)
        End Try

        ' Runs outside the Try and the formLoaded check, so the tab layout follows the checkbox
        ' even before loading finishes or when the INI write fails. Fixed gives every tab the same
        ' width, and Normal sizes each tab to its text.
        If chkTextTabs.Checked = True Then
            tabPane.SizeMode = TabSizeMode.Fixed
        Else
            tabPane.SizeMode = TabSizeMode.Normal
        End If
    End Sub

End Class
