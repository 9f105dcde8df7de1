' Stand-in for WaveLib.AudioMixer (the audio mixer library): the screens only declare a Mixer field.
Namespace WaveLib.AudioMixer
    Public Class Mixer
    End Class
End Namespace
