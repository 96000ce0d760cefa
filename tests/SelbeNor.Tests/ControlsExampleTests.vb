Imports System.Windows.Forms
Imports ControlsExample

' The controls example writes its sample rows, then each tab, once shown, holds its library control;
' the Markowitz and Arbol tabs hold only the error (covarMatrixUC's Load fails at the given returns_view
' SQL, tickerTreeUC's search at the instrumentTypes columns) and Mono drops the control.
Public Class ControlsExampleTests
    <Fact>
    Public Sub EachTabHoldsItsControl()
        Dim f As New ExampleForm
        f.Show()
        Dim shown As New List(Of String)
        For Each page As TabPage In f.tabs.TabPages
            f.tabs.SelectedTab = page
            Application.DoEvents()
            f.ShowPage(page)
            shown.Add(String.Concat(page.Controls.Cast(Of Control).Where(Function(c) TypeOf c IsNot Label).Select(Function(c) c.GetType().Name)))
        Next
        f.Close()
        Dim t As Date = Now.AddSeconds(3.5) ' the editor's tile loop ends
        While Now < t : Application.DoEvents() : Threading.Thread.Sleep(20) : End While
        Assert.Equal({"EquationConstructorUC", "Button", "PortfolioUC", "returnsGraphUC", "", "CovarianceUC", "DataReportUC", "TimeLineUC",
                      "ForexReturnsUC", "indexInfo", "", "Button", "accountDetailsUC", "SupportGridUC", "Button", "webUc", "selbeNorTab",
                      "FlowLayoutPanel", "FlowLayoutPanel", "AutomatedTraderGlobalStrategyUC", "AutomatedTraderLogUC", "AlertasMessageUC",
                      "StockSimulatorDataUC", "simulationResultsByDate"}, shown)
    End Sub
End Class
