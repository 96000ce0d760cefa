' Turns a strategy item built from text into live objects. convertStrategyItem passes the
' conditions of its first trading instruction to convertStringsToOper. That method recurses into
' nested operations and swaps each operand mentioning "variable" for an operation built by
' convert. The ticker strings are then replaced with stock objects.
Imports SelbeNorOperatorManager

Public Class SelbeNorOperatorManagerFinanceUtils

    Public Shared Sub convertStrategyItem(ByRef strat As SelbeNorOperatorManager.AutomatedTraderStrategyItem)

        Dim tradingInstruction As NortavikTradingInstruction = strat.tradingInstructions(0)

        For Each item As NortavikOperation In tradingInstruction.conditions
            ' Each condition is its own root, passed with no operand, slot 0 and itself as parent.
            ' It is walked but never replaced.
            convertStringsToOper(item, Nothing, 0, item)
        Next

        Dim stocks As New ArrayList()

        For Each i As String In strat.tickers

            ' Each ticker becomes a stock that carries only its ticker, kept in the same order.
            Dim st As New stock
            st.ticker = i
            stocks.Add(st)

        Next

        strat.tickers = stocks

    End Sub

    Public Shared Sub convertStringsToOper(ByVal oper As Object, ByVal operando As Object, ByVal operNum As Integer, ByRef operPadre As Object)

        If oper Is Nothing = False Then

            ' Nodes whose type name is "nortavikoperation" in any case are walked into. Each leaf
            ' operand whose text contains "variable" is rebuilt into its parent's slot 1 or 2.
            If TypeName(oper).ToLower = "nortavikoperation" Then

                convertStringsToOper(oper.operando1, oper.operando1, 1, oper)
                convertStringsToOper(oper.operando2, oper.operando2, 2, oper)

            Else

                If operando Is Nothing = False AndAlso operando.ToString.Contains("variable") Then

                    ' Slot 1 goes to operando1, and any other slot number goes to operando2.
                    If operNum = 1 Then CType(operPadre, NortavikOperation).operando1 = convert(operando) Else CType(operPadre, NortavikOperation).operando2 = convert(operando)

                End If

            End If

        End If

    End Sub

    Public Shared Function convert(ByVal oper As String) As SelbeNorOperatorManager.NortavikOperation

        Dim operando1 As Object
        Dim nombreVariable As String = String.Empty
        Dim conceptos As Collections.Hashtable = Nothing
        Dim tipoVariable As String = String.Empty

        SelbeNorOperatorManager.EquationConstructor.getValuesByFunc(oper, tipoVariable, conceptos, nombreVariable)
        ' Unless the parsed type is "tasa" in any case, the operand is a Futuro whose
        ' strVencimiento holds that type text. For "tasa" the operand stays Nothing.
        If tipoVariable.ToLower <> "tasa" Then

            operando1 = New Futuro(0)

            operando1.strVencimiento = tipoVariable

        End If

        Dim so As New SelbeNorOperatorManager.NortavikOperation(String.Empty, operando1, Nothing, _
                                                              SelbeNorOperatorManager.TEIOperadorOperacion.nada, nombreVariable, String.Empty, conceptos, Nothing)

        Return so

    End Function

End Class
