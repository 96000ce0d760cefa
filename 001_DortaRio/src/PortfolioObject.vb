' Turns stored buy and sell operations into a per-ticker position table with net quantity, average
' purchase price, cost weight, last value and percentage gain, and derives weighted change,
' groupings, a weighted return series and metrics from that table. Operations come from
' PortfolioDAL by portfolio id and date, or from a DataTable passed in, such as the Portfolio.xml
' table loaded by the parameterless constructor. getResult writes fetched prices back through
' PortfolioDAL.updateLastPrice, and getComponents reads them back when config.useDB is set.
' PortfolioOperation stores one trade with a signed quantity, in the same column layout that
' getComponents reads.
Imports RenveDex
Imports SelbeNorGetDataGateway
Imports PrileLia
Imports SelbeNorOperatorManager

Public Class Portfolio
    Public Shared MyPortfolio As New Cartera
    Dim portfolioId As Integer
    Dim operations As New ArrayList
    ''' <summary>
    ''' Holds the operations read from Portfolio.xml; only the parameterless constructor fills it,
    ''' and getTickers and saveAsXML work on it.
    ''' </summary>
    Dim pDs As New DataSet
    ''' <summary>
    ''' Sets only the id that getComponents passes to PortfolioDAL; pDs stays a DataSet with no
    ''' tables.
    ''' </summary>
    Sub New(ByVal _portfolioId)
        portfolioId = _portfolioId
    End Sub

    Public Sub New()
        ' Reads from the application base directory; the empty table added below makes sure
        ' Tables(0) exists when the file holds no table.
        pDs.ReadXml(System.AppDomain.CurrentDomain.BaseDirectory & "Portfolio.xml")
        If pDs.Tables.Count = 0 Then
            pDs.Tables.Add(New DataTable)
        End If
    End Sub
    Public ReadOnly Property getOperations() As DataSet
        Get
            Return pDs
        End Get
    End Property
    Public Sub saveAsXML()
        ' Writes to the same path the constructor reads, so changes made through getOperations are
        ' kept for the next load.
        pDs.WriteXml(System.AppDomain.CurrentDomain.BaseDirectory & "Portfolio.xml")
    End Sub
    ''' <summary>
    ''' Returns the weight-averaged live change of the current components, and stores each fetched
    ''' price and change so that getComponents can show them as Valor and Chg%.
    ''' </summary>
    Function getResult() As Double
        Dim yahoo As New yahoo
        Dim result As Double = 0
        Dim changeTotal As Double = 0
        ' Each component counts by its weight in the portfolio. For example, changes of 2 and 3 with
        ' weights of 60 and 40 give 1.2 + 1.2 = 2.4.
        Dim ponderation As Double
        For Each drow As DataRow In Me.getComponents.Rows
            ponderation = drow("Ponderacion") / 100
            ' getData runs first for each ticker; getChange and getPrice then read with the same
            ' utils.getKey() value.
            yahoo.getData(Trim(drow("Ticker")), utils.getKey())
            changeTotal = yahoo.getChange(utils.getKey())

            Dim lastprice = yahoo.getPrice(utils.getKey())

            result += changeTotal * ponderation
            PortfolioDAL.updateLastPrice(Trim(drow("Ticker")), lastprice, changeTotal)

        Next
        Return result

    End Function
    ''' <summary>
    ''' Collapses the operations up to fechaPortfolio into one row per held ticker. The date
    ''' defaults to now; operations, when given, replace the PortfolioDAL query; htQuotes, keyed by
    ''' lowercase ticker, overrides the value columns. With no operations, the columns come back
    ''' with no rows.
    ''' </summary>
    Function getComponents(Optional ByVal fechaPortfolio As Date = Nothing, Optional ByVal operations As DataTable = Nothing, Optional ByVal htQuotes As Hashtable = Nothing) As DataTable
        If fechaPortfolio = Nothing Then
            fechaPortfolio = Date.Now
        End If

        Dim dt As DataTable
        If operations Is Nothing Then
            dt = PortfolioDAL.getOperationsByPortfolioID(Me.portfolioId, fechaPortfolio, "Ticker")
        Else
            dt = operations
        End If
        Dim currentTicker As String = String.Empty
        Dim priorTicker As String = String.Empty
        ' Columns are added without a type, so they hold strings, and the arithmetic below relies
        ' on late-bound conversion.
        Dim dtPortfolio As New DataTable

        dtPortfolio.Columns.Add(("Ticker"))
        dtPortfolio.Columns.Add(("PonderationBy"))
        dtPortfolio.Columns.Add(("Precio"))
        dtPortfolio.Columns.Add(("Cantidad"))
        dtPortfolio.Columns.Add(("Ponderacion"))
        dtPortfolio.Columns.Add(("PonderationByValue"))
        dtPortfolio.Columns.Add(("Moneda"))
        dtPortfolio.Columns.Add(("Valor"))
        dtPortfolio.Columns.Add(("Chg%"))
        dtPortfolio.Columns.Add(("Ganancia"))


        Dim valorPortfolio As Double = 0
        Dim totalPeso As Double = 0
        If dt.Rows.Count > 0 Then
            Dim drs As DataRow()

            ' Sorted by Ticker, then Fecha, so the loop below merges all rows of one ticker and
            ' the average price follows operation order.
            drs = dt.Select(String.Empty, ("Ticker, Fecha"))
            Dim i As Integer = 0
            ' Each pass of the outer loop handles one ticker group; the inner loop moves i past
            ' that group, so i is never reset.
            While i < drs.Length
                currentTicker = drs(i)("Ticker")
                priorTicker = drs(i)("Ticker")
                Dim cant As Integer = 0
                Dim precioProm As Double = 0
                Dim j As Integer = 0
                Dim drow As DataRow = dtPortfolio.NewRow
                If dt.Columns.Contains(("Moneda")) Then
                    drow(("Moneda")) = drs(i)(("Moneda"))
                End If

                ' Cantidad is signed, with sales negative, so cant is the net holding. Only
                ' 'compra' rows move the average, while j adds every row's quantity and is the net
                ' held before the current row. Example: buy 10 at 100, then 30 at 120, gives
                ' (100*10 + 120*30)/(10+30) = 115.
                While currentTicker = priorTicker
                    cant += drs(i)(("Cantidad"))
                    If drs(i)(("Tipo")).ToString.ToLower = "compra" Then
                        If precioProm = 0 Then
                            precioProm = drs(i)((("Precio")))
                        Else
                            precioProm = ((precioProm * j) + (drs(i)((("Precio"))) * drs(i)(("Cantidad")))) / (j + drs(i)(("Cantidad")))
                        End If
                    End If
                    j += drs(i)(("Cantidad"))
                    i += 1
                    If i < drs.Length Then
                        currentTicker = drs(i)("Ticker")
                    Else
                        ' The empty string ends the inner loop once the array runs out.
                        currentTicker = String.Empty
                    End If

                End While

                ' A ticker whose buys and sells net to zero is dropped, so closed positions
                ' neither appear nor count in the weights.
                If cant <> 0 Then
                    drow("Ticker") = priorTicker
                    drow("Precio") = precioProm
                    drow("Cantidad") = cant

                    Dim lastPriceDB As Double = 0
                    Dim totalValue As Double = 0
                    ' Without config.useDB, Valor and Chg% stay 0 unless htQuotes supplies them
                    ' below.
                    If config.useDB Then


                        Dim dtLastPrice = PortfolioDAL.getLastPrice(priorTicker)

                        If dtLastPrice.Rows.Count > 0 Then
                            lastPriceDB = dtLastPrice.Rows(0)("lastPrice")
                            totalValue = dtLastPrice.Rows(0)("change1")
                        End If
                    End If

                    drow("Valor") = lastPriceDB
                    drow("Chg%") = totalValue

                    ' Percentage gain of Valor over the average price: Precio 115 and Valor 138
                    ' give 138/115*100 - 100 = 20.
                    drow("Ganancia") = ((drow("Valor") / drow("Precio")) * 100 - 100)

                    dtPortfolio.Rows.Add(drow)


                End If


            End While


            ' The total is cost basis, average price times net quantity, so the weights do not
            ' move with market prices.
            For Each f As DataRow In dtPortfolio.Rows
                valorPortfolio += f("Precio") * f("Cantidad")
            Next

            For Each f As DataRow In dtPortfolio.Rows
                ' Example: costs of 600 and 400 give Ponderacion 60 and 40.
                f(("Ponderacion")) = (f(("Precio")) * f(("Cantidad")) / valorPortfolio) * 100

                'effect of future prices
                If Not htQuotes Is Nothing AndAlso htQuotes.ContainsKey(f("Ticker").ToString.ToLower) Then
                    Dim quote As stockReturn = CType(htQuotes(f("Ticker").ToString.ToLower), stockReturn)
                    If Not quote Is Nothing Then
                        ' A quote replaces Valor and Chg% and recomputes Ganancia, but Ponderacion
                        ' stays based on cost.
                        f("Valor") = quote.close
                        f("Ganancia") = ((f("Valor") / f("Precio")) * 100 - 100)
                        f("Chg%") = quote.change
                    End If
                End If

            Next
        End If

        Return dtPortfolio
    End Function
    ''' <summary>
    ''' Makes each ticker its own group in the PonderationBy and PonderationByValue columns, the
    ''' same pair that getPonderationBy groups on.
    ''' </summary>
    Function getPonderationByTicker(Optional ByVal fechaPortfolio As Date = Nothing, Optional ByVal operations As DataTable = Nothing) As DataTable
        Dim dt As DataTable = getComponents(fechaPortfolio, operations)
        For Each drow As DataRow In dt.Rows
            drow("PonderationBy") = drow("Ticker")
            drow("PonderationByValue") = drow("Ponderacion")
        Next
        Return dt
    End Function
    Function getPonderationBy(ByVal strPonderationBy As String, Optional ByVal fechaPortfolio As Date = Nothing, Optional ByVal operations As DataTable = Nothing) As DataTable
        Dim dt As DataTable = getComponents(fechaPortfolio, operations)
        Dim dr As New SelbeNorGetDataGateway.SelbeNorGetDataGateway
        For Each drow As DataRow In dt.Rows
            ' getInfoTicker fills the gateway's country and instrument ids for this ticker, and
            ' the next line maps them to names.
            dr.getInfoTicker(drow("Ticker"))
            ' Only "country" groups by country; any other value groups by instrument.
            drow("PonderationBy") = IIf(strPonderationBy = "country", SelbeNorUtils.Hardcodeo.getCountryById(dr.country), SelbeNorUtils.Hardcodeo.getInstrumentById(dr.instrument))
        Next
        ' Rows are merged by SelbeNorUtils.groupBy on the PonderationBy name, with Ponderacion as
        ' the value column.
        Dim dtGrouped As DataTable = SelbeNorUtils.SelbeNorUtils.groupBy(dt, "PonderationBy", "Ponderacion")
        Return dtGrouped
    End Function
    ''' <summary>
    ''' Builds a dated series of the weighted price ratio, dividing each component's quote by its
    ''' quote in the last row of the DAL result, so that row evaluates to the sum of the weights.
    ''' </summary>
    Function getReturnsByComponentsDate(ByVal fechaPortfolio As Date, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "") As DataTable
        Dim dtComponents As DataTable = getComponents(fechaPortfolio)
        Dim operationsDt As DataTable = PortfolioDAL.getReturnsByComponents(dtComponents, startDate, endDate)
        Dim dt As New DataTable
        dt.Columns.Add(("Fecha"))
        dt.Columns.Add(("PonderationByValue"))

        For i As Integer = 0 To operationsDt.Rows.Count - 1
            Dim porVariacion As Double = 0
            For j As Integer = 0 To dtComponents.Rows.Count - 1
                ' Quote columns are named by trimmed ticker plus "Quote". Example: weights 60 and
                ' 40, quotes 110 and 90, last-row quotes 100 and 100, give 1.1*60 + 0.9*40 = 102.
                Dim porcen As Double = operationsDt.Rows(i)(Trim(dtComponents.Rows(j)("Ticker")) & "Quote") / operationsDt.Rows(operationsDt.Rows.Count - 1)(Trim(dtComponents.Rows(j)("Ticker")) & "Quote")
                porVariacion += porcen * dtComponents.Rows(j)("Ponderacion")
            Next
            Dim drow As DataRow = dt.NewRow
            drow(("Fecha")) = operationsDt.Rows(i)(("Fecha"))
            drow(("PonderationByValue")) = porVariacion
            dt.Rows.Add(drow)
        Next

        Return dt
    End Function
    Function getSectorsByTickersNumber()
        Dim dtPortfolio As DataTable = getComponents()


    End Function
    Shared Function getPortfolios() As DataTable
        Return PortfolioDAL.getPortfolios()
    End Function
    Function getMetric(ByVal type As String, ByVal subtype As String, ByVal year As Integer) As Double

        ' An Integer compared with Nothing is compared with 0, so passing 0 selects the current
        ' year.
        If year = Nothing Then
            year = DateTime.Now.Year

        End If

        ' Components are taken as of now, whatever year is asked for.
        Dim dtComponnets As DataTable = getComponents(DateTime.Now)

        Dim result As Double = PortfolioDAL.getMetricByPortfolio(dtComponnets, type, subtype, year)


        Return result


    End Function


    Function getHistoricMetric(ByVal type As String, ByVal subtype As String) As ArrayList
        Dim currentYear As Integer = DateTime.Now.Year
        Dim dtComponnets As DataTable = getComponents(DateTime.Now)
        Dim results As New ArrayList

        ' Six values, oldest first: the five years before the current one and then the current
        ' year, all using today's components.
        For year As Integer = currentYear - 5 To currentYear
            Dim result As Double = PortfolioDAL.getMetricByPortfolio(dtComponnets, type, subtype, year)
            results.Add(result)
        Next


        Return results
    End Function


    ''' <summary>
    ''' Uses the first table of the XML-loaded DataSet as the operations, so the result follows
    ''' Portfolio.xml and not the database; that table needs the Ticker, Fecha, Cantidad, Tipo and
    ''' Precio columns. Only ticker is set on each stock.
    ''' </summary>
    Function getTickers() As ArrayList
        Dim dt As DataTable = getComponents(Nothing, pDs.Tables(0))
        Dim output As New ArrayList
        For Each drow As DataRow In dt.Rows
            Dim s As New stock
            s.ticker = drow(("Ticker"))
            output.Add(s)
        Next
        Return output
    End Function


End Class
''' <summary>
''' One trade, stored with a signed quantity so that its rows net out in Portfolio.getComponents.
''' </summary>
Public Class PortfolioOperation


    Private id As Integer
    Private ticker As String
    Private dateOperation As Date
    Private quantity As Integer
    Private price As Double
    Private comision As Double
    Private type As String

    Sub New(ByVal _id As Integer, ByVal _ticker As String, ByVal _date As Date, ByVal _cant As Integer, ByVal _price As Double, ByVal _comision As Double, ByVal _type As String)
        id = _id
        ticker = _ticker
        dateOperation = _date
        ' A type equal to "venta" in any case negates the quantity, and every other type keeps it
        ' positive; a venta of 5 is stored as -5.
        quantity = IIf(_type.ToLower = "venta", -_cant, _cant)
        price = _price
        comision = _comision
        type = _type
    End Sub
    ReadOnly Property getTicker() As String
        Get
            Return ticker
        End Get
    End Property
    ''' <summary>
    ''' Returns one row in the column layout that getComponents reads, so the result can be passed
    ''' as its operations argument; Fecha is written as a short date string.
    ''' </summary>
    Function getDt() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(("Ticker"))
        dt.Columns.Add(("Cantidad"))
        dt.Columns.Add(("Precio"))
        dt.Columns.Add(("Comision"))
        dt.Columns.Add(("Fecha"))
        dt.Columns.Add(("Tipo"))

        Dim drow As DataRow = dt.NewRow
        drow("Ticker") = ticker
        drow("Cantidad") = quantity
        drow("Precio") = price
        drow("Fecha") = dateOperation.ToShortDateString
        drow("Comision") = comision
        drow("Tipo") = type
        dt.Rows.Add(drow)

        Return dt
    End Function
    Sub save()
        ' The type is not passed; the DAL receives the already signed quantity.
        PortfolioDAL.insertOperation(id, ticker, dateOperation, quantity, price, comision)
    End Sub
End Class
''' <summary>
''' Holds two Double values, cotaMinima and cotaMaxima, which stay 0 until a caller sets them.
''' </summary>
Public Class PutCallParityInterval
    Public cotaMinima As Double = 0
    Public cotaMaxima As Double = 0

    Public Sub New()

    End Sub


End Class
