/*
 * Lists log rows in an auto-scrolling panel; fill adds one AutomatedTraderLogItemUC per DataTable
 * row, each below the one before.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace SelbeNorUserControlsC
{
    public partial class AutomatedTraderLogUC : UserControl
    {
        public AutomatedTraderLogUC()
        {
            InitializeComponent();
        }

        private void AutomatedTraderLogUC_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Row counter kept across calls, so a later fill or addLogs appends below the existing
        /// rows; at the designer height of 29, the third row sits at Top 58.
        /// </summary>
        int i = 0;

        public void fill(DataTable dt) {
            foreach (DataRow dr in dt.Rows)
            {
                addLogs(dr);
            }
        }

        public void addLogs(DataRow logItem) {
       
            AutomatedTraderLogItemUC item = new AutomatedTraderLogItemUC();

            item.Top = i * item.Height;

            item.fill(logItem);

            this.panel1.Controls.Add(item);

            i++;
        }

        private void panel1_Paint(object sender, PaintEventArgs e)
        {

        }


    }
}
