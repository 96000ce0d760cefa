/*
 * Drives the EvtaTra trader against a stored quote. A full run has the monitor's round satisfy a
 * condition, so the strategy buys and its cartera closes the day. Two smaller tests read formula
 * values and round timing back from a monitor set up by hand.
 */
using System;
using System.Collections;
using System.Threading;
using DortaRio;
using RenveDex;
using SelbeNorOperatorManager;
using Xunit;

// 009's trader. GOOG is listed (shares, country 1); its source stops at the licence check, so the
// monitor's rounds read back the stored quote.
public class EvtaTraTests
{
    // Operation on GOOG's latest monitored close (stock operand, adjclose, lag 0, intraday).
    static NortavikOperation OnGoog(object operand2, TEIOperadorOperacion op) =>
        new NortavikOperation("GOOG", new stock(0) { ticker = "GOOG" }, operand2, op, "adjclose", null, new Hashtable { { "lag", 0 }, { "intraday", 1 } }, null);

    /// <summary>
    /// The stored 150.5 beats the condition's 100, so the buy of 10 fires; 10 × 150.5 = 1505 is the
    /// total checked below.
    /// </summary>
    [Fact]
    public void TraderBuysOnTheCarteraWhenTheConditionHoldsOnATickAndClosesTheDay()
    {
        // Clearing GOOG first keeps rows from earlier runs from becoming the latest quote read
        // back.
        NortavikDataFunctions.ejecucion("DELETE FROM intraday_returns WHERE ticker = 'GOOG'");
        NortavikDataFunctions.ejecucion("INSERT INTO intraday_returns (ticker, price, dat) VALUES ('GOOG', 150.5, '2026-12-11')");
        var instruction = new NortavikTradingInstruction();
        instruction.conditions.Add(OnGoog("100", TEIOperadorOperacion.mayor));
        instruction.actions.Add(new NortavikAction("GOOG", 10, NortavikActionType.buy, 0));
        // The same instruction is listed twice with maxEjecuciones 1, so the second copy only
        // stays unrun if the strategy is dropped after its first execution.
        var strategy = new AutomatedTraderStrategyItem { tradingInstructions = new ArrayList { instruction, instruction }, cartera = new CarteraTradingDinamico(carteraType.automatedTrading), maxEjecuciones = 1 };
        var trader = new EvtaTra.EvtaTra();
        trader.config.tickersToMonitorize.Add(new stock(0) { ticker = "GOOG" });
        trader.config.strategyItems.Add(strategy);
        var traded = new ManualResetEvent(false);
        var closed = new ManualResetEvent(false);
        strategy.trade += s => traded.Set();
        trader.cartera.change += c => closed.Set(); // closeDay, after log (no subscriber here)
        trader.startTrader();
        // The && short-circuits, so closed is not waited on when no trade came within 20 s.
        bool tradedAndClosed = traded.WaitOne(20000) && closed.WaitOne(5000);
        // The trader is stopped before any assert, so a failing assert does not leave its rounds
        // running.
        trader.stopTrader();
        Assert.True(tradedAndClosed);
        Assert.Equal("10|1|1505", trader.getVariable("accionesCompradasDoDos") + "|" + trader.getVariable("operacionesCompraDoDos") + "|" + trader.getVariable("montoTotalDoDos"));
        Assert.Empty(trader.config.strategyItems); // done after its one execution; its second instruction no longer runs
    }

    [Fact]
    public void EvaluarOperacionGivesATileFormulasValueOnTheMonitoredQuote()
    {
        var trader = new EvtaTra.EvtaTra { monitor = new MelmeNia.MelmeNia() };
        trader.monitor.addTickerToMonitor("goog");
        trader.monitor.getStock("GOOG").AutomatedTradingMonitorAddReturn(new stockReturn(150.5, 150.5, 0, 0, 0, DateTime.Now, 0, 0));
        // The ticker is added as "goog" and read as "GOOG"; 150.5 × 2 = 301, shown with two
        // decimals.
        Assert.Equal("301.00", trader.evaluarOperacion(OnGoog("2", TEIOperadorOperacion.multiplicacion)));
    }

    [Fact]
    public void GetVariableGivesTheAverageRoundInMilliseconds()
    {
        var trader = new EvtaTra.EvtaTra { monitor = new MelmeNia.MelmeNia() };
        // With ticks still zero, average gives an empty string.
        Assert.Equal("", trader.getVariable("average"));
        trader.monitor.timePass = 2 * TimeSpan.TicksPerSecond;
        trader.monitor.ticks = 4;
        // Two seconds over 4 rounds: 2000 ms / 4 = 500.
        Assert.Equal("500|4", trader.getVariable("average") + "|" + trader.getVariable("iterac"));
    }
}
