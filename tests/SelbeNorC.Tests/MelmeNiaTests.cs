using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Threading;
using RenveDex;
using Xunit;

// 008's monitors against the SQL Server and web stand-ins. Quotes: BBVA.MC is listed (shares,
// country 1); its source stops at the licence check, so the gateway reads back the stored quote.
public class MelmeNiaTests
{
    [Fact]
    public void QuoteMonitorStoresTheRoundsQuoteRaisesTickAndStopsPolling()
    {
        NortavikDataFunctions.ejecucion("DELETE FROM intraday_returns WHERE ticker = 'BBVA.MC'");
        NortavikDataFunctions.ejecucion("INSERT INTO intraday_returns (ticker, price, dat) VALUES ('BBVA.MC', 9.75, '2026-12-11')");
        var monitor = new MelmeNia.MelmeNia();
        monitor.config.interval = 500;
        monitor.addTickerToMonitor("BBVA.MC");
        monitor.addTickerToMonitor("bbva.mc");
        var ticked = new ManualResetEvent(false);
        monitor.tick += () => ticked.Set();
        monitor.startMonitor();
        Assert.True(ticked.WaitOne(20000));
        monitor.stopMonitor();
        Thread.Sleep(1500); // a round already under way ends
        int ticks = monitor.ticks;
        Thread.Sleep(1500);
        Assert.Equal(ticks, monitor.ticks);
        Assert.Single(monitor.tickersToMonitorize);
        Assert.Equal(9.75, monitor.getLastReturn("BBVA.MC").close);
        Assert.Equal(9.75, ((DortaRio.stockReturn)monitor.getHtQuotes()["bbva.mc"]).adjClose);
        Assert.Same(monitor, MelmeNia.MelmeNia.activeMonitor);
    }

    [Fact]
    public void SmsPollerRaisesEachPendingSmsOnceWithItsReplyRuleAndMarksItReplied()
    {
        NortavikDataFunctions.ejecucion("DELETE FROM sms");
        smsDAL.SMSMessageConfigDelete();
        smsDAL.SMSMessageConfigAdd("SALDO", "Su saldo es 100");
        NortavikDataFunctions.ejecucion("INSERT INTO sms (sms_message, sms_number, sms_sent_date) VALUES ('SALDO', 'movistar 1155550000', GETDATE())");
        NortavikDataFunctions.ejecucion("INSERT INTO sms (sms_message, sms_number, sms_sent_date) VALUES ('COMPRAR GOOG 10', 'claro 1166660000', GETDATE())");
        NortavikDataFunctions.ejecucion("INSERT INTO sms (sms_message, sms_number, sms_sent_date) VALUES ('VENDER IBM 5', 'claro 1188880000', GETDATE())");
        smsDAL.sendSMS("NO ENVIADO", "claro 1177770000"); // not sent: not pending
        var rows = new List<DataRow>();
        var poller = new MelmeNia.MelmeNiaSMS();
        poller.smsEntered += dr => { lock (rows) rows.Add(dr); if (rows.Count == 1) Thread.Sleep(2500); }; // the poll outlasts the 2 s pause
        poller.startMonitor();
        for (int i = 0; i < 100 && rows.Count < 3; i++) Thread.Sleep(100);
        Thread.Sleep(2500); // one more poll
        poller.stopMonitor();
        Assert.Equal(3, rows.Count); // the second order raised once
        Func<DataRow, string> sms = r => string.Join("|", r["content"], r["addressIdentifier"], r["addressNumber"], r["response"]);
        Assert.Equal("COMPRAR GOOG 10|claro| 1166660000|", sms(rows[0])); // an order: no reply rule
        Assert.Equal("VENDER IBM 5|claro| 1188880000|", sms(rows[1]));
        Assert.Equal("SALDO|movistar| 1155550000|Su saldo es 100", sms(rows[2]));
        Assert.True(smsDAL.isSMSReplied(Convert.ToInt32(rows[0]["id"])) && smsDAL.isSMSReplied(Convert.ToInt32(rows[2]["id"])));
    }

    [Fact]
    public void WebAlertPollerRaisesNewAlertsFromTheDatabaseOrTheFeed()
    {
        NortavikDataFunctions.ejecucion("DELETE FROM alertas", "alertas");
        NortavikDataFunctions.ejecucion("INSERT INTO alertas (stl, content) VALUES ('BBVA', 'BBVA sube 3%')", "alertas");
        NortavikDataFunctions.ejecucion("INSERT INTO alertas (stl, content, isEnd) VALUES ('BBVA', 'cerrada', 1)", "alertas");
        string feed = Path.Combine(Environment.GetEnvironmentVariable("SELBENOR_WEB_DATA"), "203.0.113.10_810", "alertas.php");
        File.WriteAllText(feed, "7#GOOG baja 2%\n");
        var fromDb = PollTwice();
        string config = AppDomain.CurrentDomain.BaseDirectory + "alertas", text = File.ReadAllText(config);
        List<string> fromFeed, fromBadFeed;
        try
        {
            File.WriteAllText(config, text.Replace("<useDB>True</useDB>", "<useDB>False</useDB>"));
            fromFeed = PollTwice();
            File.WriteAllText(feed, "sin alertas\n");
            fromBadFeed = PollTwice();
        }
        finally { File.WriteAllText(config, text); }
        Assert.Equal(new[] { "BBVA sube 3%" }, fromDb);
        Assert.Equal(new[] { "GOOG baja 2%" }, fromFeed);
        Assert.Empty(fromBadFeed); // a record without id# is skipped
    }

    // Two polls of one poller, each on its own thread as the 5-minute loop starts them (a poll
    // ends by aborting its thread); gives the texts of the alerts raised, and the type of what a poll
    // throws.
    static List<string> PollTwice()
    {
        var texts = new List<string>();
        var alerts = new MelmeNia.MelmeNiaWebAlerts();
        alerts.webAlertEntered += dr => texts.Add((string)dr[MelmeNia.MelmeNiaWebAlerts.NEWS]);
        for (int i = 0; i < 2; i++)
        {
            var poll = new Thread(() => { try { alerts.monitorWebAlerts(); } catch (Exception e) when (!(e is ThreadAbortException)) { texts.Add(e.GetType().Name); } });
            poll.Start();
            poll.Join();
        }
        return texts;
    }
}
