/*
 * Polls for incoming SMS on a background thread. Each poll reads pending automated trader orders
 * and then requests from SelbeNorSMSbll. Every row is copied into the shared smsTable, marked
 * replied through RenveDex.smsDAL, and passed to smsEntered as the copied row. Polls run one after
 * another with a 2-second pause until stopMonitor is called.
 */
using System;
using System.Collections;
using System.Data;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
    public class MelmeNiaSMS
    {
        // Events
        public event SMSEventHandler smsEntered
        {
            // Synchronized locks on this instance, so handler changes made from several threads
            // run one at a time.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.smsHandler = (SMSEventHandler)Delegate.Combine(this.smsHandler, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.smsHandler = (SMSEventHandler)Delegate.Remove(this.smsHandler, value);
            }
        }

        // Methods
        public void stopMonitor()
        {
            // The loop checks this flag only between polls, so stopping can take as long as the
            // current poll plus 2 s.
            this.stopped = true;
        }

        public void startMonitor()
        {

            new Thread(new ThreadStart(this._startMonitor)).Start();
        }

        public void _startMonitor()
        {

            // This must run only once per instance, because adding a column name the table already
            // has throws.
            this.smsTable.Columns.Add("addressIdentifier");
            this.smsTable.Columns.Add("addressNumber");
            this.smsTable.Columns.Add("content");
            this.smsTable.Columns.Add("id");
            this.smsTable.Columns.Add("response");
            while (!this.stopped)
            {
                // A new poll thread starts once the previous one has finished, then waits 2 s, so
                // polls never run side by side.
                Thread poll = new Thread(new ThreadStart(this.monitorSMS));
                poll.Name = "buscaSMS";
                poll.Start();
                poll.Join();
                Thread.Sleep(2000);
            }
        }

        public void monitorSMS()
        {
            IEnumerator orderEnumerator;
            IEnumerator requestEnumerator;

            // In every poll, orders are handled before requests. Orders get an empty response,
            // while requests keep their own response value.
            DataTable pending = SelbeNorSMSbll.SelbeNorSMSbll.getAutomatedTraderOrders();
            orderEnumerator = pending.Rows.GetEnumerator();
            while (orderEnumerator.MoveNext())
            {
                DataRow sms = (DataRow)orderEnumerator.Current;
                this.processSMS(sms, false);

            }
            pending = SelbeNorSMSbll.SelbeNorSMSbll.getRequests();
            requestEnumerator = pending.Rows.GetEnumerator();

            while (requestEnumerator.MoveNext())
            {
                DataRow request = (DataRow)requestEnumerator.Current;
                this.processSMS(request, true);

            }
        }

        private void processSMS(DataRow row, bool directRequest)
        {
            DataRow sms = this.smsTable.NewRow();
            string addressNumber = (string)row["addressNumber"];
            // The text before the first space becomes addressIdentifier and the rest, leading
            // space included, becomes addressNumber: "X 123" gives "X" and " 123". With no space,
            // the number is empty.
            string addressIdentifier = addressNumber.Split(' ')[0];
            sms["addressIdentifier"] = addressIdentifier;
            addressNumber = addressNumber.Substring(addressIdentifier.Length, addressNumber.Length - addressIdentifier.Length);
            sms["addressNumber"] = addressNumber;
            sms["content"] = (string)row["content"];
            sms["id"] = (int)row["id"];
            if (directRequest)
            {
                sms["response"] = row["response"];
            }
            else
            {
                sms["response"] = string.Empty;
            }
            // smsTable is shared by poll threads and grows by one row per message for
            // the life of the process.
            this.smsTable.Rows.Add(sms);
            // The mark is written before the handler runs, so an exception in the handler does not
            // stop it.
            RenveDex.smsDAL.markSMSasReplied((int)row["id"]);

            try
            {
                // With no subscriber, smsHandler is null; that failure and any handler exception
                // are swallowed by the empty catch.
                this.smsHandler(sms);
            }
            catch
            {
            }
        }

        // Fields
        private SMSEventHandler smsHandler;
        private bool stopped;
        private DataTable smsTable = new DataTable();

        // Nested Types
        public delegate void SMSEventHandler(DataRow dr);
    }
}
