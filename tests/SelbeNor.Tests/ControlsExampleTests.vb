Imports System.Windows.Forms
Imports ControlsExample

' The controls example writes its sample rows, then each tab, once shown, holds its library control
' and, in red, the error where its job stops (given SQL that SQL Server refuses, a hidden string).
Public Class ControlsExampleTests
    <Fact>
    Public Sub EachTabHoldsItsControlAndStopsOnlyWhereItsJobDoes()
        Dim f As New ExampleForm
        f.Show()
        Dim shown As New List(Of String)
        For Each page As TabPage In f.tabs.TabPages
            f.tabs.SelectedTab = page
            Application.DoEvents()
            f.ShowPage(page)
            shown.Add(page.Text & " " & String.Concat(page.Controls.Cast(Of Control).Select(Function(c) If(TypeOf c Is Label, "!" & c.Text.Split(":"c)(0), c.GetType().Name))))
        Next
        f.Close()
        Dim t As Date = Now.AddSeconds(3.5) ' the editor's tile loop ends
        While Now < t : Application.DoEvents() : Threading.Thread.Sleep(20) : End While
        ' Portfolio's chart stops at getReturnsByComponents, Markowitz and Covarianza at the returns_view
        ' keyword return, FX at fxDAL's pair table names.
        Assert.Equal({"Estrategia EquationConstructorUC", "Ratio Button", "Portfolio PortfolioUC!SqlException", "Retornos returnsGraphUC",
                      "Markowitz !SqlException", "Covarianza CovarianceUC!SqlException", "Datos DataReportUC", "Timeline TimeLineUC",
                      "FX ForexReturnsUC!SqlException", "Indice indexInfo", "Arbol tickerTreeUC", "ArbolForm Button", "Cuenta accountDetailsUC",
                      "Soporte SupportGridUC", "Progreso Button", "Web webUc", "selbeNorTab selbeNorTab", "Diseño FlowLayoutPanel",
                      "TrayBar FlowLayoutPanel", "Estrategias AutomatedTraderGlobalStrategyUC", "Log AutomatedTraderLogUC",
                      "SMS AlertasMessageUC", "Simulador StockSimulatorDataUC", "Resultados simulationResultsByDate"}, shown)
    End Sub
End Class
