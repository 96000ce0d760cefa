''' <summary>
''' Maps each SoundType to a .wav file path under the sounds folder of the application's base
''' directory.
''' </summary>
Public Enum SoundType
    orderEntered
    orderExecuted
    smsReceived
End Enum
Public Class SelbeNorSounds
    Public Shared Function getSound(ByVal type As SoundType) As String
        Dim temp As String = AppDomain.CurrentDomain.BaseDirectory + "sounds/"
        ' A value not listed here returns only the folder path.
        Select Case type
            Case SoundType.orderEntered
                temp += "newTrNew.wav"
            Case SoundType.orderExecuted
                temp += "tradeExecuted.wav"
            Case SoundType.smsReceived
                temp += "smsReceived.wav"
        End Select
        Return temp
    End Function

End Class
