using System;
using System.Data;

namespace SelbeNorSMSbll
{
    /// <summary>
    /// Business layer over RenveDex.smsDAL. The incoming SMS not yet replied to are split in two:
    /// requests, whose text matches an auto-reply rule (sms_config), carry that rule's response;
    /// the rest are automated trader orders. Columns: id, addressNumber, content, response.
    /// </summary>
    public class SelbeNorSMSbll
    {
        public static DataTable getAutomatedTraderOrders()
        {
            return getSMS(false);
        }

        public static DataTable getRequests()
        {
            return getSMS(true);
        }

        private static DataTable getSMS(bool requests)
        {
            DataTable table = new DataTable();
            table.Columns.Add("id", typeof(int));
            table.Columns.Add("addressNumber");
            table.Columns.Add("content");
            table.Columns.Add("response");
            foreach (DataRow row in RenveDex.smsDAL.getSMSTOReply().Rows)
            {
                DataTable rules = RenveDex.smsDAL.getResponseByRequest(Convert.ToString(row["sms_message"]));
                if ((rules.Rows.Count > 0) == requests)
                    table.Rows.Add(row["sms_id"], row["sms_number"], row["sms_message"], requests ? rules.Rows[0]["sc_response"] : "");
            }
            return table;
        }
    }

    /// <summary>An SMS auto-reply rule (a row of sms_config).</summary>
    public class SelbeNorSMSMessageConfig
    {
        public int id;
        public string request;
        public string response;

        public SelbeNorSMSMessageConfig(int id, string request, string response)
        {
            this.id = id;
            this.request = request;
            this.response = response;
        }
    }
}
