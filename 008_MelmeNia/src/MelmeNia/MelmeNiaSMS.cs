using System;
using System.Collections;
using System.Data;
using System.Runtime.CompilerServices;
using System.Threading;

namespace MelmeNia
{
    /// <summary>
    /// Polls stored trade orders and requests every 2 seconds and raises smsEntered once per row.
    /// </summary>
    public class MelmeNiaSMS
    {
        // Events
        public event SMSEventHandler smsEntered
        {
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
            this.stopped = true;
        }

        public void startMonitor()
        {

            new Thread(new ThreadStart(this._startMonitor)).Start();
        }

        public void _startMonitor()
        {

            // Columns are added on every call, so calling startMonitor twice makes the second
            // worker throw on duplicate names.
            this.smsTable.Columns.Add("addressIdentifier");
            this.smsTable.Columns.Add("addressNumber");
            this.smsTable.Columns.Add("content");
            this.smsTable.Columns.Add("id");
            this.smsTable.Columns.Add("response");
            while (!this.stopped)
            {
                // A new poll thread starts once the previous one has finished, then waits 2 s, so
                // polls never run side by side.
                Thread thread1 = new Thread(new ThreadStart(this.monitorSMS));
                thread1.Name = "buscaSMS";
                thread1.Start();
                thread1.Join();
                Thread.Sleep(0x7d0);
            }
        }

        public void monitorSMS()
        {
            IEnumerator enumerator1;
            IEnumerator enumerator2;

            DataTable table1 = SelbeNorSMSbll.SelbeNorSMSbll.getAutomatedTraderOrders();
            enumerator1 = table1.Rows.GetEnumerator();
            while (enumerator1.MoveNext())
            {
                DataRow row1 = (DataRow)enumerator1.Current;
                this.processSMS(row1, false);

            }
            table1 = SelbeNorSMSbll.SelbeNorSMSbll.getRequests();
            enumerator2 = table1.Rows.GetEnumerator();

            while (enumerator2.MoveNext())
            {
                DataRow row2 = (DataRow)enumerator2.Current;
                // Requests carry their stored response; orders get an empty one.
                this.processSMS(row2, true);

            }
        }

        private void processSMS(DataRow row, bool directRequest)
        {
            DataRow row1 = this.smsTable.NewRow();
            string text1 = null;
            string text4 = (string)row["addressNumber"];
            string text3 = text4;
            char[] chArray1 = new char[] { ' ' };
            // The first space-separated token of addressNumber is the identifier; the remainder,
            // with its leading space, is kept as the number.
            text1 = text3.Split(chArray1)[0];
            row1["addressIdentifier"] = text1;
            text4 = text4.Substring(text1.Length, text4.Length - text1.Length);
            row1["addressNumber"] = text4;
            row1["content"] = (string)row["content"];
            row1["id"] = (int)row["id"];
            if (directRequest)
            {
                row1["response"] = row["response"];
            }
            else
            {
                row1["response"] = string.Empty;
            }
            // smsTable is shared by poll threads and grows by one row per message for
            // the life of the process.
            this.smsTable.Rows.Add(row1);
            // Marked replied before the handler runs, so a handler failure never causes a resend.
            RenveDex.smsDAL.markSMSasReplied((int)row["id"]);

            try
            {
                this.smsHandler(row1);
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
