/*
 * Plain holder for automated-trader figures: public int counters, double money amounts and a
 * DataTable dtResults. It has no methods or checks, so every field starts at 0 or null until the
 * creator assigns it.
 */
using System.Data;

namespace SelbeNorUserControlsC
{
    public class AutomatedTraderMetricsData
    {
        public int threadsOnline;
        public int accionesCompradas;
        public int accionesVendidas;
        public int operacionesCompra;
        public int operacionesVenta;
        public double montoTotalLong;
        public double montoTotalShort;
        public double actualLong;
        public double actualShort;
        public double money;
        public int errorsOnThreads;
        public int demoraPromedio;
        public int intervaloTick;
        public int ticks;
        public int tradesTotales;
        public int stocksMonitoreados;
        public int estrategiasCargadas;
        public double promedioDolaresShort;
        public double promedioDolaresLong;
        public double dolaresLong;
        public double dolaresShort;
        public DataTable dtResults;
    }
}
