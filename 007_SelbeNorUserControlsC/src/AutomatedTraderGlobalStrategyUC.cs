/*
 * Builds a vertical list of strategy rows from an ArrayList of AutomatedTraderStrategyItem and
 * reacts to the rows' events. Activate and deactivate set the matching strategy's active flag.
 * Delete removes the strategy from the list, rebuilds every row and then raises this control's own
 * delete event with the id. Lookups go through the row controls, not through the list.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using SelbeNorOperatorManager;
using RenveDex;

namespace SelbeNorUserControlsC
{
    public partial class AutomatedTraderGlobalStrategyUC : UserControl
    {
        public delegate void deleteEventHandler(int strategyId);
        private deleteEventHandler deleteEvent;

        /// <summary>
        /// Holds the caller's ArrayList reference, so deleteStrategy removes from the caller's own
        /// list.
        /// </summary>
        public ArrayList strategies;
        /// <summary>
        /// Width given to each row; it equals the row's designer width.
        /// </summary>
        public int itemWidth = 1258;

        public AutomatedTraderGlobalStrategyUC()
        {
            InitializeComponent();
        }

        public event deleteEventHandler delete
        {
            add
            {
                deleteEvent += value;
            }
            remove
            {
                deleteEvent -= value;
            }
        }

        public void fill(ArrayList _strategies)
        {
            strategies = _strategies;

            AutomatedTraderGlobalStrategyItemUC item;

            int i = 0;

            // Rows stack by index: at the designer height of 28, row 0 sits at Top 0 and row 2 at
            // Top 56. fill adds to Controls without clearing it, so a refill must clear first, as
            // deleteStrategy does.
            foreach (AutomatedTraderStrategyItem strat in strategies)
            {
                item = new AutomatedTraderGlobalStrategyItemUC();
                item.delete += new AutomatedTraderGlobalStrategyItemUC.deleteEventHandler(deleteStrategy);
                item.activate += new AutomatedTraderGlobalStrategyItemUC.activateEventHandler(activateStrategy);
                item.deactivate += new AutomatedTraderGlobalStrategyItemUC.deactivateEventHandler(deactivateStrategy);
                item.id = strat.id;
                item.Width = itemWidth;
                item.strategy = strat;
                // Runs after id and strategy are set, because the row's fill reads strategy.
                item.fill();
                item.Top = i * item.Height;

                this.Controls.Add(item);

                i++;
            }
        }

        public void activateStrategy(int strategyId) {
            AutomatedTraderStrategyItem strat = getStrategy(strategyId);
            if (strat != null) {
                strat.active = true;
            }
        }

        public void deactivateStrategy(int strategyId)
        {
            AutomatedTraderStrategyItem strat = getStrategy(strategyId);
            if (strat != null)
            {
                strat.active = false;
            }
        }

        public void deleteStrategy(int strategyId) {
            AutomatedTraderStrategyItem strat = getStrategy(strategyId);
            if (strat != null)
            {
                // Clearing and rebuilding closes the gap left by the removed row; subscribers are
                // notified only after the list is redrawn.
                strategies.Remove(strat);
                this.Controls.Clear();
                fill(strategies);
                deleteEvent(strategyId);
            }
        }

        /// <summary>
        /// Returns the first matching row's strategy, or null, which the three handlers ignore.
        /// Each control is cast to a row, which holds because fill adds only rows.
        /// </summary>
        public AutomatedTraderStrategyItem getStrategy(int strategyId) {
           
            foreach (AutomatedTraderGlobalStrategyItemUC item in this.Controls) {
                if (item.id == strategyId) {
                    return item.strategy;
                }
            }

            return null;
        }

        private void AutomatedTraderGlobalStrategyUC_Load(object sender, EventArgs e)
        {
            
        }
    }
}
