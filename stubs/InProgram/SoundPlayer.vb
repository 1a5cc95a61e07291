' Stands in for System.Media.SoundPlayer: Mono's Play loads the sound on a pool thread, where a missing file ends the process; this one loads it first, so the failure reaches the caller as on Windows.
Namespace Global.System.Media

    Public Class SoundPlayer
        Private ReadOnly player As Object = Activator.CreateInstance(GetType(Uri).Assembly.GetType("System.Media.SoundPlayer"))

        Public Property SoundLocation As String

        Public Sub Play()
            player.SoundLocation = SoundLocation
            player.Load()
            player.Play()
        End Sub

        Public Sub [Stop]()
            player.Stop()
        End Sub
    End Class

End Namespace
