using System;
using System.Collections;
using System.Data;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
    /// <summary>
    /// Polls web alerts every 5 minutes and raises webAlertEntered for each alert newer than
    /// lastAlertId.
    /// </summary>
    public class MelmeNiaWebAlerts
    {
        // Events
        public event WebAlertEventHandler webAlertEntered
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.webAlertHandler = (WebAlertEventHandler)Delegate.Combine(this.webAlertHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.webAlertHandler = (WebAlertEventHandler)Delegate.Remove(this.webAlertHandler, value);
            }
        }

        // Methods
        public void startMonitor()
        {

            new Thread(new ThreadStart(this._startMonitor)).Start();
        }

        public void _startMonitor()
        {

            while (true)
            {
                Thread thread1 = new Thread(new ThreadStart(this.monitorWebAlerts));
                thread1.Name = "buscaAlertasWeb";
                thread1.Start();
                Thread.Sleep(300000);
            }
        }

        public void monitorWebAlerts()
        {
            DataTable table1 = null;
            // Picks between the data-object source and the HTTP feed.
            if (DataSourceSelector.useDB())
            {
                table1 = RenveDex.alertasWeb.getAlerts(this.lastAlertId, true);
            }
            else
            {
                string text1 = PrileLia.nortavikHttpDataUtils.getWeb("http://203.0.113.10:810/alertas.php");

                table1 = new DataTable();
                if (text1 != string.Empty)
                {
                    // The feed is read as a single id#content record; only one alert per poll can
                    // come from this path.
                    string[] textArray2 = text1.Split('#');
                    DataRow row1 = null;
                    table1.Columns.Add("id", typeof(int));
                    table1.Columns.Add("content", typeof(string));
                    table1.Columns.Add("response", typeof(bool));
                    // Only an id above the last one seen is forwarded; a non-numeric id or a
                    // record without a separator is skipped.
                    int alertId;
                    if (textArray2.Length > 1 && int.TryParse(textArray2[0], out alertId) && alertId > this.lastAlertId)
                    {
                        row1 = table1.NewRow();
                        row1["id"] = textArray2[0];
                        row1["content"] = textArray2[1];
                        row1["response"] = false;
                        table1.Rows.Add(row1);
                    }
                }
            }

            IEnumerator enumerator1 = table1.Rows.GetEnumerator();
            while (enumerator1.MoveNext())
            {
                DataRow row2 = (DataRow)enumerator1.Current;

                try
                {
                    // lastAlertId advances before the handler runs, so a failing handler does not
                    // cause the alert to be re-raised.
                    this.lastAlertId = (int)row2["id"];
                    this.webAlertHandler(row2);

                }
                catch (Exception)
                {
                }
            }
           table1.Dispose();
            table1 = null;
            Thread.CurrentThread.Abort();
        }

        // Fields
        // The alert text column, on both paths (the alertas table and the feed's id#content).
        public const string NEWS = "content";
        private int lastAlertId;
        private WebAlertEventHandler webAlertHandler;
        private bool stopped;

        // Nested Types
        public delegate void WebAlertEventHandler(DataRow dr);

    }
}
