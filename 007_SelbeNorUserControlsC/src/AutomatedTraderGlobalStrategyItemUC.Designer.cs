using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SelbeNorUserControlsC
{
    partial class AutomatedTraderGlobalStrategyItemUC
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AutomatedTraderGlobalStrategyItemUC));
            this.lblTickers = new System.Windows.Forms.Label();
            this.btnDeactivate = new System.Windows.Forms.Button();
            this.lblVel = new System.Windows.Forms.Label();
            this.lblAcciones = new System.Windows.Forms.Label();
            this.btnActivate = new System.Windows.Forms.Button();
            this.deleteButton = new System.Windows.Forms.Button();
            this.lblTamano = new System.Windows.Forms.Label();
            this.lblCantidad = new System.Windows.Forms.Label();
            this.picAccionOsciladores = new System.Windows.Forms.PictureBox();
            this.picAccionHistogramaNegativo = new System.Windows.Forms.PictureBox();
            this.picAccionPriceroTipping = new System.Windows.Forms.PictureBox();
            this.picAccionCorbatas = new System.Windows.Forms.PictureBox();
            this.picAccionPunto = new System.Windows.Forms.PictureBox();
            this.btnLog = new System.Windows.Forms.Button();
            this.btnPortfolio = new System.Windows.Forms.Button();
            this.panel1 = new System.Windows.Forms.Panel();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionOsciladores)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionHistogramaNegativo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionPriceroTipping)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionCorbatas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionPunto)).BeginInit();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblTickers
            // 
            this.lblTickers.AutoSize = true;
            this.lblTickers.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTickers.Location = new System.Drawing.Point(122, 7);
            this.lblTickers.Name = "lblTickers";
            this.lblTickers.Size = new System.Drawing.Size(110, 13);
            this.lblTickers.TabIndex = 0;
            this.lblTickers.Text = "AMZN,IBM,TSLA,GOOG";
            // 
            // btnDeactivate
            // 
            this.btnDeactivate.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnDeactivate.BackgroundImage")));
            this.btnDeactivate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnDeactivate.Location = new System.Drawing.Point(162, 5);
            this.btnDeactivate.Name = "btnDeactivate";
            this.btnDeactivate.Size = new System.Drawing.Size(75, 20);
            this.btnDeactivate.TabIndex = 2;
            this.btnDeactivate.UseVisualStyleBackColor = true;
            this.btnDeactivate.Click += new System.EventHandler(this.btnDeactivate_Click);
            // 
            // lblVel
            // 
            this.lblVel.AutoSize = true;
            this.lblVel.Location = new System.Drawing.Point(244, 8);
            this.lblVel.Name = "lblVel";
            this.lblVel.Size = new System.Drawing.Size(90, 13);
            this.lblVel.TabIndex = 3;
            this.lblVel.Text = "Velocidad: Lento";
            // 
            // lblAcciones
            // 
            this.lblAcciones.AutoSize = true;
            this.lblAcciones.Location = new System.Drawing.Point(384, 8);
            this.lblAcciones.Name = "lblAcciones";
            this.lblAcciones.Size = new System.Drawing.Size(24, 13);
            this.lblAcciones.TabIndex = 4;
            this.lblAcciones.Text = "Acciones";
            // 
            // btnActivate
            // 
            this.btnActivate.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnActivate.BackgroundImage")));
            this.btnActivate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnActivate.Location = new System.Drawing.Point(239, 5);
            this.btnActivate.Name = "btnActivate";
            this.btnActivate.Size = new System.Drawing.Size(75, 20);
            this.btnActivate.TabIndex = 10;
            this.btnActivate.UseVisualStyleBackColor = true;
            this.btnActivate.Click += new System.EventHandler(this.btnActivate_Click);
            // 
            // deleteButton
            // 
            this.deleteButton.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnSquare.BackgroundImage")));
            this.deleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.deleteButton.Location = new System.Drawing.Point(316, 5);
            this.deleteButton.Name = "btnSquare";
            this.deleteButton.Size = new System.Drawing.Size(22, 20);
            this.deleteButton.TabIndex = 79;
            this.deleteButton.UseVisualStyleBackColor = true;
            this.deleteButton.Click += new System.EventHandler(this.deleteButton_Click);
            // 
            // lblTamano
            // 
            this.lblTamano.AutoSize = true;
            this.lblTamano.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTamano.Location = new System.Drawing.Point(353, 8);
            this.lblTamano.Name = "lblTamano";
            this.lblTamano.Size = new System.Drawing.Size(14, 13);
            this.lblTamano.TabIndex = 84;
            this.lblTamano.Text = "10";
            // 
            // lblCantidad
            // 
            this.lblCantidad.AutoSize = true;
            this.lblCantidad.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCantidad.Location = new System.Drawing.Point(425, 8);
            this.lblCantidad.Name = "lblCantidad";
            this.lblCantidad.Size = new System.Drawing.Size(14, 13);
            this.lblCantidad.TabIndex = 85;
            this.lblCantidad.Text = "10";
            // 
            // picAccionOsciladores
            // 
            this.picAccionOsciladores.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(121)))), ((int)(((byte)(158)))));
            this.picAccionOsciladores.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("picAccionOsciladores.BackgroundImage")));
            this.picAccionOsciladores.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.picAccionOsciladores.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picAccionOsciladores.Location = new System.Drawing.Point(2, 4);
            this.picAccionOsciladores.Name = "picAccionOsciladores";
            this.picAccionOsciladores.Size = new System.Drawing.Size(20, 20);
            this.picAccionOsciladores.TabIndex = 86;
            this.picAccionOsciladores.TabStop = false;
            // 
            // picAccionHistogramaNegativo
            // 
            this.picAccionHistogramaNegativo.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("picAccionHistogramaNegativo.BackgroundImage")));
            this.picAccionHistogramaNegativo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.picAccionHistogramaNegativo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picAccionHistogramaNegativo.Location = new System.Drawing.Point(25, 4);
            this.picAccionHistogramaNegativo.Name = "picAccionHistogramaNegativo";
            this.picAccionHistogramaNegativo.Size = new System.Drawing.Size(20, 20);
            this.picAccionHistogramaNegativo.TabIndex = 87;
            this.picAccionHistogramaNegativo.TabStop = false;
            // 
            // picAccionPriceroTipping
            // 
            this.picAccionPriceroTipping.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("picAccionPriceroTipping.BackgroundImage")));
            this.picAccionPriceroTipping.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.picAccionPriceroTipping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picAccionPriceroTipping.Location = new System.Drawing.Point(48, 4);
            this.picAccionPriceroTipping.Name = "picAccionPriceroTipping";
            this.picAccionPriceroTipping.Size = new System.Drawing.Size(20, 20);
            this.picAccionPriceroTipping.TabIndex = 88;
            this.picAccionPriceroTipping.TabStop = false;
            // 
            // picAccionCorbatas
            // 
            this.picAccionCorbatas.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("picAccionCorbatas.BackgroundImage")));
            this.picAccionCorbatas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.picAccionCorbatas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picAccionCorbatas.Location = new System.Drawing.Point(71, 4);
            this.picAccionCorbatas.Name = "picAccionCorbatas";
            this.picAccionCorbatas.Size = new System.Drawing.Size(20, 20);
            this.picAccionCorbatas.TabIndex = 89;
            this.picAccionCorbatas.TabStop = false;
            // 
            // picAccionPunto
            // 
            this.picAccionPunto.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("picAccionPunto.BackgroundImage")));
            this.picAccionPunto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.picAccionPunto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picAccionPunto.Location = new System.Drawing.Point(94, 4);
            this.picAccionPunto.Name = "picAccionPunto";
            this.picAccionPunto.Size = new System.Drawing.Size(20, 20);
            this.picAccionPunto.TabIndex = 90;
            this.picAccionPunto.TabStop = false;
            // 
            // btnLog
            // 
            this.btnLog.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnLog.BackgroundImage")));
            this.btnLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnLog.Location = new System.Drawing.Point(85, 5);
            this.btnLog.Name = "btnLog";
            this.btnLog.Size = new System.Drawing.Size(75, 20);
            this.btnLog.TabIndex = 91;
            this.btnLog.UseVisualStyleBackColor = true;
            this.btnLog.Click += new System.EventHandler(this.btnLog_Click);
            // 
            // btnPortfolio
            // 
            this.btnPortfolio.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("btnPortfolio.BackgroundImage")));
            this.btnPortfolio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btnPortfolio.Location = new System.Drawing.Point(8, 5);
            this.btnPortfolio.Name = "btnPortfolio";
            this.btnPortfolio.Size = new System.Drawing.Size(75, 20);
            this.btnPortfolio.TabIndex = 92;
            this.btnPortfolio.UseVisualStyleBackColor = true;
            this.btnPortfolio.Click += new System.EventHandler(this.btnPortfolio_Click);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.btnPortfolio);
            this.panel1.Controls.Add(this.btnDeactivate);
            this.panel1.Controls.Add(this.btnLog);
            this.panel1.Controls.Add(this.btnActivate);
            this.panel1.Controls.Add(this.deleteButton);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel1.Location = new System.Drawing.Point(914, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(344, 28);
            this.panel1.TabIndex = 93;
            // 
            // AutomatedTraderGlobalStrategyItemUC
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(121)))), ((int)(((byte)(158)))));
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.picAccionPunto);
            this.Controls.Add(this.picAccionCorbatas);
            this.Controls.Add(this.picAccionPriceroTipping);
            this.Controls.Add(this.picAccionHistogramaNegativo);
            this.Controls.Add(this.picAccionOsciladores);
            this.Controls.Add(this.lblCantidad);
            this.Controls.Add(this.lblTamano);
            this.Controls.Add(this.lblAcciones);
            this.Controls.Add(this.lblVel);
            this.Controls.Add(this.lblTickers);
            this.ForeColor = System.Drawing.Color.Snow;
            this.Name = "AutomatedTraderGlobalStrategyItemUC";
            this.Size = new System.Drawing.Size(1258, 28);
            this.Load += new System.EventHandler(this.AutomatedTraderGlobalStrategyItemUC_Load);
            ((System.ComponentModel.ISupportInitialize)(this.picAccionOsciladores)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionHistogramaNegativo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionPriceroTipping)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionCorbatas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picAccionPunto)).EndInit();
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblTickers;
        private System.Windows.Forms.Button btnDeactivate;
        private System.Windows.Forms.Label lblVel;
        private System.Windows.Forms.Label lblAcciones;
        private System.Windows.Forms.Button btnActivate;
        internal System.Windows.Forms.Button deleteButton;
        private System.Windows.Forms.Label lblTamano;
        private System.Windows.Forms.Label lblCantidad;
        private System.Windows.Forms.PictureBox picAccionOsciladores;
        private System.Windows.Forms.PictureBox picAccionHistogramaNegativo;
        private System.Windows.Forms.PictureBox picAccionPriceroTipping;
        private System.Windows.Forms.PictureBox picAccionCorbatas;
        private System.Windows.Forms.PictureBox picAccionPunto;
        private System.Windows.Forms.Button btnLog;
        private System.Windows.Forms.Button btnPortfolio;
        private System.Windows.Forms.Panel panel1;
    }
}
