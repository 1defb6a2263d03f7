''' <summary>
''' Sound recording entry, the type of the soundobj and sounddetobj fields; the recorders are AudioRecorder.
''' </summary>
Public Class SoundRecord
End Class
