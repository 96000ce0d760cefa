' Screens tickers that have returns against one reference ticker and returns a table of the ones
' that pass optional filters. The reference ticker's returns are loaded once. Each candidate's
' returns use the same start date, end date and day count from corr. Stats.getCovariance is called
' with corr, and correlation, covariance and matrixSubas are then read back from corr for
' filtering and output.
Imports BrateBex
Imports SelbeNorUtils
Imports RenveDex

Public Class studyCorrelation

    Public Shared Function getTickersByCorrelation(ByVal ticker As String, ByRef corr As covarianceStructure)
        Dim x As Integer
        Dim newRow As DataRow
        Dim beta As Double
        Dim fiabilidad As Boolean
        Dim tableTickers As DataTable = tickerDAL.getTickersWithReturns
        Dim dt2Final As DataTable = New DataTable
        Dim datos0 As DataTable
        Dim datos As DataTable

        ' Columns are added by name only, so they default to string type.
        dt2Final.Columns.Add(DBFields.FIELD_TICKER_NAME)
        dt2Final.Columns.Add(DBFields.FIELD_TICKER_CORRELATION)
        dt2Final.Columns.Add(DBFields.FIELD_TICKER_COVARIANCE)
        dt2Final.Columns.Add(DBFields.FIELD_TICKER_FIABILIDAD)


        x = 0
        fiabilidad = True
        datos0 = CType(CovarianceDAL.getReturnsByTicker(ticker, corr.startDate, corr.endDate, corr.days), DataTable)
        For Each sec As DataRow In tableTickers.Rows
            fiabilidad = True
            datos = CType(CovarianceDAL.getReturnsByTicker(CStr(sec.Item(DBFields.FIELD_TICKER_NAME)), corr.startDate, corr.endDate, corr.days), DataTable)

            ' A candidate with no returns is skipped and gets no row, and every candidate is
            ' skipped when the reference ticker has none.
            If datos0.Rows.Count > 0 And datos.Rows.Count > 0 Then
                Stats.getCovariance(datos0, datos, corr)

                'filtros
                'primer filtro
                If corr.cotaCorrelacion <> -2 Then
                    ' A true operator flag keeps correlations above the bound and false keeps
                    ' those below it; a bound of -2 switches the filter off.
                    If (corr.operatorTypeCorrelacion And corr.correlation > corr.cotaCorrelacion _
                    Or (Not corr.operatorTypeCorrelacion And corr.correlation < corr.cotaCorrelacion)) Then
                        fiabilidad = True
                    Else
                        fiabilidad = False
                    End If
                End If
                'segundo filtro
                If corr.cotaNortavik <> -2 And fiabilidad Then
                    ' Percentage share of matrixSubas(1,1) in its sum with matrixSubas(1,0):
                    ' values 3 and 1 give 75. This is checked only if the first filter passed.
                    beta = (corr.matrixSubas(1, 1) / (corr.matrixSubas(1, 1) + corr.matrixSubas(1, 0))) * 100
                    If (corr.operatorTypeNortavik And beta > corr.cotaNortavik _
                    Or (Not corr.operatorTypeNortavik And beta < corr.cotaNortavik)) Then
                        fiabilidad = True
                    Else
                        fiabilidad = False
                    End If
                End If


                'si pasa los filtros
                If fiabilidad Then
                    newRow = dt2Final.NewRow
                    newRow.Item(DBFields.FIELD_TICKER_NAME) = sec.Item(DBFields.FIELD_TICKER_NAME)
                    newRow.Item(DBFields.FIELD_TICKER_CORRELATION) = "" & CStr(corr.correlation)
                    newRow.Item(DBFields.FIELD_TICKER_COVARIANCE) = "" & CStr(corr.covariance)
                    ' Repeats that percentage with digit grouping and two decimals, so 75 becomes
                    ' 75.00%.
                    newRow.Item(DBFields.FIELD_TICKER_FIABILIDAD) = "No fiable en Nortavik: " & Format((corr.matrixSubas(1, 1) / (corr.matrixSubas(1, 1) + corr.matrixSubas(1, 0))) * 100, "##,##0.00") & "%"

                    dt2Final.Rows.Add(newRow)
                End If
                x = x + 1
            End If
        Next

        Return dt2Final
    End Function


End Class
