''' <summary>
''' Tokens of the directive text that 004's EquationConstructorUC.addDirectives reads, spelled as
''' the parallel parser operationBySTL spells them ("&lt;-" variable, "=" action, one directive a
''' line). The operand tokens are the hidden strings operationBySTL reads at the same places.
''' </summary>
Public Module directiveTokens
    Public Const delimitacionOperacion As String = vbCrLf
    Public ReadOnly Property separadoroperando As String
        Get
            Return StringTable.z(523059708)
        End Get
    End Property
    Public ReadOnly Property separadorFunciones As String
        Get
            Return StringTable.z(523059708)
        End Get
    End Property
    Public ReadOnly Property delimitadorFuncion As String
        Get
            Return StringTable.z(523060059)
        End Get
    End Property
End Module

Public Class directive
    Public Const setVariable As String = "<-"
    Public Const addAction As String = "="
End Class

Public Class peParam
    Public Shared ReadOnly Property isPortfolio As String
        Get
            Return StringTable.z(523060077)
        End Get
    End Property
End Class
