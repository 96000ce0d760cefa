/*
 * Holds the strategy items and tickers EvtaTra reads at start and each tick.
 */
using System.Collections;
using DortaRio;
using SelbeNorOperatorManager;

namespace EvtaTra
{
    public class SelbeNorTraderConfiguration
    {
        public ArrayList strategyItems = new ArrayList();
        public ArrayList tickersToMonitorize = new ArrayList();
    }

}
