' Starts up the main form: it opens a fresh log file, reads settings.ini (building it through a
' first-run dialog when absent), finds the LocalPrefs.ini path, then scans the local addons folder
' for .lmm descriptor files to fill five checked lists and loads color preset names from
' colors.ini. buildList relies on localAddonsDir and externalAddonsDir, which the Load handler
' sets from settings before calling it. Both logData overloads write to the one stream writer
' opened at the top of Load, so nothing may log before that writer exists. The string overload
' also prepends to the on-screen log list and advances a shared counter. clearReset empties the
' mod collection and every list that buildList fills.
#Region "Imports"

Imports System.IO
Imports Microsoft.VisualBasic


#End Region

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FileMode.Create truncates any existing lmm.log, so the file holds only the current
        ' session.
        logFileStream = New FileStream(My.Application.Info.DirectoryPath & "\lmm.log", FileMode.Create, FileAccess.Write)
        logStreamWriter = New StreamWriter(logFileStream)
        logStreamWriter.BaseStream.Seek(0, SeekOrigin.End)
        ' The version header is written outside the Try and uses "-" where later entries show the
        ' counter.
        logStreamWriter.WriteLine(DateTime.Now.ToString & vbTab & "| -" & vbTab & "| LMM Version " & strVersion)
        Try
            logData("LMM1 Startup")
            fullImageFrame = New frmImage()
            'Static color name array
            strNames(0) = "TeamColorTeamA"
            ' Index 0 and 1 are the two team colors; indexes 2 to 17 hold FFA0 to FFA15, so FFA n
            ' sits at index n + 2 (FFA5 is at 7).
            strNames(1) = "TeamColorTeamB"
            strNames(2) = "TeamColorFFA0"
            strNames(3) = "TeamColorFFA1"
            strNames(4) = "TeamColorFFA2"
            strNames(5) = "TeamColorFFA3"
            strNames(6) = "TeamColorFFA4"
            strNames(7) = "TeamColorFFA5"
            strNames(8) = "TeamColorFFA6"
            strNames(9) = "TeamColorFFA7"
            strNames(10) = "TeamColorFFA8"
            strNames(11) = "TeamColorFFA9"
            strNames(12) = "TeamColorFFA10"
            strNames(13) = "TeamColorFFA11"
            strNames(14) = "TeamColorFFA12"
            strNames(15) = "TeamColorFFA13"
            strNames(16) = "TeamColorFFA14"
            strNames(17) = "TeamColorFFA15"

            'Read and verify INIs exist
            logData("Reading settings.ini")
            ' On a missing settings.ini, answering No here or cancelling the dialog below closes
            ' the form and skips the rest of startup.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\settings.ini") = False Then
                If MsgBox("The settings.ini is missing." & vbCrLf & _
                       "This occurs if the ini file is lost or this is your first use of this program." & vbCrLf & _
                       "Would you like to rebuild?", MsgBoxStyle.YesNo, "Welcome/Possible Error") = MsgBoxResult.Yes Then
                    'Create .Ini if missing
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\settings.ini") = False Then
                        ' Creates an empty settings.ini so IniReader has a file to write the
                        ' chosen LocalPrefs path into.
                        Dim iniFileToMake As New FileInfo(My.Application.Info.DirectoryPath & "\settings.ini")
                        iniFileToMake.Create().Close()
                    End If
                    'Run First Run Dialog
                    Dim firstRun As New dlgFirstRun
                    If firstRun.ShowDialog = Windows.Forms.DialogResult.OK Then
                        'Write settings
                        localPrefsIni = firstRun.iniFile
                        'write INI
                        Dim settingsIni As IniReader = New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                        settingsIni.Write("Directories", "LocalPrefsIni", localPrefsIni)
                        ' After a first run the form opens on TabPage6 instead of the default tab.
                        tabPane.SelectTab(TabPage6)
                    Else
                        ' Exit Sub is needed because Close does not stop the rest of this handler
                        ' from running.
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Keys missing from the file fall back to the defaults given, so a newly built
            ' settings.ini holding only LocalPrefsIni gives addons under the program folder and a
            ' destination two levels up in !LocalMPSafe.
            Dim settings As IniReader = New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")

            'values for Folders
            localAddonsDir = settings.ReadString("Directories", "LocalDir", My.Application.Info.DirectoryPath & "\addons")
            externalAddonsDir = settings.ReadString("Directories", "ExternalDir", My.Application.Info.DirectoryPath & "\..\..\!LocalMPSafe")
            chkJunction.Checked = (settings.ReadBoolean("Settings", "JunctionsOn", True))
            chkNag.Checked = (settings.ReadBoolean("Settings", "AreYouSure", True))
            chkTextTabs.Checked = (settings.ReadBoolean("Settings", "TextTabs", False))

            ' A missing destination folder is only logged; startup carries on and every mod will
            ' show as not installed.
            Dim DirectoryInfoExternalDir = New DirectoryInfo(externalAddonsDir)
            If Not DirectoryInfoExternalDir.Exists Then
                logData("Addon destination folder does not exist.")
                logData(externalAddonsDir)
            End If

            tbDirLocal.Text = localAddonsDir
            tbDirExternal.Text = externalAddonsDir

            'Find LocalPrefs.ini, prompt for new location with firstRun if can not find it.
            localPrefsIni = settings.ReadString("Directories", "LocalPrefsIni", My.Application.Info.DirectoryPath & "\LocalPrefs.ini")
            ' Runs even after a first run, so a stored path that no longer exists brings the
            ' dialog back; declining it closes the form.
            If My.Computer.FileSystem.FileExists(localPrefsIni) = False Then
                Dim firstRun As New dlgFirstRun
                If firstRun.ShowDialog = Windows.Forms.DialogResult.OK Then
                    'Write settings
                    localPrefsIni = firstRun.iniFile
                    'write INI
                    Dim settingsIni As IniReader = New IniReader(My.Application.Info.DirectoryPath & "\settings.ini")
                    settingsIni.Write("Directories", "LocalPrefsIni", localPrefsIni)
                    tabPane.SelectTab(TabPage6)
                Else
                    Me.Close()
                    Exit Sub
                End If
            End If

            tbDirLocalPrefs.Text = localPrefsIni

            'Build LMM List
            buildList()

            firstLoadColors()

            setUpToolTips()

            ' Set only when every step above finished; any exception jumps to the Catch and leaves
            ' the flag as it was.
            formLoaded = True

        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the keyed mod collection together with the six lists that buildList fills, so they
    ''' stay in step.
    ''' </summary>
    Private Sub clearReset()
        'Called when something goes drastically wrong that can't be resolved in seconds.
        Try
            modDataList.Clear()
            clbTextures.Items.Clear()
            clbSounds.Items.Clear()
            clbInterface.Items.Clear()
            clbMusic.Items.Clear()
            clbOther.Items.Clear()
            lbColorPresets.Items.Clear()
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each .lmm file is an INI whose LMM section gives the name, folder and tab; a file passing
    ''' every check is added to modDataList under its name and to the checked list for its tab.
    ''' </summary>
    Private Sub buildList()
        Try
            ' Cleared while building and set again on both normal exits; an exception leaves it
            ' False.
            listPopulated = False
            Dim DI As DirectoryInfo = New DirectoryInfo(localAddonsDir)
            If Not DI.Exists Then
                logData("Addon source folder does not exist.")
                logData(localAddonsDir)
                ' With no source folder the lists stay empty, yet the list still counts as
                ' populated.
                listPopulated = True
                Exit Sub
            End If

            Dim lmmFiles() As FileInfo
            ' Only the top level of the addons folder is searched, not subfolders.
            lmmFiles = DI.GetFiles("*.lmm")
            For Each L As FileInfo In lmmFiles
                logData("Reading: " & L.Name)
                Dim thisMod As New modData
                Dim addonIni As IniReader = New IniReader(L.FullName)
                'read file
                thisMod.name = addonIni.ReadString("LMM", "Name", "")
                thisMod.folder = addonIni.ReadString("LMM", "Folder", "")
                ' A missing Tab key reads as 0, which the range check below rejects.
                thisMod.type = addonIni.ReadInteger("LMM", "Tab", 0)

                'Check prelim values.
                Dim prelimErrors As Boolean = False
                If String.IsNullOrEmpty(thisMod.name) Then
                    logData("Bad/No Name")
                    prelimErrors = True
                End If
                If String.IsNullOrEmpty(thisMod.folder) Then
                    logData("Bad/No Folder")
                    prelimErrors = True
                End If
                ' Or evaluates every part, and each check sets the flag without stopping, so all
                ' problems with one file get logged; only tabs 1 to 5 are accepted, so 0 or 6
                ' fail.
                If (thisMod.type <= 0 Or thisMod.type > 5) Then
                    logData("Bad/No Tab Number")
                    prelimErrors = True
                End If

                ' The mod's folder is resolved relative to the local addons folder, so an empty
                ' Folder value points at that folder itself.
                Dim DI2 As DirectoryInfo = New DirectoryInfo(localAddonsDir & "\" & thisMod.folder)
                If Not DI2.Exists Then
                    logData("Folder Does Not Exist")
                    prelimErrors = True
                End If

                ' Rejecting a name already present keeps the name-keyed Add below from clashing;
                ' whichever file is read first keeps the name.
                If modDataList.Contains(thisMod.name) Then
                    logData("Name already used")
                    prelimErrors = True
                End If

                'if any errors, throw it out, else continue.
                If prelimErrors Then
                    logData("Malformed LMM, skipping")
                    Continue For
                End If

                'Read other content
                thisMod.author = addonIni.ReadString("LMM", "Author", "")

                'Get description
                Dim descriptionLine1, descriptionLine2, descriptionLine3, descriptionLine4, descriptionLine5, descriptionLine6, descriptionLine7 As String
                descriptionLine1 = addonIni.ReadString("Description", "Line1")
                descriptionLine2 = addonIni.ReadString("Description", "Line2")
                descriptionLine3 = addonIni.ReadString("Description", "Line3")
                descriptionLine4 = addonIni.ReadString("Description", "Line4")
                descriptionLine5 = addonIni.ReadString("Description", "Line5")
                descriptionLine6 = addonIni.ReadString("Description", "Line6")
                descriptionLine7 = addonIni.ReadString("Description", "Line7")

                thisMod.decription = descriptionLine1
                If Not String.IsNullOrEmpty(descriptionLine2) Then
                    thisMod.decription = thisMod.decription & vbCrLf & descriptionLine2
                    If Not String.IsNullOrEmpty(descriptionLine3) Then
                        thisMod.decription = thisMod.decription & vbCrLf & descriptionLine3
                        If Not String.IsNullOrEmpty(descriptionLine4) Then
                            thisMod.decription = thisMod.decription & vbCrLf & descriptionLine4
                            If Not String.IsNullOrEmpty(descriptionLine5) Then
                                thisMod.decription = thisMod.decription & vbCrLf & descriptionLine5
                                If Not String.IsNullOrEmpty(descriptionLine6) Then
                                    thisMod.decription = thisMod.decription & vbCrLf & descriptionLine6
                                    If Not String.IsNullOrEmpty(descriptionLine7) Then
                                        thisMod.decription = thisMod.decription & vbCrLf & descriptionLine7
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                Dim modIsInstalled As Boolean = False

                Dim checkFolder
                ' Music mods (tab 4) are checked under the CDAudioAsOgg subfolder of the
                ' destination; every other tab is checked directly under it.
                If thisMod.type = 4 Then
                    checkFolder = New DirectoryInfo(externalAddonsDir & "\CDAudioAsOgg\" & thisMod.folder)
                Else
                    checkFolder = New DirectoryInfo(externalAddonsDir & "\" & thisMod.folder)
                End If

                ' Installed state is only the presence of the mod's folder at the destination, and
                ' it becomes the item's initial check mark.
                If checkFolder.Exists Then
                    modIsInstalled = True
                End If

                'Add to List
                modDataList.Add(thisMod, thisMod.name)
                logData("Loaded: " & thisMod.name)

                'Add to Those Lists.
                Select Case thisMod.type
                    ' Tab numbers map to lists: 1 textures, 2 sounds, 3 interface, 4 music, 5
                    ' other.
                    Case 1
                        clbTextures.Items.Add(thisMod.name, modIsInstalled)
                    Case 2
                        clbSounds.Items.Add(thisMod.name, modIsInstalled)
                    Case 3
                        clbInterface.Items.Add(thisMod.name, modIsInstalled)
                    Case 4
                        clbMusic.Items.Add(thisMod.name, modIsInstalled)
                    Case 5
                        clbOther.Items.Add(thisMod.name, modIsInstalled)
                End Select
            Next

            ' Each section name in colors.ini is listed as a color preset; when the file is absent
            ' an empty one is created so it exists for later use.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\colors.ini") = True Then
                Dim localColorsIni As New IniReader(My.Application.Info.DirectoryPath & "\colors.ini")
                Dim colorSections As INIFile.INISection() = localColorsIni.GetSections
                For s = 0 To colorSections.Length - 1
                    lbColorPresets.Items.Add(colorSections(s).name)
                Next
            Else
                Dim createColorsIni As New FileInfo(My.Application.Info.DirectoryPath & "\colors.ini")
                createColorsIni.Create().Close()
            End If
            listPopulated = True
        Catch ex As Exception
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Entries are inserted at index 0 so the newest shows at the top of lbLog, numbered by the
    ''' counter shared with the log file.
    ''' </summary>
    Private Sub logData(ByVal logString As String)
        Try
            lbLog.Items.Insert(0, logCounter.ToString & ": " & logString)
            logStreamWriter.WriteLine(DateTime.Now.ToString & vbTab & "| " & logCounter.ToString & vbTab & "| " & logString)
            logCounter = logCounter + 1
        Catch ex As Exception
            ' A failure here goes to the exception overload, which writes only to the file and so
            ' does not touch lbLog again.
            logData(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a marker line carrying the current counter, then the message and the full exception
    ''' text; it neither advances the counter nor catches its own errors, so a failure here reaches
    ''' the caller.
    ''' </summary>
    Private Sub logData(ByVal logException As Exception)
        logStreamWriter.WriteLine(DateTime.Now.ToString & vbTab & "| " & logCounter.ToString & vbTab & "| " & "////Exception////")
        logStreamWriter.WriteLine(DateTime.Now.ToString & vbTab & "| " & vbTab & "| " & logException.Message.ToString)
        logStreamWriter.WriteLine(DateTime.Now.ToString & vbTab & "| " & vbTab & "| " & logException.ToString)
    End Sub

End Class
