Imports SelbeNorOperatorManager
Imports DortaRio
Imports TO_ = SelbeNorOperatorManager.TEIOperadorOperacion

' 003 jobs; operands that are 001 objects and web pages go through the stand-ins.
Public Class OperatorManagerTests
    ''' <summary>
    ''' Builds a node with an empty first argument and the operator last; b defaults to Nothing,
    ''' which is how single-operand operators such as raizCuadrada and evaluar are built.
    ''' </summary>
    Private Shared Function Op(o As TO_, a As Object, Optional b As Object = Nothing) As NortavikOperation
        Return New NortavikOperation("", a, b, o)
    End Function

    <Fact>
    Public Sub EvaluatesAnOperationTree()
        ' Nested nodes evaluate inside out: suma reads the string constants as numbers and gives 2
        ' + 3 = 5, then potencia squares it to 25.
        Dim pow As NortavikOperation = Op(TO_.potencia, Op(TO_.suma, "2", "3"), "2")
        Assert.Equal(25.0, CDbl(pow.operar(Nothing)))
        ' Traced: 25 > sqrt(16) = 4 is True; 1 < 0 is False and 2 = 2 is True, so _or is True and
        ' _and is True, returned as the string "True".
        Dim cond As NortavikOperation = Op(TO_._and, Op(TO_.mayor, pow, Op(TO_.raizCuadrada, "16")), Op(TO_._or, Op(TO_.menor, "1", "0"), Op(TO_.igual, "2", "2")))
        Dim steps As New ArrayList
        Assert.Equal("True", cond.operar(Nothing, steps))
        ' The tree has eight nodes but the steps list receives five entries, so not every node
        ' adds a step.
        Assert.Equal(5, steps.Count)
        ' An http operand is the page's text.
        Dim f As String = IO.Path.Combine(Environment.GetEnvironmentVariable("SELBENOR_WEB_DATA"), "quotes.example", "k20")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
        IO.File.WriteAllText(f, "21.5" & vbLf)
        ' The page text 21.5 times 2 gives 43, so the trailing line feed written above does not
        ' stop the page text from being read as a number.
        Assert.Equal(43.0, CDbl(Op(TO_.multiplicacion, "http://quotes.example/k20", "2").operar(Nothing)))
        ' A missing operand stays "no data", which only suma, concatenacion and evaluar accept.
        Assert.Equal("no data", Op(TO_.evaluar, Nothing).operar(Nothing))
        Assert.Throws(Of InvalidCastException)(Function() Op(TO_.resta, "1").operar(Nothing))
    End Sub

    <Fact>
    Public Sub StockOperandIsEvaluatedByName()
        Dim s As stock = DortaRioTests.Quotes("K21")
        Dim lag As New Hashtable From {{"lag", -1}}
        Dim env As New Hashtable From {{"date", DortaRioTests.d}}
        ' This constructor also takes the field to read from the stock ("open_"), an empty string
        ' and a parameter table whose "lag" entry is passed through to the data call, as the step
        ' text below shows.
        Dim open As New NortavikOperation("", s, Nothing, TO_.evaluar, "open_", "", lag, Nothing)
        ' The date comes from the "date" key of the table given to operar, not from the node; with
        ' lag -1 the open field resolves to 99.
        Assert.Equal(99.0, CDbl(open.operar(env)))
        Dim steps As New ArrayList
        ' 99 > 100 is False; the first step records the data call, the field, the lag parameter
        ' and the value it returned.
        Assert.Equal("False", New NortavikOperation("", s, "100", TO_.mayor, "open_", "", lag, Nothing).operar(env, steps))
        Assert.Equal("{Func:nortavikWS.getData}.open_(lag : -1) : 99", steps(0))
    End Sub

    <Fact>
    Public Sub DescribesAnOperation()
        Dim inner As NortavikOperation = Op(TO_.suma, "1", "2")
        inner.sourceCode = "1+2"
        Dim o As NortavikOperation = Op(TO_.mayor, "5", inner)
        ' getDescription wraps each constant as {constant:x}, spells the operator by its enum name
        ' and nests the inner node's description in braces; the sourceCode set above is not used
        ' here.
        Assert.Equal("{constant:5}Mayor{{constant:1}+{constant:2}}", o.getDescription(0))
        ' getStl, unlike getDescription, inserts the inner node's sourceCode text as it stands.
        Assert.Equal("(5[Mayor[1+2)", o.getStl())
        Assert.Equal("5", o.getEnglishDescription(5))
        ' A plain value comes back as its text, while a URL operand is reduced to a fixed label.
        Assert.Equal("Web data", o.getEnglishDescription("http://quotes.example/k20"))
    End Sub

    <Fact>
    Public Sub StrategyInEnglish()
        ' GOOG adjclose > 100 AND (IBM adjclose < 50), both at 110 on the day, with an SMS action.
        Dim lag As New Hashtable From {{"lag", 0}}
        ' Two stock comparisons at lag 0 on adjclose, joined by _and into one condition.
        Dim cond As NortavikOperation = Op(TO_._and, New NortavikOperation("", DortaRioTests.Quotes("GOOG"), "100", TO_.mayor, "adjclose", "", lag, Nothing), New NortavikOperation("", DortaRioTests.Quotes("IBM"), "50", TO_.menor, "adjclose", "", lag, Nothing))
        Dim ti As New NortavikTradingInstruction
        ti.conditions.Add(cond)
        ti.actions.Add(New NortavikAction("GOOG", 0, "SMS", 0) With {.phoneNumber = "5550100"})
        Dim st As New AutomatedTraderStrategyItem With {.tradingInstructions = New ArrayList From {ti}}
        Dim one As String = "Adjusted close: GOOG greater than 100 and Adjusted close: IBM smaller than 50, Enviar SMS a al numero 5550100"
        ' getEnglish prefixes WHEN, renders each comparison as field label, ticker, comparison
        ' word and constant, joins them with "and", then appends the action text after a comma.
        Assert.Equal("WHEN " & one, st.getEnglish())
        ' A second instruction follows the first.
        st.tradingInstructions.Add(ti)
        ' The same instruction object may be added twice; each instruction's text is joined to the
        ' previous one with " AND ".
        Assert.Equal("WHEN " & one & " AND " & one, st.getEnglish())
        ' With both stocks at 110, 110 > 100 is True and 110 < 50 is False, so _and gives "False".
        Assert.Equal("False", cond.operar(New Hashtable From {{"date", DortaRioTests.d}}))
    End Sub

    <Fact>
    Public Sub ParameterSweepSetsEachCombination()
        ' Each sp| operand reads from|to|third|name; the expected sets fit a step of (to - from) /
        ' third: (20 - 10) / 5 = 2 gives 10, 12, 14, 16, 18, and (3 - 1) / 2 = 1 gives 1, 2.
        Dim cond As New NortavikOperation("", "sp|(10|20|5|x)", "sp|(1|3|2|y)", TO_.mayor, "", "", Nothing, Nothing)
        Dim ti As New NortavikTradingInstruction
        ti.conditions.Add(cond)
        Dim st As New AutomatedTraderStrategyItem With {.tradingInstructions = New ArrayList From {ti}}
        Dim iv As New ArrayList
        ' Collects the sweep operands of every condition into iv, in operand order.
        st.getInterrogationValues(iv)
        Dim sets As New ArrayList
        ' Recursing from index 0 builds the cross product of all sweeps; the second operand
        ' changes fastest, as the first three sets show.
        st.getInterrogationValuesIteration(iv, 0, sets, Nothing)
        ' 10, 12, ... 18 against 1, 2: toValue itself is never reached.
        Assert.Equal({"10 1", "10 2", "12 1"}, sets.Cast(Of ArrayList).Take(3).Select(Function(v) v(0).iterationValue & " " & v(1).iterationValue))
        ' Five values for x times two for y gives 10 sets.
        Assert.Equal(10, sets.Count)
        ' The last set holds 18 and 2; setting it writes those values into the condition, so both
        ' its description and its result change.
        st.setInterrogationValues(sets(9))
        Assert.Equal("18Mayor2", cond.getDescription(0))
        ' 18 > 2 gives "True".
        Assert.Equal("True", cond.operar(Nothing))
    End Sub

    <Fact>
    Public Sub StrategyStopsLimitsPausesAndCountsTrades()
        Dim ti As New NortavikTradingInstruction
        ti.actions.Add(New NortavikAction("K22", 5, "SELL", 0.01))
        Dim st As New AutomatedTraderStrategyItem With {.tradingInstructions = New ArrayList From {ti}}
        ' The action type given as the text "SELL" is matched against NortavikActionType.sell.
        Assert.True(st.hasAction(NortavikActionType.sell))
        Assert.False(st.hasAction(NortavikActionType.buy))
        st.setStopLoss("5%")
        ' A value that cannot be read, such as "x", leaves the 5% stop from the previous call in
        ' place, as the 190 below shows.
        st.setStopLoss("x")
        st.setLimit("60")
        ' A percentage stop on 200: 200 - 5% of 200 = 190. A limit without % is returned as the
        ' plain 60 whatever value is passed in.
        Assert.Equal(190.0, st.getStopLoss(200))
        Assert.Equal(60.0, st.getLimit(50))
        Dim events As New List(Of String)
        AddHandler st.inactiveEvent, Sub() events.Add("off")
        AddHandler st.activeEvent, Sub() events.Add("on")
        AddHandler st.trade, Sub(s) events.Add("trade")
        ' pause clears active and raises inactiveEvent; restart raises activeEvent, giving "off"
        ' then "on".
        st.pause()
        Assert.False(st.active)
        st.restart()
        st.addEjecucion()
        st.raiseEvents = False
        ' With raiseEvents False the count still rises to 2, but no second trade event is raised,
        ' so only one "trade" is recorded.
        st.addEjecucion()
        Assert.Equal(2, st.ejecuciones)
        Assert.Equal({"off", "on", "trade"}, events)
        ' The English text of a sell action ends in a hidden string.
        Assert.Throws(Of InvalidOperationException)(Function() st.getEnglish())
    End Sub
End Class
