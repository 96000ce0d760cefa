/*
 * Renders one strategy as a single row. fill copies the strategy's tickers, action icons and
 * active state into the controls, then subscribes to the strategy's trade, activeEvent and
 * inactiveEvent and, when it has one, to the portfolio's change event, so the counters and
 * background color keep following the strategy. The Activate, Deactivate and delete buttons do not
 * touch the strategy themselves: they recolor the row at most and raise activate, deactivate or
 * delete with id for the owner to handle. strategy must be assigned before fill, and the Portfolio
 * and Log buttons cast strategy.cartera to CarteraTradingDinamico.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using SelbeNorOperatorManager;
using DortaRio;
using RenveDex;
using SelbeNorUtils;


namespace SelbeNorUserControlsC
{
    public partial class AutomatedTraderGlobalStrategyItemUC : UserControl
    {
        /// <summary>
        /// Key sent with every raised event; the owning list sets it to strategy.id and finds rows
        /// by it.
        /// </summary>
        public int id;
        public delegate void deleteEventHandler(int strategyId);
        /// <summary>
        /// Backing delegates for the three custom events below; their add and remove accessors only
        /// combine into and remove from these fields.
        /// </summary>
        private deleteEventHandler deleteEvent;

        public delegate void activateEventHandler(int strategyId);
        private activateEventHandler activateEvent;

        public delegate void deactivateEventHandler(int strategyId);
        private deactivateEventHandler deactivateEvent;

        public AutomatedTraderStrategyItem strategy;
        /// <summary>
        /// Cached portfolio, set by fill only when strategy.cartera is non-null and reassigned on
        /// each Portfolio or Log click.
        /// </summary>
        CarteraTradingDinamico cartera;

        public AutomatedTraderGlobalStrategyItemUC()
        {
            InitializeComponent();                    
        }

        public event deleteEventHandler delete
        {
            add {
                deleteEvent += value;
            }
            remove
            {
                deleteEvent -= value;
            }
        }

        public event activateEventHandler activate
        {
            add
            {
                activateEvent += value;
            }
            remove
            {
                activateEvent -= value;
            }
        }

        public event deactivateEventHandler deactivate
        {
            add
            {
                deactivateEvent += value;
            }
            remove
            {
                deactivateEvent -= value;
            }
        }

        public void fill()
        {
            lblTickers.Text = getTickers(strategy.tickers);

            // Each icon is shown only when the strategy holds that action type; the icons keep
            // fixed designer positions, so a hidden one leaves its slot empty.
            picAccionOsciladores.Visible = strategy.hasAction(NortavikActionType.OSCILADORES_CRUCE);
            picAccionHistogramaNegativo.Visible = strategy.hasAction(NortavikActionType.OSCILADORES_HISTOGRAMA_NEGATIVO);
            picAccionPriceroTipping.Visible = strategy.hasAction(NortavikActionType.PRICERO_TIPPING_POINT);
            picAccionPunto.Visible = strategy.hasAction(NortavikActionType.NORTAVIK_OPERACION_A_MERCADO);
            picAccionCorbatas.Visible = strategy.hasAction(NortavikActionType.NORTAVIK_OPERACION_CORBATAS);

            // Initial color comes from strategy.active; later changes arrive through activeEvent
            // and inactiveEvent.
            setStatus(strategy.active);

            strategy.trade += new AutomatedTraderStrategyItem.tradeEventHandler(doTrade);

            // With no portfolio no change handler is attached, so lblCantidad keeps its designer
            // text.
            if (strategy.cartera != null)
            {
                cartera = (CarteraTradingDinamico)strategy.cartera;
                cartera.change += new CarteraTradingDinamico.changeEventHandler(doChange);
            }

            strategy.inactiveEvent += new AutomatedTraderStrategyItem.inactiveEventEventHandler(inactiveStrategy);
            strategy.activeEvent += new AutomatedTraderStrategyItem.activeEventEventHandler(activeStrategy);
        }

        /// <summary>
        /// Red marks an inactive strategy, the same color setStatus(false) uses; the target and
        /// property name go to Threads.SetProperty by ref.
        /// </summary>
        public void inactiveStrategy() {
            object target = this;
            string property = "BackColor";
            Threads.SetProperty(ref target, ref property, Color.Red);
        }

        /// <summary>
        /// Restores the row's normal color (0, 121, 158), matching setStatus(true) and the designer
        /// BackColor.
        /// </summary>
        public void activeStrategy()
        {
            object target = this;
            string property = "BackColor";
            Threads.SetProperty(ref target, ref property, Color.FromArgb(0, 121, 158));
        }
        

        /// <summary>
        /// Shows the count from the strategy field; the strat argument is not read.
        /// </summary>
        public void doTrade(AutomatedTraderStrategyItem strat) {
            object target = lblTamano;
            string property = "Text";
            Threads.SetProperty(ref target, ref property, strategy.ejecuciones.ToString());
        }

        /// <summary>
        /// Shows the cached cartera's money; the cart argument is not read.
        /// </summary>
        public void doChange(CarteraTradingDinamico cart)
        {
            object target = lblCantidad;
            string property = "Text";
            Threads.SetProperty(ref target, ref property, cartera.getMoney().ToString());
        }

        /// <summary>
        /// A comma is added only while i is below Count, so there is none after the last code:
        /// AMZN, IBM, TSLA give "AMZN,IBM,TSLA", an empty list gives an empty string. Every element
        /// must be a stock, or the foreach cast throws.
        /// </summary>
        public string getTickers(ArrayList tickers)
        {
            string ret = string.Empty;
            int i = 0;
            foreach (stock s in tickers)
            {
                ret += s.ticker;

                i++;

                if (i < tickers.Count)
                {
                    ret += ",";
                }
            }

            return ret;
        }

        private void deleteButton_Click(object sender, EventArgs e)
        {
            deleteEvent(id);
        }

        private void AutomatedTraderGlobalStrategyItemUC_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Raises deactivate first, so the owner updates the strategy before the row turns red.
        /// </summary>
        private void btnDeactivate_Click(object sender, EventArgs e)
        {
            deactivateEvent(id);
            setStatus(false);
        }

        private void btnActivate_Click(object sender, EventArgs e)
        {
            activateEvent(id);
            setStatus(true);
        }

        private void setStatus(bool s) {
            if (s)
            {
                this.BackColor = Color.FromArgb(0, 121, 158);
            }
            else
            {
                this.BackColor = Color.Red;
            }
        }

        /// <summary>
        /// Re-reads strategy.cartera on each click and opens its portfolio in a modal dialog that
        /// blocks until closed.
        /// </summary>
        private void btnPortfolio_Click(object sender, EventArgs e)
        {
            cartera = (CarteraTradingDinamico)strategy.cartera;
            frmPortfolio frm = new frmPortfolio(cartera.getPortfolio());
            frm.ShowDialog();
        }

        /// <summary>
        /// Same pattern as the Portfolio button, passing cartera.getLog to a modal frmLog.
        /// </summary>
        private void btnLog_Click(object sender, EventArgs e)
        {
            cartera = (CarteraTradingDinamico)strategy.cartera;
            frmLog frm = new frmLog(cartera.getLog);
            frm.ShowDialog();
        }
    }
}
