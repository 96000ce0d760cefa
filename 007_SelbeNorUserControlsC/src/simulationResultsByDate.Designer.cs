namespace SelbeNorUserControlsC
{
    
    
    public partial class simulationResultsByDate : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.IContainer components = null;
        internal System.Windows.Forms.Label HorizontalAxis;
        internal System.Windows.Forms.Label VerticalLine;
        internal System.Windows.Forms.Label RedBoldLabel;
        internal System.Windows.Forms.Label GreenBoldLabel;
        internal System.Windows.Forms.Label HiddenLabel;
        internal System.Windows.Forms.Label VerticalAxis;
        internal System.Windows.Forms.Label YAxisLabel1;
        internal System.Windows.Forms.Label YAxisLabel2;
        internal System.Windows.Forms.Label YAxisLabel3;
        internal System.Windows.Forms.Label YAxisLabel4;
        internal System.Windows.Forms.Label YAxisLabel5;
        internal System.Windows.Forms.Label YAxisLabel6;
        internal System.Windows.Forms.Label YAxisLabel7;
        internal System.Windows.Forms.Label YAxisLabel8;
        internal System.Windows.Forms.Label YAxisLabel9;
        internal System.Windows.Forms.Label YAxisLabel10;
        internal System.Windows.Forms.Label YAxisLabel11;
        internal System.Windows.Forms.Label YAxisLabel12;
        private System.Windows.Forms.Panel panelReturns;
        private System.Windows.Forms.ComboBox cmbYield;
        public System.Data.DataTable results;
        public simulationResultsByDate()
        {
            this.Load += new System.EventHandler(this.simulationResultsByDate_Load);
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
            this.HorizontalAxis = new System.Windows.Forms.Label();
            this.VerticalLine = new System.Windows.Forms.Label();
            this.RedBoldLabel = new System.Windows.Forms.Label();
            this.GreenBoldLabel = new System.Windows.Forms.Label();
            this.HiddenLabel = new System.Windows.Forms.Label();
            this.VerticalAxis = new System.Windows.Forms.Label();
            this.YAxisLabel1 = new System.Windows.Forms.Label();
            this.YAxisLabel2 = new System.Windows.Forms.Label();
            this.YAxisLabel3 = new System.Windows.Forms.Label();
            this.YAxisLabel4 = new System.Windows.Forms.Label();
            this.YAxisLabel5 = new System.Windows.Forms.Label();
            this.YAxisLabel6 = new System.Windows.Forms.Label();
            this.YAxisLabel7 = new System.Windows.Forms.Label();
            this.YAxisLabel8 = new System.Windows.Forms.Label();
            this.YAxisLabel9 = new System.Windows.Forms.Label();
            this.YAxisLabel10 = new System.Windows.Forms.Label();
            this.YAxisLabel11 = new System.Windows.Forms.Label();
            this.YAxisLabel12 = new System.Windows.Forms.Label();
            this.panelReturns = new System.Windows.Forms.Panel();
            this.cmbYield = new System.Windows.Forms.ComboBox();
            this.SuspendLayout();
            // 
            // HorizontalAxis
            // 
            this.HorizontalAxis.BackColor = System.Drawing.Color.Black;
            this.HorizontalAxis.Location = new System.Drawing.Point(133, 28);
            this.HorizontalAxis.Name = "Label13";
            this.HorizontalAxis.Size = new System.Drawing.Size(600, 3);
            this.HorizontalAxis.TabIndex = 77;
            // 
            // VerticalLine
            // 
            this.VerticalLine.BackColor = System.Drawing.Color.Black;
            this.VerticalLine.Location = new System.Drawing.Point(211, -8);
            this.VerticalLine.Name = "Label12";
            this.VerticalLine.Size = new System.Drawing.Size(1, 340);
            this.VerticalLine.TabIndex = 76;
            this.VerticalLine.Visible = false;
            // 
            // RedBoldLabel
            // 
            this.RedBoldLabel.AutoSize = true;
            this.RedBoldLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.RedBoldLabel.ForeColor = System.Drawing.Color.Red;
            this.RedBoldLabel.Location = new System.Drawing.Point(131, 12);
            this.RedBoldLabel.Name = "Label14";
            this.RedBoldLabel.Size = new System.Drawing.Size(63, 13);
            this.RedBoldLabel.TabIndex = 75;
            this.RedBoldLabel.Text = "YIELD(absoluto)";
            this.RedBoldLabel.Visible = false;
            // 
            // GreenBoldLabel
            // 
            this.GreenBoldLabel.AutoSize = true;
            this.GreenBoldLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GreenBoldLabel.ForeColor = System.Drawing.Color.Green;
            this.GreenBoldLabel.Location = new System.Drawing.Point(135, -1);
            this.GreenBoldLabel.Name = "Label18";
            this.GreenBoldLabel.Size = new System.Drawing.Size(59, 13);
            this.GreenBoldLabel.TabIndex = 74;
            this.GreenBoldLabel.Text = "YIELD(anual)";
            this.GreenBoldLabel.Visible = false;
            // 
            // HiddenLabel
            // 
            this.HiddenLabel.AutoSize = true;
            this.HiddenLabel.Location = new System.Drawing.Point(146, 15);
            this.HiddenLabel.Name = "Label19";
            this.HiddenLabel.Size = new System.Drawing.Size(31, 13);
            this.HiddenLabel.TabIndex = 73;
            this.HiddenLabel.Text = "Date";
            this.HiddenLabel.Visible = false;
            // 
            // VerticalAxis
            // 
            this.VerticalAxis.BackColor = System.Drawing.Color.Black;
            this.VerticalAxis.Location = new System.Drawing.Point(133, -3);
            this.VerticalAxis.Name = "Label23";
            this.VerticalAxis.Size = new System.Drawing.Size(3, 400);
            this.VerticalAxis.TabIndex = 72;
            // 
            // YAxisLabel1
            // 
            this.YAxisLabel1.AutoSize = true;
            this.YAxisLabel1.Location = new System.Drawing.Point(3, 228);
            this.YAxisLabel1.Name = "Label22";
            this.YAxisLabel1.Size = new System.Drawing.Size(54, 13);
            this.YAxisLabel1.TabIndex = 71;
            this.YAxisLabel1.Text = "Primavera";
            // 
            // YAxisLabel2
            // 
            this.YAxisLabel2.AutoSize = true;
            this.YAxisLabel2.Location = new System.Drawing.Point(3, 211);
            this.YAxisLabel2.Name = "Label21";
            this.YAxisLabel2.Size = new System.Drawing.Size(58, 13);
            this.YAxisLabel2.TabIndex = 70;
            this.YAxisLabel2.Text = "Jump-Rope";
            // 
            // YAxisLabel3
            // 
            this.YAxisLabel3.AutoSize = true;
            this.YAxisLabel3.Location = new System.Drawing.Point(4, 194);
            this.YAxisLabel3.Name = "Label20";
            this.YAxisLabel3.Size = new System.Drawing.Size(45, 13);
            this.YAxisLabel3.TabIndex = 69;
            this.YAxisLabel3.Text = "Charles";
            // 
            // YAxisLabel4
            // 
            this.YAxisLabel4.AutoSize = true;
            this.YAxisLabel4.Location = new System.Drawing.Point(3, 177);
            this.YAxisLabel4.Name = "Label17";
            this.YAxisLabel4.Size = new System.Drawing.Size(60, 13);
            this.YAxisLabel4.TabIndex = 68;
            this.YAxisLabel4.Text = "BREADTH";
            // 
            // YAxisLabel5
            // 
            this.YAxisLabel5.AutoSize = true;
            this.YAxisLabel5.Location = new System.Drawing.Point(3, 160);
            this.YAxisLabel5.Name = "Label16";
            this.YAxisLabel5.Size = new System.Drawing.Size(40, 13);
            this.YAxisLabel5.TabIndex = 67;
            this.YAxisLabel5.Text = "TickRef";
            // 
            // YAxisLabel6
            // 
            this.YAxisLabel6.AutoSize = true;
            this.YAxisLabel6.Location = new System.Drawing.Point(4, 143);
            this.YAxisLabel6.Name = "Label15";
            this.YAxisLabel6.Size = new System.Drawing.Size(28, 13);
            this.YAxisLabel6.TabIndex = 66;
            this.YAxisLabel6.Text = "TICK";
            // 
            // YAxisLabel7
            // 
            this.YAxisLabel7.AutoSize = true;
            this.YAxisLabel7.Location = new System.Drawing.Point(4, 126);
            this.YAxisLabel7.Name = "Label26";
            this.YAxisLabel7.Size = new System.Drawing.Size(32, 13);
            this.YAxisLabel7.TabIndex = 65;
            this.YAxisLabel7.Text = "Skew";
            // 
            // YAxisLabel8
            // 
            this.YAxisLabel8.AutoSize = true;
            this.YAxisLabel8.Location = new System.Drawing.Point(4, 109);
            this.YAxisLabel8.Name = "Label29";
            this.YAxisLabel8.Size = new System.Drawing.Size(33, 13);
            this.YAxisLabel8.TabIndex = 64;
            this.YAxisLabel8.Text = "Mide";
            // 
            // YAxisLabel9
            // 
            this.YAxisLabel9.AutoSize = true;
            this.YAxisLabel9.Location = new System.Drawing.Point(4, 92);
            this.YAxisLabel9.Name = "Label25";
            this.YAxisLabel9.Size = new System.Drawing.Size(27, 13);
            this.YAxisLabel9.TabIndex = 63;
            this.YAxisLabel9.Text = "Floor";
            // 
            // YAxisLabel10
            // 
            this.YAxisLabel10.AutoSize = true;
            this.YAxisLabel10.Location = new System.Drawing.Point(3, 75);
            this.YAxisLabel10.Name = "Label28";
            this.YAxisLabel10.Size = new System.Drawing.Size(36, 13);
            this.YAxisLabel10.TabIndex = 62;
            this.YAxisLabel10.Text = "Range";
            // 
            // YAxisLabel11
            // 
            this.YAxisLabel11.AutoSize = true;
            this.YAxisLabel11.Location = new System.Drawing.Point(3, 58);
            this.YAxisLabel11.Name = "Label24";
            this.YAxisLabel11.Size = new System.Drawing.Size(43, 13);
            this.YAxisLabel11.TabIndex = 61;
            this.YAxisLabel11.Text = "Limiter";
            // 
            // YAxisLabel12
            // 
            this.YAxisLabel12.AutoSize = true;
            this.YAxisLabel12.Location = new System.Drawing.Point(3, 41);
            this.YAxisLabel12.Name = "Label27";
            this.YAxisLabel12.Size = new System.Drawing.Size(35, 13);
            this.YAxisLabel12.TabIndex = 60;
            this.YAxisLabel12.Text = "Vapor";
            // 
            // panelReturns
            // 
            this.panelReturns.Location = new System.Drawing.Point(136, 31);
            this.panelReturns.Name = "panelReturns";
            this.panelReturns.Size = new System.Drawing.Size(584, 318);
            this.panelReturns.TabIndex = 78;
            this.panelReturns.Paint += new System.Windows.Forms.PaintEventHandler(this.panelReturns_Paint);
            // 
            // cmbYield
            // 
            this.cmbYield.FormattingEnabled = true;
            this.cmbYield.Location = new System.Drawing.Point(7, 4);
            this.cmbYield.Name = "cmbYield";
            this.cmbYield.Size = new System.Drawing.Size(121, 21);
            this.cmbYield.TabIndex = 79;
            this.cmbYield.SelectedIndexChanged += new System.EventHandler(this.cmbYield_SelectedIndexChanged);
            // 
            // simulationResultsByDate
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cmbYield);
            this.Controls.Add(this.VerticalLine);
            this.Controls.Add(this.GreenBoldLabel);
            this.Controls.Add(this.RedBoldLabel);
            this.Controls.Add(this.panelReturns);
            this.Controls.Add(this.HorizontalAxis);
            this.Controls.Add(this.HiddenLabel);
            this.Controls.Add(this.VerticalAxis);
            this.Controls.Add(this.YAxisLabel1);
            this.Controls.Add(this.YAxisLabel2);
            this.Controls.Add(this.YAxisLabel3);
            this.Controls.Add(this.YAxisLabel4);
            this.Controls.Add(this.YAxisLabel5);
            this.Controls.Add(this.YAxisLabel6);
            this.Controls.Add(this.YAxisLabel7);
            this.Controls.Add(this.YAxisLabel8);
            this.Controls.Add(this.YAxisLabel9);
            this.Controls.Add(this.YAxisLabel10);
            this.Controls.Add(this.YAxisLabel11);
            this.Controls.Add(this.YAxisLabel12);
            this.Name = "simulationResultsByDate";
            this.Size = new System.Drawing.Size(528, 255);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
