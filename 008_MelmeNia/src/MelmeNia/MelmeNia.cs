using SelbeNorGetDataGateway;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
    /// <summary>
    /// Polls quotes for every ticker in tickersToMonitorize on a timer, one worker thread per
    /// ticker per round, and raises tick once all of a round's workers have finished.
    /// </summary>
    public class MelmeNia
    {
        // Events
        public event tickEventHandler tick
        {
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
            TimerCallback callback1 = new TimerCallback(this._startMonitor);
            // First round runs after 1000 ms, then every config.interval ms; a round slower than
            // the interval overlaps the next one.
            this.timer = new Timer(callback1, null, 0x3e8L, (long)this.config.interval);
            this.isStarted = true;
            activeMonitor = this;
        }

        public void stopMonitor()
        {
            this.stopRequested = true;
            if (this.timer != null)
            {
                this.timer.Dispose();
            }
            this.isStarted = false;
        }

        public void _startMonitor(object stateInfo)
        {
            long num1;
            try
            {
                long num2 = DateTime.Now.Ticks;
                ArrayList list2 = new ArrayList();

                this.tickerFailed = false;
                // Works on a clone, so tickers added during a round wait for the next round and do
                // not disturb this enumeration.
                ArrayList list1 = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator enumerator1 = list1.GetEnumerator();
                while (enumerator1.MoveNext())
                {
                    DortaRio.stock current = (DortaRio.stock)enumerator1.Current;
                    this.tickerThread = new Thread(new ThreadStart(this.monitorTicker));
                    // The worker learns its ticker only from the thread name, so the name must be
                    // the exact ticker string.
                    this.tickerThread.Name = current.ticker ;
                    list2.Add(this.tickerThread);
                    this.tickerThread.Start();
                    this.threadsOnline++;
                }
                list1.Clear();
                list1 = null;
                IEnumerator enumerator2 = list2.GetEnumerator();
                while (enumerator2.MoveNext())
                {
                    Thread current2 = (Thread)enumerator2.Current;
                    // Waits for every worker, so tick and the timing below cover the whole round.
                    current2.Join();
                }
                // One ticker with a zero or missing price suppresses tick for the whole round and
                // counts a single error instead.
                if (!this.tickerFailed)
                {
                    try
                    {
                        // Throws when nobody has subscribed; the empty catch swallows that and any
                        // handler exception.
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
                long num3 = DateTime.Now.Ticks;
                // DateTime ticks are 100 ns units, so a 2 second round adds 20,000,000 to
                // timePass.
                num1 = num3 - num2;
                long num4 = this.timePass + num1;
                this.timePass = num4;
                this.ticks++;
                list2.Clear();
                list2 = null;
            }
            catch (ThreadAbortException exception2)
            {
                string text1 = null;
                text1 = exception2.Message;
            }
        }

        /// <summary>
        /// Worker body: fetches one ticker's quote and stores it as the latest return on the
        /// matching stock.
        /// </summary>
        public void monitorTicker()
        {
            string text1 = Thread.CurrentThread.Name;
            SelbeNorGetDataGateway.SelbeNorGetDataGateway gateway1 = new SelbeNorGetDataGateway.SelbeNorGetDataGateway();
            gateway1.getData(text1);
            double num2 = 0.0;
            double num4 = 0.0;
            double num3 = 0.0;
            double num5 = 0.0;
            if ((gateway1.price != null) && (gateway1.price != string.Empty))
            {
                // A leading dollar sign is stripped before parsing; other non-numeric text makes
                // Convert throw on this worker thread.
                num2 = Convert.ToDouble(gateway1.price.Replace("$", ""));
            }
            if ((gateway1.volume != null) && (gateway1.volume != string.Empty))
            {
                num4 = Convert.ToDouble(gateway1.volume);
            }
            if ((gateway1.change != null) && (gateway1.change != string.Empty))
            {
                num3 = Convert.ToDouble(gateway1.change.Replace("$", ""));
            }
            if ((gateway1.open != null) && (gateway1.open != string.Empty))
            {
                num5 = Convert.ToDouble(gateway1.open.Replace("$", ""));
            }
            // A price of zero is treated as a failed fetch rather than a real quote.
            if (num2 != 0.0)
            {
                // The price is passed as both close and adjClose.
                DortaRio.stockReturn priceData = new DortaRio.stockReturn(num2, num2, num5, 0.0, 0.0, DateTime.Now, num4, num3);
                this.addReturn(text1, priceData);
            }
            else
            {
                this.tickerFailed = true;
            }
            // Plain decrement from many threads, so threadsOnline can drift and is only
            // approximate.
            this.threadsOnline--;
            gateway1 = null;
            Thread.CurrentThread.Abort();
        }

        private void addReturn(string ticker, DortaRio.stockReturn priceData)
        {
            DortaRio.stock stock1 = this.getStock(ticker);
            if (stock1 != null)
            {
                stock1.AutomatedTradingMonitorAddReturn(priceData);
            }
        }

        /// <summary>
        /// Case-insensitive match; when several entries match, the last one wins.
        /// </summary>
        public DortaRio.stock getStock(string ticker)
        {
            DortaRio.stock stock1 = null;
            if (this.tickersToMonitorize != null)
            {
                ArrayList list1 = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator enumerator1 = list1.GetEnumerator();
                while (enumerator1.MoveNext())
                {
                    DortaRio.stock stock2 = (DortaRio.stock)enumerator1.Current;
                    if (stock2.ticker.ToLower() == ticker.ToLower())
                    {
                        stock1 = stock2;
                    }
                }
                list1.Clear();
                list1 = null;
            }
            return stock1;
        }


        /// <summary>
        /// Ignores tickers already present in any letter case, so each ticker is polled once per
        /// round.
        /// </summary>
        public void addTickerToMonitor(string ticker)
        {
            DortaRio.stock stock1 = this.getStock(ticker);
            if (stock1 == null)
            {
                stock1 = new DortaRio.stock(0);
                stock1.ticker = ticker;
                this.tickersToMonitorize.Add(stock1);
            }
        }

        public void addTickersToMonitor(ArrayList tickers)
        {
            IEnumerator enumerator1 = tickers.GetEnumerator();
            while (enumerator1.MoveNext())
            {
                DortaRio.stock current = (DortaRio.stock)enumerator1.Current;
                this.addTickerToMonitor(current.ticker);
            }
        }


        public DortaRio.stockReturn getLastReturn(string ticker)
        {
            DortaRio.stock stock1 = this.getStock(ticker);
            if (stock1 != null)
            {
                return stock1.AutomatedTradingMonitorGetLastReturn();
            }
            return null;
        }

        public Hashtable getHtQuotes()
        {
            Hashtable hashtable1 = new Hashtable();
            if (this.tickersToMonitorize != null)
            {
                ArrayList list1 = (ArrayList)this.tickersToMonitorize.Clone();
                IEnumerator enumerator1 = list1.GetEnumerator();
                while (enumerator1.MoveNext())
                {
                    DortaRio.stock current = (DortaRio.stock)enumerator1.Current;
                    // Keys are lower-cased; two tickers differing only in case would make Add
                    // throw.
                    hashtable1.Add(current.ticker.ToString().ToLower(), current.AutomatedTradingMonitorGetLastReturn());
                }
                list1.Clear();
                list1 = null;
            }
            return hashtable1;
        }


        // Fields
        public static MelmeNia activeMonitor;
        public readonly ArrayList tickersToMonitorize = new ArrayList();
        public SelbeNorMonitorConfiguration config = new SelbeNorMonitorConfiguration();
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
