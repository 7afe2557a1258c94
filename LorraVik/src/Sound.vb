''' <summary>
''' Plays the wave files built into the program (EmbeddedResource with the logical name
''' "LorraVik." and the file name, e.g. LorraVik.ding.wav) without waiting for them to end.
''' </summary>
Module Sound
    Private player As System.Media.SoundPlayer
    Private stopTimer As System.Threading.Timer

    ''' <summary>
    ''' A sound that cannot be played is skipped: the callers are timers that go on either way.
    ''' </summary>
    Public Sub PlayWaveResource(ByVal name As String)
        Try
            Dim wave As IO.Stream = GetType(Sound).Assembly.GetManifestResourceStream(GetType(Sound).Namespace & "." & name)
            ' The length of the sound from the canonical wave header: data bytes over bytes per
            ' second (offset 28).
            Dim header(43) As Byte
            wave.Read(header, 0, header.Length)
            Dim playMilliseconds As Integer = CInt((wave.Length - header.Length) * 1000 / BitConverter.ToInt32(header, 28))
            wave.Position = 0

            If player IsNot Nothing Then player.Stop()
            player = New System.Media.SoundPlayer(wave)
            player.Play()
            ' The player is stopped once the sound is over: on Mono without a sound device its
            ' playing thread never ends by itself and keeps a processor busy.
            stopTimer = New System.Threading.Timer(AddressOf StopPlaying, player, playMilliseconds + 100, System.Threading.Timeout.Infinite)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StopPlaying(ByVal _player As Object)
        CType(_player, System.Media.SoundPlayer).Stop()
    End Sub
End Module
