''' <summary>
''' Four put-call parity cases, European or American, protected or unprotected.
''' </summary>
Public Enum putCallParityType
  EuropeanProtected
  EuropeanUnprotected
  AmericanProtected
  AmericanUnprotected
End Enum
