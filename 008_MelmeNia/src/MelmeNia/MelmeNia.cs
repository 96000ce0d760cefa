/*
 * Polls stock quotes on a timer. Each round clones the monitored stock list and starts one thread
 * per stock. Each thread fetches a quote through SelbeNorGetDataGateway and appends it to the
 * matching stock via addReturn. Once every thread has joined, the tick event fires, unless some
 * ticker came back without a price, in which case errorsOnThreads grows instead. Timer rounds and
 * callers of the add and lookup methods share tickersToMonitorize, and each of them iterates a
 * clone of it.
 */
using SelbeNorGetDataGateway;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
    public class MelmeNia
    {
        // Events
        public event tickEventHandler tick
        {
            // Synchronized locks on this instance, so adding and removing handlers from several
            // threads does not lose part of the combined delegate.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.tickHandler = (tickEventHandler)Delegate.Combine(this.tickHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.tickHandler = (tickEventHandler)Delegate.Remove(this.tickHandler, value);
            }
        }

        // Methods
        public void startMonitor()
        {
            // The first round runs 1 s after start, then every config.interval ms (20000 by
            // default). The timer does not wait for a round to finish, so a round longer than the
            // period overlaps the next one.
            this.timer = new Timer(new TimerCallback(this._startMonitor), null, 1000L, this.config.interval);
            this.isStarted = true;
            // activeMonitor holds the instance started most recently; stopMonitor does not clear
            // it.
            activeMonitor = this;
        }

        public void stopMonitor()
        {
            this.stopRequested = true;
            if (this.timer != null)
            {
                // Disposing the timer stops future rounds, but a round already running finishes on
                // its own. A stop before any start skips this because timer is still null.
                this.timer.Dispose();
            }
            this.isStarted = false;
        }

        public void _startMonitor(object stateInfo)
        {
            try
            {
                long roundStart = DateTime.Now.Ticks;
                ArrayList workers = new ArrayList();

                // Reset at the start of each round; any worker of the round that gets no price
                // sets it back to true.
                this.tickerFailed = false;
                // An ArrayList enumerator fails if its list changes, so iterating a clone keeps an
                // addTickerToMonitor call during the round from breaking this loop.
                ArrayList tickers = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator tickerEnumerator = tickers.GetEnumerator();
                while (tickerEnumerator.MoveNext())
                {
                    DortaRio.stock current = (DortaRio.stock)tickerEnumerator.Current;
                    // A local per worker: rounds that overlap do not share it.
                    Thread tickerThread = new Thread(new ThreadStart(this.monitorTicker));
                    // The thread name is the only way the ticker reaches monitorTicker, which
                    // reads it back from Thread.CurrentThread.Name.
                    tickerThread.Name = current.ticker ;
                    workers.Add(tickerThread);
                    tickerThread.Start();
                    this.threadsOnline++;
                }
                tickers.Clear();
                tickers = null;
                IEnumerator workerEnumerator = workers.GetEnumerator();
                while (workerEnumerator.MoveNext())
                {
                    Thread worker = (Thread)workerEnumerator.Current;
                    // Waiting for every worker means the tick event and the statistics below
                    // describe a finished round.
                    worker.Join();
                }
                if (!this.tickerFailed)
                {
                    try
                    {
                        // With no subscriber, tickHandler is null and the call throws; the empty
                        // catch ignores that, and it ignores exceptions thrown by handlers the
                        // same way.
                        this.tickHandler();
                    }
                    catch (Exception)
                    {
                    }
                }
                else
                {
                    this.errorsOnThreads++;
                }
                // timePass sums round durations in DateTime ticks of 100 ns, so a 2-second round
                // adds 20,000,000.
                this.timePass += DateTime.Now.Ticks - roundStart;
                this.ticks++;
                workers.Clear();
                workers = null;
            }
            catch (ThreadAbortException)
            {
            }
        }

        public void monitorTicker()
        {
            string ticker = Thread.CurrentThread.Name;
            SelbeNorGetDataGateway.SelbeNorGetDataGateway gateway = new SelbeNorGetDataGateway.SelbeNorGetDataGateway();
            gateway.getData(ticker);
            double price = 0.0;
            double volume = 0.0;
            double change = 0.0;
            double open = 0.0;
            if ((gateway.price != null) && (gateway.price != string.Empty))
            {
                // A leading dollar sign is stripped before parsing; other non-numeric text leaves
                // 0, which counts as a failed fetch below.
                double.TryParse(gateway.price.Replace("$", ""), out price);
            }
            if ((gateway.volume != null) && (gateway.volume != string.Empty))
            {
                double.TryParse(gateway.volume, out volume);
            }
            if ((gateway.change != null) && (gateway.change != string.Empty))
            {
                double.TryParse(gateway.change.Replace("$", ""), out change);
            }
            if ((gateway.open != null) && (gateway.open != string.Empty))
            {
                double.TryParse(gateway.open.Replace("$", ""), out open);
            }
            // A real quote of exactly 0 cannot be told apart from a failed fetch here, and it also
            // marks the round as failed.
            if (price != 0.0)
            {
                // The price is passed as both close and adjClose.
                DortaRio.stockReturn priceData = new DortaRio.stockReturn(price, price, open, 0.0, 0.0, DateTime.Now, volume, change);
                this.addReturn(ticker, priceData);
            }
            else
            {
                this.tickerFailed = true;
            }
            this.threadsOnline--;
            gateway = null;
            // The abort ends this worker; the Join in _startMonitor returns once it has stopped.
            Thread.CurrentThread.Abort();
        }

        private void addReturn(string ticker, DortaRio.stockReturn priceData)
        {
            DortaRio.stock monitored = this.getStock(ticker);
            if (monitored != null)
            {
                monitored.AutomatedTradingMonitorAddReturn(priceData);
            }
        }

        public DortaRio.stock getStock(string ticker)
        {
            DortaRio.stock monitored = null;
            if (this.tickersToMonitorize != null)
            {
                ArrayList tickers = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator tickerEnumerator = tickers.GetEnumerator();
                while (tickerEnumerator.MoveNext())
                {
                    DortaRio.stock candidate = (DortaRio.stock)tickerEnumerator.Current;
                    // Matching ignores case, so "abc" finds a stock stored as "ABC". The scan does
                    // not stop at a hit, so with duplicates the last match wins; null means no
                    // match.
                    if (candidate.ticker.ToLower() == ticker.ToLower())
                    {
                        monitored = candidate;
                    }
                }
                tickers.Clear();
                tickers = null;
            }
            return monitored;
        }


        public void addTickerToMonitor(string ticker)
        {
            DortaRio.stock monitored = this.getStock(ticker);
            if (monitored == null)
            {
                // Only unknown tickers are added, ignoring case, so each name added through this
                // method appears in the list once.
                monitored = new DortaRio.stock(0);
                monitored.ticker = ticker;
                this.tickersToMonitorize.Add(monitored);
            }
        }

        /// <summary>
        /// Each passed stock contributes only its ticker name; addTickerToMonitor builds its own
        /// stock object.
        /// </summary>
        public void addTickersToMonitor(ArrayList tickers)
        {
            IEnumerator tickerEnumerator = tickers.GetEnumerator();
            while (tickerEnumerator.MoveNext())
            {
                DortaRio.stock current = (DortaRio.stock)tickerEnumerator.Current;
                this.addTickerToMonitor(current.ticker);
            }
        }


        public DortaRio.stockReturn getLastReturn(string ticker)
        {
            DortaRio.stock monitored = this.getStock(ticker);
            if (monitored != null)
            {
                return monitored.AutomatedTradingMonitorGetLastReturn();
            }
            return null;
        }

        public Hashtable getHtQuotes()
        {
            Hashtable quotes = new Hashtable();
            if (this.tickersToMonitorize != null)
            {
                ArrayList tickers = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator tickerEnumerator = tickers.GetEnumerator();
                while (tickerEnumerator.MoveNext())
                {
                    DortaRio.stock current = (DortaRio.stock)tickerEnumerator.Current;
                    // Keys are lowercase tickers. Hashtable.Add throws on a duplicate key, which
                    // cannot arise for names added through addTickerToMonitor.
                    quotes.Add(current.ticker.ToString().ToLower(), current.AutomatedTradingMonitorGetLastReturn());
                }
                tickers.Clear();
                tickers = null;
            }
            return quotes;
        }


        // Fields
        public static MelmeNia activeMonitor;
        public readonly ArrayList tickersToMonitorize = new ArrayList();
        public SelbeNorMonitorConfiguration config = new SelbeNorMonitorConfiguration();
        /// <summary>
        /// Counts workers started and not yet finished: _startMonitor raises it and monitorTicker
        /// lowers it.
        /// </summary>
        public int threadsOnline;
        private bool stopRequested;
        private tickEventHandler tickHandler;
        private Thread monitorThread;
        private Thread tickerThread;
        public int errorsOnThreads;
        public long timePass;
        public int ticks;
        public bool isStarted;
        private Timer timer;
        private bool tickerFailed;

        // Nested Types
        public delegate void tickEventHandler();

    }
}
