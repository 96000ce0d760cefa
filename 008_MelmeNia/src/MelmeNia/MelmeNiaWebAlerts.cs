/*
 * Polls for web alerts every 5 minutes on a background thread and raises webAlertEntered for each
 * new one. Each poll asks DataSourceSelector.useDB, so the source can change between polls. The
 * source is either the RenveDex.alertasWeb table or an HTTP feed whose text is split on '#' into
 * one id and content pair. lastAlertId keeps the id of the last alert handed on, and only later
 * ids are forwarded.
 */
using System;
using System.Collections;
using System.Data;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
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
                Thread poll = new Thread(new ThreadStart(this.monitorWebAlerts));
                poll.Name = "buscaAlertasWeb";
                poll.Start();
                // A new poll starts every 300000 ms (5 min) without waiting for the previous one,
                // and this loop has no exit.
                Thread.Sleep(300000);
            }
        }

        public void monitorWebAlerts()
        {
            DataTable alerts = null;
            if (DataSourceSelector.useDB())
            {
                alerts = RenveDex.alertasWeb.getAlerts(this.lastAlertId, true);
            }
            else
            {
                string feed = PrileLia.nortavikHttpDataUtils.getWeb("http://203.0.113.10:810/alertas.php");

                alerts = new DataTable();
                // On an empty response the table has no columns and no rows, so the loop below
                // forwards nothing.
                if (feed != string.Empty)
                {
                    // Only the first two fields are used. "42#Text" becomes one alert with id 42
                    // and content "Text" when 42 is above lastAlertId; any further fields are
                    // ignored.
                    string[] record = feed.Split('#');
                    DataRow alert = null;
                    alerts.Columns.Add("id", typeof(int));
                    alerts.Columns.Add("content", typeof(string));
                    alerts.Columns.Add("response", typeof(bool));
                    // Only an id above the last one seen is forwarded; a non-numeric id or a
                    // record without a separator is skipped.
                    int alertId;
                    if (record.Length > 1 && int.TryParse(record[0], out alertId) && alertId > this.lastAlertId)
                    {
                        alert = alerts.NewRow();
                        alert["id"] = record[0];
                        alert["content"] = record[1];
                        alert["response"] = false;
                        alerts.Rows.Add(alert);
                    }
                }
            }

            IEnumerator alertEnumerator = alerts.Rows.GetEnumerator();
            while (alertEnumerator.MoveNext())
            {
                DataRow raised = (DataRow)alertEnumerator.Current;

                try
                {
                    // lastAlertId is set before the handler runs, so an alert whose handler throws
                    // still counts as seen.
                    this.lastAlertId = (int)raised["id"];
                    this.webAlertHandler(raised);

                }
                catch (Exception)
                {
                }
            }
           alerts.Dispose();
            alerts = null;
            Thread.CurrentThread.Abort();
        }

        // Fields
        // The alert text column, on both paths (the alertas table and the feed's id#content).
        public const string NEWS = "content";
        /// <summary>
        /// Starts at 0, so a feed id of 0 or below is never forwarded.
        /// </summary>
        private int lastAlertId;
        private WebAlertEventHandler webAlertHandler;
        private bool stopped;

        // Nested Types
        public delegate void WebAlertEventHandler(DataRow dr);

    }
}
