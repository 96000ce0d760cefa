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
        /// Every column must hold a string; a DBNull or other type makes the cast throw.
        /// </summary>
        public void fill(DataRow logItem) {
            volumeLabel.Text = (string)logItem["tipo"];
            actionLabel.Text = (string)logItem["ticker"];
            valueLabel.Text = (string)logItem["full_author_name"];
            tickerLabel.Text = (string)logItem["detalle2"];
        }

        private void label8_Click(object sender, EventArgs e)
        {

        }
    }
}
