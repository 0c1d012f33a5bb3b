''' <summary>
''' Copies the state of twenty color-option checkboxes into the shared flag array Globals.checkArray
''' when Save is clicked. The change handler keeps the Save button enabled only while at least one
''' box is checked, so a click made after any box has changed records at least one True flag. Each
''' checkbox has a fixed index, and any other code reading Globals.checkArray depends on that order.
''' </summary>
Public Class frmSavePreset
    Dim checkArray(19) As Boolean

    ''' <summary>
    ''' Every one of the twenty checkboxes routes here, so the button state is recomputed after each
    ''' toggle. For example, unchecking the last checked box makes the condition False and disables
    ''' Save.
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkColorMode.CheckedChanged, chkScrambleColors.CheckedChanged, chkTeam9Color.CheckedChanged, chkTeam8Color.CheckedChanged, chkTeam7Color.CheckedChanged, chkTeam6Color.CheckedChanged, chkTeam5Color.CheckedChanged, chkTeam4Color.CheckedChanged, chkTeam3Color.CheckedChanged, chkTeam2Color.CheckedChanged, chkTeam15Color.CheckedChanged, chkTeam14Color.CheckedChanged, chkTeam13Color.CheckedChanged, chkTeam12Color.CheckedChanged, chkTeam11Color.CheckedChanged, chkTeam10Color.CheckedChanged, chkTeamBColor.CheckedChanged, chkTeamAColor.CheckedChanged, chkTeam1Color.CheckedChanged, chkTeam0Color.CheckedChanged
        If chkTeamAColor.Checked Or chkTeamBColor.Checked Or chkTeam1Color.Checked Or chkTeam2Color.Checked Or chkTeam3Color.Checked Or chkTeam4Color.Checked Or chkTeam5Color.Checked Or chkTeam6Color.Checked Or chkTeam7Color.Checked Or chkTeam8Color.Checked Or chkTeam9Color.Checked Or chkTeam10Color.Checked Or chkTeam11Color.Checked Or chkTeam12Color.Checked Or chkTeam13Color.Checked Or chkTeam14Color.Checked Or chkTeam15Color.Checked Or chkTeam0Color.Checked Or chkScrambleColors.Checked Or chkColorMode.Checked Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Every index from 0 to 19 is written on each click, False as well as True, so flags left over
    ''' from an earlier click never survive. Each If/Else stores the box's Checked value directly.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Teams A and B take indices 0 and 1, ahead of the numbered teams.
        If chkTeamAColor.Checked Then
            Globals.checkArray(0) = True
        Else
            Globals.checkArray(0) = False
        End If
        If chkTeamBColor.Checked Then
            Globals.checkArray(1) = True
        Else
            Globals.checkArray(1) = False
        End If
        ' Numbered teams sit at their team number plus two. For example, chkTeam7Color writes
        ' index 9 and chkTeam15Color writes index 17.
        If chkTeam0Color.Checked Then
            Globals.checkArray(2) = True
        Else
            Globals.checkArray(2) = False
        End If
        If chkTeam1Color.Checked Then
            Globals.checkArray(3) = True
        Else
            Globals.checkArray(3) = False
        End If
        If chkTeam2Color.Checked Then
            Globals.checkArray(4) = True
        Else
            Globals.checkArray(4) = False
        End If
        If chkTeam3Color.Checked Then
            Globals.checkArray(5) = True
        Else
            Globals.checkArray(5) = False
        End If
        If chkTeam4Color.Checked Then
            Globals.checkArray(6) = True
        Else
            Globals.checkArray(6) = False
        End If
        If chkTeam5Color.Checked Then
            Globals.checkArray(7) = True
        Else
            Globals.checkArray(7) = False
        End If
        If chkTeam6Color.Checked Then
            Globals.checkArray(8) = True
        Else
            Globals.checkArray(8) = False
        End If
        If chkTeam7Color.Checked Then
            Globals.checkArray(9) = True
        Else
            Globals.checkArray(9) = False
        End If
        If chkTeam8Color.Checked Then
            Globals.checkArray(10) = True
        Else
            Globals.checkArray(10) = False
        End If
        If chkTeam9Color.Checked Then
            Globals.checkArray(11) = True
        Else
            Globals.checkArray(11) = False
        End If
        If chkTeam10Color.Checked Then
            Globals.checkArray(12) = True
        Else
            Globals.checkArray(12) = False
        End If
        If chkTeam11Color.Checked Then
            Globals.checkArray(13) = True
        Else
            Globals.checkArray(13) = False
        End If
        If chkTeam12Color.Checked Then
            Globals.checkArray(14) = True
        Else
            Globals.checkArray(14) = False
        End If
        If chkTeam13Color.Checked Then
            Globals.checkArray(15) = True
        Else
            Globals.checkArray(15) = False
        End If
        If chkTeam14Color.Checked Then
            Globals.checkArray(16) = True
        Else
            Globals.checkArray(16) = False
        End If
        If chkTeam15Color.Checked Then
            Globals.checkArray(17) = True
        Else
            Globals.checkArray(17) = False
        End If
        ' The two non-team options take the last slots, 18 and 19, which fills all twenty
        ' positions of the array.
        If chkScrambleColors.Checked Then
            Globals.checkArray(18) = True
        Else
            Globals.checkArray(18) = False
        End If
        If chkColorMode.Checked Then
            Globals.checkArray(19) = True
        Else
            Globals.checkArray(19) = False
        End If
    End Sub

End Class
