/*
 * Runs automated trading strategies on each tick of a ticker monitor. startTrader creates or
 * reuses the monitor, registers the configured tickers, subscribes to its tick event once and
 * starts it. Each tick evaluates the instructions of every active strategy against the shared
 * cartera, runs the actions of those whose conditions hold, and retires strategies that reach
 * their execution limit. It then hands the ticker list to the shared and per-strategy portfolios
 * and closes their day. getVariable returns monitor and portfolio counters as strings.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

using MelmeNia;
using SelbeNorOperatorManager;
using SelbeNorTraderEvaluator;
using DortaRio;

namespace EvtaTra
{
    public class EvtaTra
    {
        public SelbeNorTraderConfiguration config = new SelbeNorTraderConfiguration();
        /// <summary>
        /// Shared portfolio, passed by ref to every evaluator call, so the evaluator may replace
        /// the instance; it is separate from the portfolio each strategy item holds.
        /// </summary>
        public CarteraTradingDinamico cartera = new CarteraTradingDinamico(carteraType.carteraTrading);

        /// <summary>
        /// Null until startTrader runs; stopTrader and the monitor keys of getVariable dereference
        /// it, so they need a prior start.
        /// </summary>
        public MelmeNia.MelmeNia monitor;

        public delegate void tradeEventHandler();
        public delegate void logEventHandler(ArrayList items);

        public delegate void finishStrategyEventHandler(AutomatedTraderStrategyItem strategy);


        /// <summary>
        /// Backing delegates for the events; the Synchronized accessors lock on this instance, so
        /// handlers added or removed from several threads are not lost.
        /// </summary>
        private tradeEventHandler tradeEvent;
        private logEventHandler logEvent;
        private finishStrategyEventHandler finishStrategyEvent;

        public int ticks;
        private bool isStartedEventsOnMonitor = false;

        public EvtaTra()
        {
        }

        public event tradeEventHandler trade
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.tradeEvent += value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                tradeEvent -= value;
            }
        }

        public event logEventHandler log
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.logEvent += value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                logEvent -= value;
            }
        }

        public event finishStrategyEventHandler finishStrategy
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.finishStrategyEvent += value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                finishStrategyEvent -= value;
            }
        }

        public void startTrader()
        {
            // The first start builds the monitor from the whole list; later starts reuse it and
            // add each configured ticker by symbol, so tickers added to config since the last
            // start reach the monitor.
            if (monitor == null)
            {
                monitor = new MelmeNia.MelmeNia();
                monitor.addTickersToMonitor(config.tickersToMonitorize);
            } else
            {
                foreach (stock stockToReplicate in config.tickersToMonitorize)
                {
                    monitor.addTickerToMonitor(stockToReplicate.ticker);
                }
            }

            // The flag keeps a repeated start from subscribing tickOnEval twice, which would run
            // operateOnTick twice per tick.
            if (!isStartedEventsOnMonitor)
            {
                monitor.tick += this.tickOnEval;
                isStartedEventsOnMonitor = true;
            }

            // Skips startMonitor when the monitor already reports it is running.
            if (!monitor.isStarted)
            {
                monitor.startMonitor();
            }
            
        }

        /// <summary>
        /// Leaves the tick subscription in place, so a later startTrader reuses it without
        /// subscribing again.
        /// </summary>
        public void stopTrader()
        {
            monitor.stopMonitor();
        }


        private void tickOnEval()
        {
            operateOnTick();
        }


        /// <summary>
        /// Walks config.strategyItems, so strategies retired earlier on this tick are skipped here,
        /// unlike the closeDay loop in operateOnTick, which walks the snapshot.
        /// </summary>
        private void checkTickOnMuestreoCartera()
        {
            cartera.tickMonitor(monitor.tickersToMonitorize);
            ArrayList portafolios = this.config.strategyItems;
            CarteraTradingDinamico _cartera;
            foreach (AutomatedTraderStrategyItem strategy in portafolios)
            {
                // Each strategy's cartera must be a CarteraTradingDinamico; otherwise the cast
                // throws, and since no try surrounds it, the exception leaves operateOnTick.
                _cartera = (CarteraTradingDinamico)strategy.cartera;
                _cartera.tickMonitor(monitor.tickersToMonitorize);
            }
        }

        /// <summary>
        /// Returns the evaluator's result, or a boxed int 0 when the evaluator throws.
        /// </summary>
        public object evaluarOperacion(NortavikOperation oper)
        {
            try
            {
                return SelbeNorTraderEvaluator.SelbeNorTraderEvaluator.evaluarOperacion(oper, ref cartera, monitor.tickersToMonitorize);
            } catch (Exception ex)
            {
                return 0;
            }
        }

        private void operateOnTick()
        {
            // One timestamp per tick, so every condition check and every closeDay call sees the
            // same time.
            DateTime now = DateTime.Now;
            ArrayList logItems = new ArrayList();

            // Iterates a shallow copy because strategies are removed from config.strategyItems
            // inside the loop, and ArrayList's enumerator throws once its list changes.
            ArrayList pendingItems = (ArrayList)this.config.strategyItems.Clone();

            foreach (AutomatedTraderStrategyItem item in pendingItems)
            {
                // Inactive strategies are neither evaluated nor logged.
                if (item.active)
                {
                    foreach (NortavikTradingInstruction logica in item.tradingInstructions)
                    {
                        if (!this.config.strategyItems.Contains(item))
                        {
                            break;
                        }
                        // Each instruction has its own try, so an exception in one does not stop
                        // the later ones; if doActionsDayTrading throws, addEjecucion is not
                        // reached.
                        try
                        {
                            // Conditions are checked against the shared cartera, and the evaluator
                            // may append entries to logItems.
                            if (SelbeNorTraderEvaluator.SelbeNorTraderEvaluator.evaluarCondicionesInstruccion(now, logica.conditions, ref cartera, monitor.tickersToMonitorize, ref logItems))
                            {
                                
                                SelbeNorTraderEvaluator.SelbeNorTraderEvaluator.doActionsDayTrading(item, logica.actions, ref cartera, monitor.tickersToMonitorize);
                                // Counts one execution for each instruction whose conditions held,
                                // so one tick can add several executions to a strategy.
                                item.addEjecucion();
                                // Equality test: with maxEjecuciones 3, the strategy is retired
                                // when its third execution is counted.
                                if (item.ejecuciones == item.maxEjecuciones)
                                {
                                    // The removed item stays in pendingItems, but its remaining
                                    // instructions are skipped on this tick once it is gone from
                                    // config.strategyItems.
                                    this.config.strategyItems.Remove(item);
                                    finishStrategyEvent(item);
                                }
                            }

                        }
                        catch (Exception ex)
                        {
                        }
                    }
                    // Raised once per active strategy with the same growing logItems list, so
                    // later calls also carry earlier strategies' entries.
                    logEvent?.Invoke(logItems);
                }
            }
            // Runs after every strategy has been evaluated, so the portfolios see this tick's
            // actions before the day is closed.
            checkTickOnMuestreoCartera();

            
            // Uses the snapshot, so strategies retired on this tick still get a final closeDay
            // with the same timestamp.
            foreach (AutomatedTraderStrategyItem strategy in pendingItems)
            {

                CarteraTradingDinamico _cartera = (CarteraTradingDinamico)strategy.cartera;
                _cartera.closeDay(now);
            }
            cartera.closeDay(now);

        }


         /// <summary>
         /// Maps a variable name to a string value, read from the shared cartera or from the
         /// monitor.
         /// </summary>
         public string getVariable(string variable)
        {
            switch (variable)
            {
                case "fullThreadsOnLine":
                    return this.monitor.threadsOnline.ToString();
                case "accionesCompradasDoDos":
                    return cartera.accionesCompradas.ToString();
                case "accionesVendidasDoDos":
                    return cartera.accionesVendidas.ToString();
                case "operacionesCompraDoDos":
                    return cartera.operacionesCompra.ToString();
                case "operacionesVentaDoDos":
                    return cartera.operacionesVenta.ToString();
                case "montoTotalDoDos":
                    return cartera.montoTotalLong.ToString();
                case "montoTotalVentaDoDos":
                    return cartera.montoTotalShort.ToString();
                case "montoCompradoDoDos":
                    return cartera.actualLong.ToString();
                case "montoVendidoDoDos":
                    return cartera.actualShort.ToString();
                case "saldoOperativoDoDos":
                    {
                        return cartera.getMoney().ToString();
                    }
                case "errorsOnThreads":
                    {
                        return this.monitor.errorsOnThreads.ToString();
                    }
                case "average":
                    {
                        // Milliseconds per round; timePass is in DateTime ticks. Guards against
                        // dividing by zero before the first tick, returning an empty string
                        // instead. Example: timePass 20,000,000 (2 s) and ticks 4 give 500.
                        if (monitor.ticks > 0)
                        {
                            double masterAverage = ((this.monitor.timePass) / TimeSpan.TicksPerMillisecond) / monitor.ticks;
                            return masterAverage.ToString();
                        }
                        else
                        {
                            return "";
                        }
                    }
                case "frecuency":
                    {
                        return this.monitor.config.interval.ToString();
                    }
                case "iterac":
                    {
                        return monitor.ticks.ToString();
                    }
                case "cantSimbolos":
                    {
                        return this.monitor.tickersToMonitorize.Count.ToString() ;
                    }
                case "averageShort":
                    {
                        return this.cartera.getAverageShortDolars().ToString();
                    }
                case "averageLong":
                    {
                        return this.cartera.getAverageLongDolars().ToString();
                    }
                case "longDolars":
                    {
                        return this.cartera.longDolars.ToString();
                    }
                case "shortDolars":
                    {
                        return this.cartera.shortDolars.ToString();
                    }
                default:
                    // Unknown names return null, which differs from the empty string that
                    // "average" returns before the first tick.
                    return null;
            }
        }
    }

}
