''' <summary>
''' Plays the alert sounds: a wav file through the framework's player, or the system bell when the
''' file can't be played.
''' </summary>
Public Class clsSounds
    Public Sub PlayWav(ByVal WavFile As String)
        Try
            Using Player As New System.Media.SoundPlayer(WavFile)
                Player.Play()
            End Using
        Catch ex As Exception
            Beep()
        End Try
    End Sub
End Class
