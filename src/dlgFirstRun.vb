''' <summary>
''' Lets the user pick a LocalPrefs ini file, storing its path in iniFile and enabling OK once a
''' file is chosen; OK and Cancel close the dialog with the matching result.
''' </summary>
Public Class dlgFirstRun
    Public iniFile As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        ' Lists only files named LocalPrefs*.ini.
        ofdLocalPrefs.Filter = "LocalPrefs Inis|LocalPrefs*.ini"
        If ofdLocalPrefs.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Cancelling the picker leaves any earlier choice unchanged.
            Me.iniFile = ofdLocalPrefs.FileName
            Me.OK_Button.Enabled = True
        End If
    End Sub
End Class
