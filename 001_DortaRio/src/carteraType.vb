''' <summary>
''' Portfolio kinds; carteraTrading shares value 1 with automatedTrading.
''' </summary>
Public Enum carteraType
  stockSimulator = 0
  automatedTrading = 1
  carteraTrading = automatedTrading
End Enum
