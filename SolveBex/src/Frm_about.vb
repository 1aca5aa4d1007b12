' About window that shows the version and edition name and tries to play a sound from the
' application's startup folder; clicking the picture closes the window, and closing it stops
' playback.
Imports System.Media

Public Class Frm_about
    Private Sub PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox.Click
        Close()
    End Sub
    Private Sub Frm_about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
          
            LabelVer.Text = myVersion & " " & LabelVer.Text
            If myEdition = "L" Then
                LbEdition.Text = "Lite"
            End If
            If myEdition = "S" Then
                ' Edition "S" shows Standard only when myDatabasetype is 0; any other value shows
                ' Server.
                If myDatabasetype = 0 Then
                    LbEdition.Text = "Standard"
                Else
                    LbEdition.Text = "Server"
                End If
            End If
            If myEdition = "E" Then
                LbEdition.Text = "Enterprise"
            End If
            'Sound When 
            Player.SoundLocation = Application.StartupPath + "\Sound.wav"

            Player.LoadAsync()
            ' LoadAsync can return before loading finishes, so the sound plays only if loading is
            ' already complete at this check.
            If Player.IsLoadCompleted = True Then
                Player.Play()
            End If
        Catch
        End Try
    End Sub
    Dim Player As New SoundPlayer
    Private Sub Frm_about_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Player.Stop()
    End Sub
End Class
