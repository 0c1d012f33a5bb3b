Public Class dlgEnterLine
    ''' <summary>
    ''' The name typed for the new preset.
    ''' </summary>
    Public Function getFileName() As String
        Return tbName.Text
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tbName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbName.TextChanged
        ' OK stays disabled while there is no name to return.
        Me.OK_Button.Enabled = (tbName.Text <> "")
    End Sub
End Class
