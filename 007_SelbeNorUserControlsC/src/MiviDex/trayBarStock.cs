/*
 * Draws a returns chart for a stock into a picture box. refresh casts the instrument to stock and
 * fetches that ticker's returns table through tickerDAL.getReturns. It builds a ReturnsConfig
 * sized to the picture box and passes both to dibujar.dibujarRetornos, and PictureBox.Load then
 * loads the image from the location string that call returns.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using RenveDex;
using BrateBex;
using DortaRio;
using SelbeNorUtils;
namespace SelbeNorUserControlsC.MiviDex
{
	public class trayBarStock : System.Windows.Forms.UserControl, iTrayBarInfoObject
	{
		private System.Windows.Forms.PictureBox pic_Volat;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public trayBarStock()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.pic_Volat = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.pic_Volat)).BeginInit();
            this.SuspendLayout();
            // 
            // pic_Volat
            // 
            this.pic_Volat.Location = new System.Drawing.Point(4, 4);
            this.pic_Volat.Name = "pic_Volat";
            this.pic_Volat.Size = new System.Drawing.Size(328, 143);
            this.pic_Volat.TabIndex = 0;
            this.pic_Volat.TabStop = false;
            this.pic_Volat.Click += new System.EventHandler(this.pic_Volat_Click);
            // 
            // trayBarStock
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.pic_Volat);
            this.Name = "trayBarStock";
            this.Size = new System.Drawing.Size(335, 153);
            this.Load += new System.EventHandler(this.trayBarStock_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pic_Volat)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion
		public void refresh(object instrument)
		{
			// the configuration
			ReturnsConfig returnConfig = new ReturnsConfig();
			// The drawing region comes from the picture box size: with the designer size of 328 by
			// 143, end X is 278 and end Y is 143.
			returnConfig.EndXVolatilidades = pic_Volat.Width-50;
			returnConfig.EndYVolatilidades = pic_Volat.Height;
			returnConfig.showEjeX = true;
			returnConfig.showEjeY = true;
			returnConfig.showEjes = false;
			returnConfig.showCuadricula = true;
			returnConfig.StartXVolatilidades = 0;
			// the volatility for the last month
			string ticker = ((stock)instrument).ticker;
			// Returns are fetched anew on every refresh call, with nothing cached between calls.
			System.Data.DataTable returns = tickerDAL.getReturns(ticker);	
			pic_Volat.Load(dibujar.dibujarRetornos(returns,returnConfig,null,null,false,null,null));
		}
		private void trayBarStock_Load(object sender, System.EventArgs e)
		{
			
		}

		private void pic_Volat_Click(object sender, System.EventArgs e)
		{
			
		}
	}
}
