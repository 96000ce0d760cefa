/*
 * Shows one portfolio log entry as a row: fill copies the DataRow's ticker, fecha and investment,
 * plus type joined with cantidad, into labels and blanks the other two labels.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace SelbeNorUserControlsC
{
    public partial class AutomatedTraderLogItemUC : UserControl
    {
        public AutomatedTraderLogItemUC()
        {
            InitializeComponent();
        }

        private void AutomatedTraderLogItemUC_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Reads a row of CarteraTradingDinamico.getLog, whose columns are all strings; a DBNull
        /// makes the cast throw.
        /// </summary>
        public void fill(DataRow logItem) {
            tickerLabel.Text = (string)logItem["ticker"];
            headerLabel.Text = (string)logItem["fecha"];
            // For example, type "Long" and cantidad "10" read "Long/ 10".
            typeLabel.Text = (string)logItem["type"] + "/ " + (string)logItem["cantidad"];
            valueLabel.Text = (string)logItem["investment"];
            actionLabel.Text = volumeLabel.Text = string.Empty;
        }

        private void tickerLabel_Click(object sender, EventArgs e)
        {

        }
    }
}
