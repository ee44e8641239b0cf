' Stand-in for Visual Basic's My.Computer.Audio, which under Mono leaves a sound's thread running
' (the install's looping sound keeps the process from exiting). It holds only the member the
' program calls, and plays nothing: Play returns at once in every mode.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Audio As New SilentAudio()
    End Class

    Friend Class SilentAudio
        Public Sub Play(ByVal data As IO.Stream, ByVal playMode As AudioPlayMode)
        End Sub
    End Class
End Namespace
