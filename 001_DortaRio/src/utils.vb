Public Class utils

  ''' <summary>
  ''' Returns the first element whose strike equals the given value exactly, or Nothing when none
  ''' matches. Every element must be a Derivado or the loop cast fails.
  ''' </summary>
  Public Shared Function getDerivativeByStrike(ByVal strike As Double, ByVal derivatives As ArrayList)

    For Each d As Derivado In derivatives
      If d.strike = strike Then
        Return d
      End If
    Next

    Return Nothing

  End Function

  ''' <summary>
  ''' The key includes the current hour and day, so calls made across an hour change produce
  ''' different keys.
  ''' </summary>
  Public Shared Function getKey() As String
    'este function genera un key para poder acceder a la fuente http con retraso de 15 min.
    Return Environment.MachineName.ToString & Environment.OSVersion.ToString & "nortavik" & System.DateTime.Now.Hour & System.DateTime.Now.Day & "xapis"
  End Function

End Class
