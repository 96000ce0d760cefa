''' <summary>
''' A balance is a fixed 50000 start plus a result, e.g. -1200 gives 48800.
''' </summary>
Public Class userAccount

  Public ReadOnly init As Double = 50000

  Public Function getSaldo(ByVal resultado As Double) As Double
    Return Me.init + resultado
  End Function

End Class
