''' <summary>
''' Contract for turning a variable into a number, with optional parameter list and hashtable, or
''' into its defining function.
''' </summary>
Public Interface iNortavikSimulatorDefinition

  Function getValueOfVariable(ByVal var As SelbeNorUtils.TEIVariable, Optional ByVal parameters As ArrayList = Nothing, Optional ByVal ht As Hashtable = Nothing) As Double

  Function getValueDefinition(ByVal var As SelbeNorUtils.TEIVariable) As SelbeNorUtils.OperationManagerFunction

End Interface
