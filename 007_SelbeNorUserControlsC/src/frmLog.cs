/*
 * A tool-window form that shows a log table passed to its constructor. The constructor only stores
 * the table. On the form's Load event the table is filled into an AutomatedTraderLogUC, which is
 * then added to the form.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace SelbeNorUserControlsC
{
	public class frmLog : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container components = null;
		private System.Data.DataTable logTable;
		/// <summary>
		/// Created at field initialization, before the constructor body runs, so it exists even
		/// when no table is given.
		/// </summary>
		private AutomatedTraderLogUC logView = new AutomatedTraderLogUC();
		public frmLog(System.Data.DataTable dt)
		{
			InitializeComponent();

			logTable = dt;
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
			// frmLog
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(121)), ((System.Byte)(158)));
			this.ClientSize = new System.Drawing.Size(1257, 179);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmLog";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Load += new System.EventHandler(this.frmLog_Load);
			this.ResumeLayout(false);

		}
		#endregion

		private void frmLog_Load(object sender, System.EventArgs e)
		{
			// With a null table nothing is added and the form opens empty.
			if (logTable != null)
			{
				logView.fill(logTable);
	
				this.Controls.Add(logView);
			}
		}
	}
}
