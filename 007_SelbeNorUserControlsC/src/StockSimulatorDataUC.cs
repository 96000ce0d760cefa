/*
 * Builds a grid inside panelTickers with one row per entry in the public tickers list, and each
 * row sits 22 pixels below the one before it. Load calls Fill, which clears the panel and adds,
 * for every ticker, a name label, minimum and maximum return dates and per-year minimum and
 * maximum data dates read through RenveDex.StockSimulatorDAL. Each new label takes its font and
 * left position from a hidden designer label. A row's refresh button puts its ticker in the shared
 * tickerToRefresh field and starts a background thread. When DataRefresher raises doRefresh,
 * DoUpdateTickerInfo switches back to the UI thread and Fill rebuilds every row.
 */
#pragma warning disable 1591

/// <summary>
/// Parameterless callback type that DoUpdateTickerInfo uses to run itself again on the UI thread
/// through Control.Invoke.
/// </summary>
internal delegate void UpdateDelegate();

namespace SelbeNorUserControlsC
{
    using DortaRio;
    using System.Data.SqlClient;
    using SelbeNorDataRefresher;
    using SelbeNorUtils;

    using System;
    using System.Drawing;
    using 
	

System.Collections;
    using System.Windows.Forms;
    using System.Threading;
	

    public partial class StockSimulatorDataUC : System.Windows.Forms.UserControl
    {

        private void StockSimulatorDataUC_Load(object sender, EventArgs e)
        {
            Fill();
            this.Refresh();
        }


        #region Methods

        public void Fill()
        {
            // Clearing first lets Fill run more than once, so a refresh rebuilds all rows instead
            // of stacking new controls over the old ones.
            panelTickers.Controls.Clear();
            for (int i = 0; i < this.tickers.Count; i++)
            {
                // Each element must be a stock, or the cast throws. The loop index becomes the row
                // number that every helper uses for vertical position.
                stock st = (stock)this.tickers[i];
                configLabelTicker(st, i);
                configLimitReturnDates(st, i);
                configLimitYearTotalReturnDates(st, i);
                
                add_BtnRefreshTicker(st, i);
            }
        }

        private void add_BtnRefreshTicker(stock st,int index)
        {
            Button btn = new Button();
            btn.BackgroundImage = TemplateButton.BackgroundImage;
            Control ctrl = btn;
            // Only Top comes from the row index. Left, size and image are copied from the hidden
            // TemplateButton, so all buttons line up in its column.
            setPosition(ref ctrl, index);
            btn.Left = TemplateButton.Left;
            // The ticker travels in Tag, so one shared click handler can tell which row was
            // clicked.
            btn.Tag = st.ticker;
            btn.Text = string.Empty;
            btn.BackgroundImageLayout = TemplateButton.BackgroundImageLayout;
            btn.Size = TemplateButton.Size;
            btn.Click += new EventHandler(btn_RefreshTicker_Click);
            panelTickers.Controls.Add(btn); 
        }

        private void btn_RefreshTicker_Click(object sender, EventArgs e)
        {
            // The worker thread gets the ticker through the tickerToRefresh field, which
            // refreshTickerData reads when it runs.
            tickerToRefresh = (string)((Button)sender).Tag;
            Thread thread = new Thread(new ThreadStart(refreshTickerData));
            thread.Start();
        }

        public void refreshTickerData()
        {
            dataRefresher = new DataRefresher();
            // Subscribing before refreshReturns is called lets the completion event reach the
            // overload below, which redraws the grid.
            dataRefresher.doRefresh += new DataRefresher.doRefreshEventHandler(refreshTickerData);
            dataRefresher.refreshReturns(tickerToRefresh);
        }

        private void refreshTickerData(refreshType type)
        {
            DoUpdateTickerInfo();
        }
        
        private void DoUpdateTickerInfo()
        {
            // The event can arrive on the worker thread. Invoke runs this method again
            // synchronously on the UI thread, where Fill can touch the controls.
            if (Label17.InvokeRequired)
            {
                UpdateDelegate dlg = new UpdateDelegate(DoUpdateTickerInfo);
                this.Invoke(dlg);
            }
            else
            {
                Fill();
            }
        }


        private void configLabelTicker(stock _stock, int index)
        {
            Label label = new Label();
            label.AutoSize = true;
            label.Visible = true;
            label.Text = _stock.ticker;
            label.Height = lblTicker.Height;
            label.Font = lblTicker.Font;
            Control ctrl = label;
            setPosition(ref ctrl, index);
            panelTickers.Controls.Add(label);
        }


        private void setPosition(ref Control ctrl, int index)
        {
            // Rows are 22 pixels apart, so index 0 is at Top 0 and index 3 at Top 66.
            ctrl.Top = index * 22;
        }

        /// <summary>
        /// The template label supplies only font and column position. The returned label is not
        /// added to any container, so the caller adds it to panelTickers.
        /// </summary>
        private Label getCover(ref Label original, string text, int index)
        {
            Label label = new Label();
            label.Font = original.Font;
            label.Left = original.Left;
            label.AutoSize = true;
            label.Text = text;
            Control ctrl = label;
            setPosition(ref ctrl, index);
            return label;
        }

        private void configLimitReturnDates(stock _stock, int index)
        {
            panelTickers.Controls.Add(getCover(ref Label17, RenveDex.StockSimulatorDAL.getMinDateReturnByTicker(_stock.ticker), index)); //fec min
            panelTickers.Controls.Add(getCover(ref lblMaxDate, RenveDex.StockSimulatorDAL.getMaxDateReturnByTicker(_stock.ticker), index)); //fec max
        }

        private void configLimitYearTotalReturnDates(stock _stock, int index)
        {
            string year = "2011";
            panelTickers.Controls.Add(getCover(ref Label20, RenveDex.StockSimulatorDAL.getMinDateDataByTicker(_stock.ticker, year), index));
            panelTickers.Controls.Add(getCover(ref lblYearReturn, RenveDex.StockSimulatorDAL.getMaxDateDataByTicker(_stock.ticker, year), index));

            year = "2012";
            panelTickers.Controls.Add(getCover(ref Label22, RenveDex.StockSimulatorDAL.getMinDateDataByTicker(_stock.ticker, year), index));
            panelTickers.Controls.Add(getCover(ref Label21, RenveDex.StockSimulatorDAL.getMaxDateDataByTicker(_stock.ticker, year), index));

            year = "2013";
            panelTickers.Controls.Add(getCover(ref Label24, RenveDex.StockSimulatorDAL.getMinDateDataByTicker(_stock.ticker, year), index));
            panelTickers.Controls.Add(getCover(ref Label23, RenveDex.StockSimulatorDAL.getMaxDateDataByTicker(_stock.ticker, year), index));
        }
        #endregion
    }
}
