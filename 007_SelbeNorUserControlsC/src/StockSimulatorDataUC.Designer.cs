namespace SelbeNorUserControlsC
{
    
    
    public partial class StockSimulatorDataUC : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Panel panelTickers;
        private System.Windows.Forms.Label lblTicker;
        private System.Windows.Forms.Label Label2;
        private System.Windows.Forms.Label Label1;
        private System.Windows.Forms.Label Label3;
        private System.Windows.Forms.Label Label4;
        private System.Windows.Forms.Label Label5;
        private System.Windows.Forms.Label Label6;
        private System.Windows.Forms.Label Label7;
        private System.Windows.Forms.Label Label8;
        private System.Windows.Forms.Label Label9;
        private System.Windows.Forms.Label Label10;
        private System.Windows.Forms.Label Label11;
        private System.Windows.Forms.Label Label12;
        internal System.Windows.Forms.Label DividerLine1;
        internal System.Windows.Forms.Label DividerLine2;
        internal System.Windows.Forms.Label DividerLine3;
        internal System.Windows.Forms.Label DividerLine4;
        private System.Windows.Forms.Label Label17;
        private System.Windows.Forms.Label lblMaxDate;
        internal System.Windows.Forms.Label HorizontalDivider;
        private System.Windows.Forms.Label lblYearReturn;
        private System.Windows.Forms.Label Label20;
        private System.Windows.Forms.Label Label21;
        private System.Windows.Forms.Label Label22;
        private System.Windows.Forms.Label Label23;
        private System.Windows.Forms.Label Label24;
        internal System.Windows.Forms.Button TemplateButton;
        public System.Collections.ArrayList tickers;
        private string tickerToRefresh;
        private SelbeNorDataRefresher.DataRefresher dataRefresher;
        public StockSimulatorDataUC()
        {
            this.Load += new System.EventHandler(this.StockSimulatorDataUC_Load);
            InitializeComponent();
        }
        
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(StockSimulatorDataUC));
            this.panelTickers = new System.Windows.Forms.Panel();
            this.lblTicker = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label9 = new System.Windows.Forms.Label();
            this.Label10 = new System.Windows.Forms.Label();
            this.Label11 = new System.Windows.Forms.Label();
            this.Label12 = new System.Windows.Forms.Label();
            this.DividerLine1 = new System.Windows.Forms.Label();
            this.DividerLine2 = new System.Windows.Forms.Label();
            this.DividerLine3 = new System.Windows.Forms.Label();
            this.DividerLine4 = new System.Windows.Forms.Label();
            this.Label17 = new System.Windows.Forms.Label();
            this.lblMaxDate = new System.Windows.Forms.Label();
            this.HorizontalDivider = new System.Windows.Forms.Label();
            this.lblYearReturn = new System.Windows.Forms.Label();
            this.Label20 = new System.Windows.Forms.Label();
            this.Label21 = new System.Windows.Forms.Label();
            this.Label22 = new System.Windows.Forms.Label();
            this.Label23 = new System.Windows.Forms.Label();
            this.Label24 = new System.Windows.Forms.Label();
            this.TemplateButton = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // panelTickers
            // 
            this.panelTickers.Location = new System.Drawing.Point(3, 68);
            this.panelTickers.Name = "panelTickers";
            this.panelTickers.Size = new System.Drawing.Size(789, 183);
            this.panelTickers.TabIndex = 0;
            // 
            // lblTicker
            // 
            this.lblTicker.AutoSize = true;
            this.lblTicker.Font = new System.Drawing.Font("Microsoft Sans Serif", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTicker.Location = new System.Drawing.Point(6, 1);
            this.lblTicker.Name = "lblTicker";
            this.lblTicker.Size = new System.Drawing.Size(40, 13);
            this.lblTicker.TabIndex = 1;
            this.lblTicker.Text = "Ticker";
            this.lblTicker.Visible = false;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(111, 9);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(50, 13);
            this.Label2.TabIndex = 2;
            this.Label2.Text = "Charles";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(77, 40);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(38, 13);
            this.Label1.TabIndex = 3;
            this.Label1.Text = "Return";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(167, 40);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(35, 13);
            this.Label3.TabIndex = 4;
            this.Label3.Text = "Yield";
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(315, 40);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(35, 13);
            this.Label4.TabIndex = 7;
            this.Label4.Text = "Yield";
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(234, 40);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(38, 13);
            this.Label5.TabIndex = 6;
            this.Label5.Text = "Return";
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(268, 9);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(51, 13);
            this.Label6.TabIndex = 5;
            this.Label6.Text = "W.Lassie";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(472, 40);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(35, 13);
            this.Label7.TabIndex = 10;
            this.Label7.Text = "Yield";
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Location = new System.Drawing.Point(391, 40);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(38, 13);
            this.Label8.TabIndex = 9;
            this.Label8.Text = "Return";
            // 
            // Label9
            // 
            this.Label9.AutoSize = true;
            this.Label9.Location = new System.Drawing.Point(425, 9);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(55, 13);
            this.Label9.TabIndex = 8;
            this.Label9.Text = "Double.En";
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Location = new System.Drawing.Point(637, 40);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(35, 13);
            this.Label10.TabIndex = 13;
            this.Label10.Text = "Yield";
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(556, 40);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(38, 13);
            this.Label11.TabIndex = 12;
            this.Label11.Text = "Return";
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(594, 9);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(51, 13);
            this.Label12.TabIndex = 11;
            this.Label12.Text = "J.R.G.BW";
            // 
            // DividerLine1
            // 
            this.DividerLine1.BackColor = System.Drawing.Color.Black;
            this.DividerLine1.Location = new System.Drawing.Point(68, 35);
            this.DividerLine1.Name = "Label13";
            this.DividerLine1.Size = new System.Drawing.Size(1, 250);
            this.DividerLine1.TabIndex = 59;
            // 
            // DividerLine2
            // 
            this.DividerLine2.BackColor = System.Drawing.Color.Black;
            this.DividerLine2.Location = new System.Drawing.Point(222, 35);
            this.DividerLine2.Name = "Label14";
            this.DividerLine2.Size = new System.Drawing.Size(1, 250);
            this.DividerLine2.TabIndex = 60;
            // 
            // DividerLine3
            // 
            this.DividerLine3.BackColor = System.Drawing.Color.Black;
            this.DividerLine3.Location = new System.Drawing.Point(367, 35);
            this.DividerLine3.Name = "Label15";
            this.DividerLine3.Size = new System.Drawing.Size(1, 250);
            this.DividerLine3.TabIndex = 61;
            // 
            // DividerLine4
            // 
            this.DividerLine4.BackColor = System.Drawing.Color.Black;
            this.DividerLine4.Location = new System.Drawing.Point(527, 35);
            this.DividerLine4.Name = "Label16";
            this.DividerLine4.Size = new System.Drawing.Size(1, 250);
            this.DividerLine4.TabIndex = 62;
            // 
            // Label17
            // 
            this.Label17.AutoSize = true;
            this.Label17.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.1F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label17.Location = new System.Drawing.Point(69, 0);
            this.Label17.Name = "Label17";
            this.Label17.Size = new System.Drawing.Size(61, 12);
            this.Label17.TabIndex = 2;
            this.Label17.Text = "{LIMIT DATE}";
            this.Label17.Visible = false;
            // 
            // lblMaxDate
            // 
            this.lblMaxDate.AutoSize = true;
            this.lblMaxDate.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.5F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMaxDate.Location = new System.Drawing.Point(151, 0);
            this.lblMaxDate.Name = "Label13";
            this.lblMaxDate.Size = new System.Drawing.Size(61, 12);
            this.lblMaxDate.TabIndex = 3;
            this.lblMaxDate.Text = "{LIMIT DATE}";
            this.lblMaxDate.Visible = false;
            // 
            // HorizontalDivider
            // 
            this.HorizontalDivider.BackColor = System.Drawing.Color.Black;
            this.HorizontalDivider.Location = new System.Drawing.Point(68, 35);
            this.HorizontalDivider.Name = "Label18";
            this.HorizontalDivider.Size = new System.Drawing.Size(750, 1);
            this.HorizontalDivider.TabIndex = 64;
            // 
            // lblYearReturn
            // 
            this.lblYearReturn.AutoSize = true;
            this.lblYearReturn.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblYearReturn.Location = new System.Drawing.Point(320, 0);
            this.lblYearReturn.Name = "lblYearReturn";
            this.lblYearReturn.Size = new System.Drawing.Size(25, 12);
            this.lblYearReturn.TabIndex = 66;
            this.lblYearReturn.Text = "2013";
            this.lblYearReturn.Visible = false;
            // 
            // Label20
            // 
            this.Label20.AutoSize = true;
            this.Label20.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label20.Location = new System.Drawing.Point(240, 0);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(25, 12);
            this.Label20.TabIndex = 65;
            this.Label20.Text = "2012";
            this.Label20.Visible = false;
            // 
            // Label21
            // 
            this.Label21.AutoSize = true;
            this.Label21.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label21.Location = new System.Drawing.Point(476, 0);
            this.Label21.Name = "Label21";
            this.Label21.Size = new System.Drawing.Size(25, 12);
            this.Label21.TabIndex = 68;
            this.Label21.Text = "2014";
            this.Label21.Visible = false;
            // 
            // Label22
            // 
            this.Label22.AutoSize = true;
            this.Label22.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label22.Location = new System.Drawing.Point(396, 0);
            this.Label22.Name = "Label22";
            this.Label22.Size = new System.Drawing.Size(25, 12);
            this.Label22.TabIndex = 67;
            this.Label22.Text = "2013";
            this.Label22.Visible = false;
            // 
            // Label23
            // 
            this.Label23.AutoSize = true;
            this.Label23.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label23.Location = new System.Drawing.Point(641, 0);
            this.Label23.Name = "Label23";
            this.Label23.Size = new System.Drawing.Size(25, 12);
            this.Label23.TabIndex = 70;
            this.Label23.Text = "2015";
            this.Label23.Visible = false;
            // 
            // Label24
            // 
            this.Label24.AutoSize = true;
            this.Label24.Font = new System.Drawing.Font("Microsoft Sans Serif", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label24.Location = new System.Drawing.Point(561, 0);
            this.Label24.Name = "Label24";
            this.Label24.Size = new System.Drawing.Size(25, 12);
            this.Label24.TabIndex = 69;
            this.Label24.Text = "2014";
            this.Label24.Visible = false;
            // 
            // TemplateButton
            // 
            this.TemplateButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnRefreshTicker.BackgroundImage")));
            this.TemplateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.TemplateButton.Location = new System.Drawing.Point(694, 0);
            this.TemplateButton.Name = "btnRefreshTicker";
            this.TemplateButton.Size = new System.Drawing.Size(75, 22);
            this.TemplateButton.TabIndex = 70;
            this.TemplateButton.UseVisualStyleBackColor = true;
            this.TemplateButton.Visible = false;
            // 
            // StockSimulatorDataUC
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.TemplateButton);
            this.Controls.Add(this.Label23);
            this.Controls.Add(this.lblMaxDate);
            this.Controls.Add(this.Label24);
            this.Controls.Add(this.Label17);
            this.Controls.Add(this.Label21);
            this.Controls.Add(this.HorizontalDivider);
            this.Controls.Add(this.Label22);
            this.Controls.Add(this.lblTicker);
            this.Controls.Add(this.lblYearReturn);
            this.Controls.Add(this.Label20);
            this.Controls.Add(this.DividerLine4);
            this.Controls.Add(this.DividerLine3);
            this.Controls.Add(this.DividerLine2);
            this.Controls.Add(this.DividerLine1);
            this.Controls.Add(this.Label10);
            this.Controls.Add(this.Label11);
            this.Controls.Add(this.Label12);
            this.Controls.Add(this.Label7);
            this.Controls.Add(this.Label8);
            this.Controls.Add(this.Label9);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.Label5);
            this.Controls.Add(this.Label6);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.panelTickers);
            this.Name = "StockSimulatorDataUC";
            this.Size = new System.Drawing.Size(792, 254);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
