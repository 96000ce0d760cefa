/*
 * Draws a grid of summed yield percentages from the public results table, with a bold header per
 * day and a coloured label per month within that day. On Load, cmbYield gets four yield options
 * and selects the first. Every selection change calls redrawTable, which picks the column to sum,
 * clears panelReturns and walks the rows. A column's position comes from its day's distance to the
 * day in the last row, and a row's position from the month number.
 */
#pragma warning disable 1591

namespace SelbeNorUserControlsC
{
    using System.Linq;
    using System.Data.SqlClient;
    using System;
    using System.Data;
    using System.Drawing;
    using System.Windows.Forms;
    using 
	

System.Collections;
	

    public partial class simulationResultsByDate : System.Windows.Forms.UserControl
    {

        #region Methods

        private void panelReturns_Paint(object sender, PaintEventArgs e)
        {

        }

        private void cmbYield_SelectedIndexChanged(object sender, EventArgs e)
        {
            redrawTable();
        }
        #endregion



        private void simulationResultsByDate_Load(object sender, EventArgs e)
        {
            cmbYield.Items.Add("YIELD (absoluto)");
            cmbYield.Items.Add("YIELD (anual)");
            cmbYield.Items.Add("YIELD (bps)"); 
            cmbYield.Items.Add("YIELD (pts)");
            cmbYield.SelectedIndex = 0;
            redrawTable();
        }
        private void redrawTable()
        {

            // Any item without a case, such as "YIELD (pts)", keeps the default "Yield" column.
            string yieldType = "Yield";
            panelReturns.Controls.Clear();
            switch (cmbYield.SelectedItem.ToString())
            {
                case "YIELD (absoluto)":
                    yieldType = "Yield";
                    break;
                case "YIELD (bps)":
                    yieldType = "YieldBPs";
                    break;
                case "YIELD (anual)":
                    yieldType = "YieldAnnualized";
                    break;
            }
            int day = 0;
            int month = 0;
            double total = 0;

            // The loop has no increment because the inner loops advance i. They rely on rows
            // arriving grouped, so that each day, and each month within a day, forms one
            // consecutive run. Cells are cast to string, so these columns must hold text.
            for (int i = 0; i < results.Rows.Count; )
            {
                DataRow row = results.Rows[i];
                day = int.Parse((string)row["day"]);
                addHeaderDay(day);
                while (i < results.Rows.Count && day == int.Parse((string)row["day"]))
                {
                    month = int.Parse((string)row["month"]);
                    while (i < results.Rows.Count && month == int.Parse((string)row["month"]) && day == int.Parse((string)row["day"]))
                    {
                        // Example: rows (day 5, month 1, 2.5), (5, 1, 1.0) and (5, 2, -3) give
                        // addData(5, 1, 3.5) and then addData(5, 2, -3).
                        total += double.Parse((string)row[yieldType]);
                        i++;
                        if (i < results.Rows.Count)
                            row = results.Rows[i];
                    }
                    addData(day, month, total);
                    total = 0;
                }
            }

        }
        private void addHeaderDay(int day)
        {
            // Example: if the last row has day 10, day 8 gives relativeDay 2 and Left 240. Headers
            // are added to the control itself rather than to panelReturns.
            int relativeDay = getLastResult() - day;
            Label lblDay = new Label();
            lblDay.Font = new Font(lblDay.Font, FontStyle.Bold);
            lblDay.Top = 10;
            lblDay.Left = 140 + (relativeDay * 50);
            lblDay.Text = day.ToString();
            this.Controls.Add(lblDay);
        }

        private void addData(int day, int month, double total)
        {
            int relativeDay = getLastResult() - day;
            int relativeMonth = month - 1;
            Label lblMonth = new Label();
            // Month 3 gives Top 43. Day 8 with last day 10 gives Left 100, measured inside
            // panelReturns.
            lblMonth.Top = 9 + (relativeMonth * 17);
            lblMonth.Left = relativeDay * 50;
            lblMonth.AutoSize = true;
            // The cast truncates toward zero, so 3.5 shows as 3% and -0.7 as 0%, while the colour
            // still follows the unrounded total.
            lblMonth.Text = string.Format("{0}%", ((int)total).ToString());

            object lblColor = lblMonth;
            SelbeNorUtils.SelbeNorUtils.setColorByPositiveOrNegative(total, ref lblColor);
            panelReturns.Controls.Add(lblMonth);

        }

        private int getLastResult()
        {
            // This runs only while results has rows. The last row's day is the zero point for
            // every column offset.
            return int.Parse((string)(results.Rows[results.Rows.Count - 1])["day"]);
        }
    }
}
