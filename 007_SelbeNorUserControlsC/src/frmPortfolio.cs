using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using RenveDex;

namespace SelbeNorUserControlsC
{
	/// <summary>
	/// frmPortfolio.
	/// </summary>
	public class frmPortfolio : System.Windows.Forms.Form
	{


		// Tabla que contiene el portafolio
		private System.Data.DataTable dtPortafolio;
		private System.ComponentModel.Container components = null;


		/// <summary>
		/// Keeps the portfolio table for later use; the form itself lays out no controls.
		/// </summary>
		public frmPortfolio(System.Data.DataTable dt)
		{
			InitializeComponent();


			dtPortafolio = dt;
		}



		/// <summary>
		/// Nothing is loaded here, so the stored table is not displayed.
		/// </summary>
		private void frmPortfolio_Load(object sender, System.EventArgs e)
		{
		}


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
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

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.SuspendLayout();
			// 
			// frmPortfolio
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(1248, 266);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmPortfolio";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Load += new System.EventHandler(this.frmPortfolio_Load);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
