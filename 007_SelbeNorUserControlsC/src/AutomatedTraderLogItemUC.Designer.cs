using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SelbeNorUserControlsC
{
    partial class AutomatedTraderLogItemUC
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AutomatedTraderLogItemUC));
            this.separatorLine = new System.Windows.Forms.Label();
            this.headerLabel = new System.Windows.Forms.Label();
            this.iconPanel = new System.Windows.Forms.Panel();
            this.actionLabel = new System.Windows.Forms.Label();
            this.tickerLabel = new System.Windows.Forms.Label();
            this.volumeLabel = new System.Windows.Forms.Label();
            this.typeLabel = new System.Windows.Forms.Label();
            this.valueLabel = new System.Windows.Forms.Label();
            this.timeLabel = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // separatorLine
            // 
            this.separatorLine.BackColor = System.Drawing.Color.Black;
            this.separatorLine.Location = new System.Drawing.Point(1, 26);
            this.separatorLine.Name = "lblDetalle2";
            this.separatorLine.Size = new System.Drawing.Size(1258, 1);
            this.separatorLine.TabIndex = 8;
            this.separatorLine.Text = "lblDetalle2";
            // 
            // headerLabel
            // 
            this.headerLabel.AutoSize = true;
            this.headerLabel.Location = new System.Drawing.Point(125, 7);
            this.headerLabel.Name = "lblDia";
            this.headerLabel.Size = new System.Drawing.Size(71, 13);
            this.headerLabel.TabIndex = 5;
            this.headerLabel.Text = "12/03/2012";
            // 
            // iconPanel
            // 
            this.iconPanel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel1.BackgroundImage")));
            this.iconPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.iconPanel.Location = new System.Drawing.Point(8, 0);
            this.iconPanel.Name = "panel1";
            this.iconPanel.Size = new System.Drawing.Size(20, 27);
            this.iconPanel.TabIndex = 7;
            // 
            // actionLabel
            // 
            this.actionLabel.AutoSize = true;
            this.actionLabel.Location = new System.Drawing.Point(202, 7);
            this.actionLabel.Name = "lblHora";
            this.actionLabel.Size = new System.Drawing.Size(32, 13);
            this.actionLabel.TabIndex = 9;
            this.actionLabel.Text = "13:34";
            // 
            // tickerLabel
            // 
            this.tickerLabel.AutoSize = true;
            this.tickerLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tickerLabel.ForeColor = System.Drawing.Color.White;
            this.tickerLabel.Location = new System.Drawing.Point(34, 3);
            this.tickerLabel.Name = "lblTicker";
            this.tickerLabel.Size = new System.Drawing.Size(43, 17);
            this.tickerLabel.TabIndex = 10;
            this.tickerLabel.Text = "13:34";
            this.tickerLabel.Click += new System.EventHandler(this.tickerLabel_Click);
            // 
            // volumeLabel
            // 
            this.volumeLabel.AutoSize = true;
            this.volumeLabel.Location = new System.Drawing.Point(456, 7);
            this.volumeLabel.Name = "lblTicker2";
            this.volumeLabel.Size = new System.Drawing.Size(32, 13);
            this.volumeLabel.TabIndex = 14;
            this.volumeLabel.Text = "13:34";
            // 
            // typeLabel
            // 
            this.typeLabel.AutoSize = true;
            this.typeLabel.Location = new System.Drawing.Point(394, 7);
            this.typeLabel.Name = "lblAccion";
            this.typeLabel.Size = new System.Drawing.Size(49, 13);
            this.typeLabel.TabIndex = 13;
            this.typeLabel.Text = "Long/ 10";
            // 
            // valueLabel
            // 
            this.valueLabel.AutoSize = true;
            this.valueLabel.Location = new System.Drawing.Point(593, 7);
            this.valueLabel.Name = "lblFuente";
            this.valueLabel.Size = new System.Drawing.Size(32, 13);
            this.valueLabel.TabIndex = 16;
            this.valueLabel.Text = "13:34";
            // 
            // timeLabel
            // 
            this.timeLabel.AutoSize = true;
            this.timeLabel.Location = new System.Drawing.Point(531, 7);
            this.timeLabel.Name = "lblDetalle";
            this.timeLabel.Size = new System.Drawing.Size(37, 13);
            this.timeLabel.TabIndex = 15;
            this.timeLabel.Text = "Precio";
            // 
            // AutomatedTraderLogItemUC
            // 
            this.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(121)))), ((int)(((byte)(158)))));
            this.Controls.Add(this.valueLabel);
            this.Controls.Add(this.timeLabel);
            this.Controls.Add(this.volumeLabel);
            this.Controls.Add(this.typeLabel);
            this.Controls.Add(this.tickerLabel);
            this.Controls.Add(this.actionLabel);
            this.Controls.Add(this.separatorLine);
            this.Controls.Add(this.headerLabel);
            this.Controls.Add(this.iconPanel);
            this.Name = "AutomatedTraderLogItemUC";
            this.Size = new System.Drawing.Size(1258, 29);
            this.Load += new System.EventHandler(this.AutomatedTraderLogItemUC_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label separatorLine;
        internal System.Windows.Forms.Label headerLabel;
        internal System.Windows.Forms.Panel iconPanel;
        internal System.Windows.Forms.Label actionLabel;
        internal System.Windows.Forms.Label tickerLabel;
        internal System.Windows.Forms.Label volumeLabel;
        internal System.Windows.Forms.Label typeLabel;
        internal System.Windows.Forms.Label valueLabel;
        internal System.Windows.Forms.Label timeLabel;
    }
}
