' Shows a large image in its own window with a sound attached: the button plays the file named by
' SoundFile, and clicking the form or the picture hides the window and stops playback.
Imports System.Media

Public Class frmImage

    Private MyPlayer As New SoundPlayer()
    Public SoundFile As String

    Private Sub frmImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Hide()
        MyPlayer.Stop()
    End Sub

    Private Sub pbLargeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLargeImage.Click
        Me.Hide()
        MyPlayer.Stop()
    End Sub

    Private Sub btnLargeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLargeImage.Click
        MyPlayer.SoundLocation = SoundFile
        MyPlayer.Play()
    End Sub
End Class
