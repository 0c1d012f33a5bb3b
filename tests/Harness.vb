<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets its own work folder (add-ons, game folder, LocalPrefs.ini) and a fresh
''' settings.ini beside LMM1.exe, where frmMain reads it. The modal dialogs that a step opens are
''' answered in order by the actions given to Answer, as a user would.
''' </summary>
Public MustInherit Class LmmTest
    Implements IDisposable

    Protected ReadOnly ExeDir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Protected ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "lmm-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Addons As String = Path.Combine(Work, "addons")
    Protected ReadOnly External As String = Path.Combine(Work, "game")
    Protected ReadOnly Prefs As String = Path.Combine(Work, "LocalPrefs.ini")
    Protected Main As frmMain
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents dialogTimer As New Timer With {.Interval = 50}

    Sub New()
        Directory.CreateDirectory(Addons)
        Directory.CreateDirectory(External)
        For Each name As String In {"settings.ini", "colors.ini", "lmm.log"}
            File.Delete(Path.Combine(ExeDir, name))
        Next
        WriteFile(Prefs, "[UserPrefs]", "Name=Player", "TeamColorTeamA=""255 0 0 255""", "TeamColorFFA3=""0 0 0 255""", "TeamplayColors=1", "ScrambleTeamplayColors=True")
        WriteFile(SettingsIni, "[Directories]", "LocalDir=" & Addons, "ExternalDir=" & External, "LocalPrefsIni=" & Prefs, "[Settings]", "AreYouSure=False")
    End Sub

    Protected ReadOnly Property SettingsIni As String
        Get
            Return Path.Combine(ExeDir, "settings.ini")
        End Get
    End Property

    Protected Shared Sub WriteFile(ByVal file As String, ByVal ParamArray lines() As String)
        IO.File.WriteAllLines(file, lines)
    End Sub

    ''' <summary>Writes an add-on: its .lmm, its folder with one file, and the files given beside them.</summary>
    Protected Sub WriteAddon(ByVal folder As String, ByVal name As String, ByVal tab As Integer, ByVal ParamArray besideLmm() As String)
        Directory.CreateDirectory(Path.Combine(Addons, folder))
        WriteFile(Path.Combine(Addons, folder, "data.txt"), name)
        WriteFile(Path.Combine(Addons, folder & ".lmm"), "[LMM]", "Name=" & name, "Folder=" & folder, "Tab=" & tab, "Author=Ann", "[Description]", "Line1=About " & name)
        For Each extension As String In besideLmm
            Dim picture As New Bitmap(40, 30)
            picture.Save(Path.Combine(Addons, folder & extension))
        Next
    End Sub

    Protected Function Start() As frmMain
        Main = New frmMain()
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    Protected Function UserPref(ByVal key As String) As String
        Return New IniReader(Prefs).ReadString("UserPrefs", key, Nothing)
    End Function

    Protected Function LogLines() As String()
        Return Main.lbLog.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>Clicks a control on whichever tab holds it, after bringing that tab up.</summary>
    Protected Sub Click(ByVal c As Control)
        Dim page As Control = c.Parent
        While page IsNot Nothing AndAlso TypeOf page IsNot TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then Main.tabPane.SelectedTab = CType(page, TabPage)
        Application.DoEvents()
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Protected Shared Sub RightClick(ByVal c As Control)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)})
    End Sub

    Protected Sub Answer(ByVal ParamArray steps() As Action(Of Form))
        For Each s As Action(Of Form) In steps
            answers.Enqueue(s)
        Next
        dialogTimer.Start()
    End Sub

    Protected ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes
    Protected ReadOnly No As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.No
    Protected ReadOnly OK As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK

    Protected Function ChooseColour(ByVal c As Color) As Action(Of Form)
        Return Sub(f)
                   Main.cdColors.Color = c
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    Protected Function ChooseFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(f)
                   Main.fbdDirectory.SelectedPath = folder
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Selects an add-on in its list and ticks or unticks it, as a click on its box does.</summary>
    Protected Shared Sub Tick(ByVal list As CheckedListBox, ByVal name As String, ByVal value As Boolean)
        list.SelectedItem = name
        list.SetItemChecked(list.SelectedIndex, value)
    End Sub

    ''' <summary>Waits up to ten seconds for what a started process does.</summary>
    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(10)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>Types a path into an open-file dialog and presses Open.</summary>
    Protected Shared Function Pick(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   Dim all = AllControls(f)
                   all.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                   all.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
               End Sub
    End Function

    Private Shared Function AllControls(ByVal root As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In root.Controls
            all.Add(c)
            all.AddRange(AllControls(c))
        Next
        Return all
    End Function

    Protected Sub AssertAllAnswered()
        Assert.Equal(0, answers.Count)
    End Sub

    ' An action runs from the message loop, not inside the tick, so a dialog that it opens is
    ' answered by a later tick. A dialog that no step was given for is cancelled.
    Private Sub dialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso seen.Add(f) Then
                Dim act As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Sub(d) d.DialogResult = DialogResult.Cancel)
                f.BeginInvoke(New Action(Sub() act(f)))
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Dispose()
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then
            Main.Close()
            Main.Dispose()
        End If
        Directory.Delete(Work, True)
    End Sub

End Class
