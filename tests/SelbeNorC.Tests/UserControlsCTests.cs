/*
 * Checks WinForms controls by building their data through SQL inserts, DAL calls or in-memory
 * objects. Each control is hosted on a form that Show returns for disposal, and its state is read
 * through children found by name. WithDialog inspects modal dialogs from a UI-thread timer that
 * keeps ticking while the modal loop runs.
 */
using System;
using System.Collections;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DortaRio;
using RenveDex;
using SelbeNorOperatorManager;
using SelbeNorSMSbll;
using SelbeNorUserControlsC;
using SelbeNorUserControlsC.MiviDex;
using SelbeNorUserControlsC.SelbeNorAlertas;
using Xunit;

// 007's controls, each shown on a form under Xvfb with data the test writes.
public class UserControlsCTests
{
    /// <summary>
    /// Disposing the returned form disposes the control with it; DoEvents lets pending layout and
    /// paint run before controls are read.
    /// </summary>
    static Form Show(Control c)
    {
        var f = new Form { Width = 1300, Height = 400 };
        f.Controls.Add(c);
        f.Show();
        Application.DoEvents();
        return f;
    }

    /// <summary>
    /// Searches all descendants and takes the first match, so a missing name throws
    /// IndexOutOfRangeException.
    /// </summary>
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

    // Pumps the UI thread until done() holds, at most 20 s.
    static bool PumpUntil(Func<bool> done)
    {
        // At most 400 × 50 ms = 20 s; done() is checked again afterwards so the result reflects
        // the final state.
        for (int i = 0; i < 400 && !done(); i++) { Application.DoEvents(); System.Threading.Thread.Sleep(50); }
        return done();
    }

    // Runs act, which opens a modal form of type T; look sees it once it is shown, then it closes.
    static void WithDialog<T>(Action act, Action<T> look) where T : Form
    {
        // A WinForms Timer ticks on the UI thread, so it keeps firing inside the modal loop act
        // starts.
        var t = new Timer { Interval = 200 };
        // Ticks before the dialog opens just return; the timer stops before look so look runs
        // once, and Close ends the modal loop so act returns.
        t.Tick += (s, e) => { var f = Application.OpenForms.OfType<T>().FirstOrDefault(); if (f == null) return; t.Stop(); look(f); f.Close(); };
        t.Start();
        act();
        t.Dispose();
    }

    [Fact]
    public void TrayBarPanelsByInstrumentAndTheStocksReturnsChart()
    {
        // Instrument 2 gives the bond panel, 3 the option panel and 4 no panel; 1 is the stock
        // panel used below.
        Assert.IsType<trayBarBond>(TrayBarInfoObjectUtils.getTrayBarObject(2));
        Assert.IsType<trayBarOption>(TrayBarInfoObjectUtils.getTrayBarObject(3));
        Assert.Null(TrayBarInfoObjectUtils.getTrayBarObject(4));
        NortavikDataFunctions.ejecucion("DELETE FROM retornos WHERE ticker = 'TB7'");
        using (var cn = NortavikDataFunctions.conexion())
        using (var cmd = new System.Data.SqlClient.SqlCommand("INSERT INTO retornos (ticker, fecha, [close]) VALUES ('TB7', @p0, @p1)", cn))
            for (int d = 1; d <= 20; d++)
            {
                cmd.Parameters.Clear();
                cmd.Parameters.AddWithValue("@p0", $"2026-01-{d:00}");
                // d % 5 makes the closes cycle 11, 12, 13, 14, 10, so the twenty days give a
                // varying series to draw.
                cmd.Parameters.AddWithValue("@p1", 10 + d % 5);
                cmd.ExecuteNonQuery();
            }
        var panel = (trayBarStock)TrayBarInfoObjectUtils.getTrayBarObject(1);
        using (Show(panel))
        {
            panel.refresh(new stock { ticker = "TB7" });
            var chart = (Bitmap)Find<PictureBox>(panel, "pic_Volat").Image;
            Assert.NotNull(chart);
            bool line = false;
            // Every second column is scanned top to bottom until a pixel of the expected colour
            // turns up.
            for (int x = 0; x < chart.Width && !line; x += 2)
                for (int y = 0; y < chart.Height && !line; y++)
                    line = chart.GetPixel(x, y).ToArgb() == Color.FromArgb(0, 121, 158).ToArgb();
            Assert.True(line);
        }
    }

    [Fact]
    public void StrategyListRowsFollowTheStrategyAndCarteraAndOpenTheLog()
    {
        // Each strategy holds ticker ATn plus IBM and one action of the given type, which picks
        // the row's action icon.
        Func<int, NortavikActionType, AutomatedTraderStrategyItem> strategy = (id, action) => new AutomatedTraderStrategyItem
        {
            id = id, tickers = new ArrayList { new stock { ticker = "AT" + id }, new stock { ticker = "IBM" } }, cartera = new CarteraTradingDinamico(carteraType.automatedTrading),
            tradingInstructions = new ArrayList { new NortavikTradingInstruction { actions = new ArrayList { new NortavikAction("AT" + id, 5, action, 0) } } }
        };
        var s1 = strategy(1, NortavikActionType.OSCILADORES_CRUCE);
        var s2 = strategy(2, NortavikActionType.PRICERO_TIPPING_POINT);
        var list = new AutomatedTraderGlobalStrategyUC();
        int deleted = 0;
        list.delete += id => deleted = id;
        using (Show(list))
        {
            list.fill(new ArrayList { s1, s2 });
            // Rows follow the list order, so the first one is s1's.
            var row = (AutomatedTraderGlobalStrategyItemUC)list.Controls[0];
            Assert.Equal(2, list.Controls.Count);
            Assert.Equal("AT1,IBM", Find<Label>(row, "lblTickers").Text);
            Assert.True(Find<PictureBox>(row, "picAccionOsciladores").Visible);
            Assert.False(Find<PictureBox>(row, "picAccionPriceroTipping").Visible);
            Find<Button>(row, "btnDeactivate").PerformClick();
            // Deactivating both clears active on the strategy and paints the row red.
            Assert.True(!s1.active && row.BackColor == Color.Red);
            Find<Button>(row, "btnActivate").PerformClick();
            Assert.True(s1.active);
            s1.addEjecucion();
            // One execution recorded shows as a size of 1.
            Assert.Equal("1", Find<Label>(row, "lblTamano").Text);
            // Buys 5 at 12 and closes the day at 13: 5 dollars.
            var m = new stock { ticker = "AT1" };
            m.AutomatedTradingMonitorAddReturn(new stockReturn(12, 12, 12, 12, 12, new DateTime(2026, 3, 2), 1, 0));
            var cartera = (CarteraTradingDinamico)s1.cartera;
            cartera.buy(new NortavikAction("AT1", 5, NortavikActionType.buy, 0), new ArrayList { m }, new DateTime(2026, 3, 2), false);
            m.AutomatedTradingMonitorAddReturn(new stockReturn(13, 13, 13, 13, 13, new DateTime(2026, 3, 2), 1, 0));
            // tickMonitor hands the cartera the 13 quote before closeDay values the position.
            cartera.tickMonitor(new ArrayList { m });
            cartera.closeDay(new DateTime(2026, 3, 2));
            // The expected text goes through ToString, so it follows the current culture as the
            // label does.
            Assert.Equal(5.0.ToString(), Find<Label>(row, "lblCantidad").Text);
            string[] log = null;
            WithDialog<frmLog>(() => Find<Button>(row, "btnLog").PerformClick(), f =>
                log = f.Controls.Find("lblTicker", true).Concat(f.Controls.Find("lblAccion", true)).Concat(f.Controls.Find("lblFuente", true)).Select(l => l.Text).ToArray());
            // The log dialog shows the bought ticker, the action with its quantity and the 12
            // paid.
            Assert.Equal(new[] { "AT1", "buy/ 5", "12" }, log);
            bool portfolio = false;
            WithDialog<frmPortfolio>(() => Find<Button>(row, "btnPortfolio").PerformClick(), f => portfolio = true);
            Assert.True(portfolio);
            Find<Button>(row, "btnSquare").PerformClick();
            // Square raises delete with the strategy's id and removes its row, leaving only
            // strategy 2.
            Assert.Equal(1, deleted);
            Assert.Equal(new[] { 2 }, list.Controls.Cast<AutomatedTraderGlobalStrategyItemUC>().Select(r => r.id));
        }
    }

    [Fact]
    public void SmsRulesEditorShowsEditsAndDeletesRules()
    {
        smsDAL.SMSMessageConfigDelete();
        smsDAL.SMSMessageConfigAdd("SALDO", "Su saldo es 100");
        smsDAL.SMSMessageConfigAdd("HORA", "Son las 10");
        // Rules are rebuilt from the table into an ArrayList the editor works on; a delete removes
        // from it, as the Single check shows.
        var rules = new ArrayList(smsDAL.getSMSMessageConfig().Tables[0].Rows.Cast<DataRow>()
            .Select(r => new SelbeNorSMSMessageConfig(Convert.ToInt32(r["sc_id"]), (string)r["sc_request"], (string)r["sc_response"])).ToList());
        var editor = new AlertasMessageUC();
        using (Show(editor))
        {
            editor.fill(rules);
            Func<string> shown = () => string.Join("|", editor.getMessages().Cast<SelbeNorSMSMessageConfig>().Select(m => m.request + "=" + m.response));
            Assert.Equal("SALDO=Su saldo es 100|HORA=Son las 10", shown());
            var second = (AlertasMessageItemUC)editor.Controls[1];
            // Rows are stacked at equal height from the top, so the second one starts at the first
            // one's height.
            Assert.Equal(second.Height, second.Top);
            // The last text box of a row is its response, which getMessages reads back from the
            // rows.
            second.Controls.OfType<TextBox>().Last().Text = "Son las 11";
            Assert.Equal("SALDO=Su saldo es 100|HORA=Son las 11", shown());
            // A delete rebuilds the rows from the rules, so an edit not yet read is dropped.
            ((AlertasMessageItemUC)editor.Controls[0]).Controls.OfType<Button>().Single().PerformClick();
            Assert.Equal("HORA=Son las 10", shown());
            Assert.Single(rules);
            // After the delete the remaining rule moves up to the top.
            Assert.Equal(0, editor.Controls[0].Top);
        }
    }

    [Fact]
    public void StockSimulatorCoverageShowsTheFirstAndLastDatesOfEachTicker()
    {
        NortavikDataFunctions.ejecucion("DELETE FROM Stock_Return WHERE sr_ticker = 'SS1'");
        // Dates are inserted out of order, so the labels must come from the earliest and latest,
        // not the first and last rows.
        NortavikDataFunctions.ejecucion("INSERT INTO Stock_Return (sr_ticker, sr_date) VALUES ('SS1', '2011-01-03'), ('SS1', '2011-03-31'), ('SS1', '2011-02-15')");
        var uc = new StockSimulatorDataUC { tickers = new ArrayList() };
        using (Show(uc))
        {
            uc.tickers.Add(new stock { ticker = "SS1" });
            uc.Fill();
            var labels = Find<Panel>(uc, "panelTickers").Controls.OfType<Label>().Select(l => l.Text).Take(3);
            // Each ticker gets its name, first date and last date, formatted with dots.
            Assert.Equal(new[] { "SS1", "2011.01.03", "2011.03.31" }, labels);
        }
    }

    [Fact]
    public void ResultsByDateSumsEachDayAndMonthAndShowsTheChosenYield()
    {
        var results = new DataTable();
        foreach (var c in new[] { "day", "month", "Yield", "YieldBPs", "YieldAnnualized" }) results.Columns.Add(c);
        // Day 1 of month 1 sums 2 + 3 = 5%; month 2 has day 1 at −4% and day 2 at 1%.
        results.Rows.Add("1", "1", "2", "200", "24");
        results.Rows.Add("1", "1", "3", "300", "36");
        results.Rows.Add("1", "2", "-4", "-400", "-48");
        results.Rows.Add("2", "2", "1", "100", "12");
        var uc = new simulationResultsByDate { results = results };
        using (Show(uc))
        {
            var panel = Find<Panel>(uc, "panelReturns");
            // Day 2 is the last day, so day 1 is one column (50 px) to its right; month 2 is 17 px lower.
            // Day 2 follows day 1 in the same month and gets a cell of its own.
            Func<string> cells = () => string.Join(" ", panel.Controls.OfType<Label>().Select(l => $"{l.Left},{l.Top}:{l.Text}:{l.ForeColor.Name}"));
            // Month 1 sits at Top 9 and month 2 at 26; positive cells are green and negative ones
            // red.
            Assert.Equal("50,9:5%:Green 50,26:-4%:Red 0,26:1%:Green", cells());
            Find<ComboBox>(uc, "cmbYield").SelectedIndex = 1; // YIELD (anual)
            // Annualized values add the same way: 24 + 36 = 60, with −48 and 12 left as they are.
            Assert.Equal("50,9:60%:Green 50,26:-48%:Red 0,26:12%:Green", cells());
        }
    }
}
