/*
 * Builds a fixed-size panel that implements iTrayBarInfoObject: a bordered picture box with three
 * text labels stacked beneath it, all created and positioned by InitializeComponent when the
 * constructor runs.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
namespace SelbeNorUserControlsC.MiviDex
{
	public class trayBarOption : System.Windows.Forms.UserControl, iTrayBarInfoObject
	{
		private System.Windows.Forms.PictureBox pic_Chart1;
		private System.Windows.Forms.Label lbl_Chart1;
		private System.Windows.Forms.Label lbl_Chart2;
		private System.Windows.Forms.Label lbl_Chart3;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public trayBarOption()
		{
			// The picture box and labels stay null until this call creates them, so nothing may
			// touch them before it.
			InitializeComponent();
		}

		/// <summary>
		/// disposing is true only on an explicit Dispose, when components is freed; base.Dispose
		/// runs in both cases.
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

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.pic_Chart1 = new System.Windows.Forms.PictureBox();
            this.lbl_Chart1 = new System.Windows.Forms.Label();
            this.lbl_Chart2 = new System.Windows.Forms.Label();
            this.lbl_Chart3 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.pic_Chart1)).BeginInit();
            this.SuspendLayout();
            // 
            // pic_Chart1
            // 
            this.pic_Chart1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pic_Chart1.Location = new System.Drawing.Point(3, 3);
            this.pic_Chart1.Name = "pic_Chart1";
            this.pic_Chart1.Size = new System.Drawing.Size(257, 153);
            this.pic_Chart1.TabIndex = 0;
            this.pic_Chart1.TabStop = false;
            // 
            // lbl_Chart1
            // 
            this.lbl_Chart1.AutoSize = true;
            this.lbl_Chart1.Location = new System.Drawing.Point(0, 163);
            this.lbl_Chart1.Name = "lbl_Chart1";
            this.lbl_Chart1.Size = new System.Drawing.Size(98, 13);
            this.lbl_Chart1.TabIndex = 1;
            this.lbl_Chart1.Text = "Grafico Estrategia";
            // 
            // lbl_Chart2
            // 
            this.lbl_Chart2.AutoSize = true;
            this.lbl_Chart2.Location = new System.Drawing.Point(0, 187);
            this.lbl_Chart2.Name = "lbl_Chart2";
            this.lbl_Chart2.Size = new System.Drawing.Size(83, 13);
            this.lbl_Chart2.TabIndex = 2;
            this.lbl_Chart2.Text = "Grafico Precios";
            // 
            // lbl_Chart3
            // 
            this.lbl_Chart3.AutoSize = true;
            this.lbl_Chart3.Location = new System.Drawing.Point(0, 222);
            this.lbl_Chart3.Name = "lbl_Chart3";
            this.lbl_Chart3.Size = new System.Drawing.Size(92, 13);
            this.lbl_Chart3.TabIndex = 3;
            this.lbl_Chart3.Text = "Grafico Resultado";
            // 
            // trayBarOption
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(121)))), ((int)(((byte)(158)))));
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.lbl_Chart3);
            this.Controls.Add(this.lbl_Chart2);
            this.Controls.Add(this.lbl_Chart1);
            this.Controls.Add(this.pic_Chart1);
            this.Name = "trayBarOption";
            this.Size = new System.Drawing.Size(263, 344);
            this.Load += new System.EventHandler(this.trayBarOption_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pic_Chart1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion

		private void trayBarOption_Load(object sender, System.EventArgs e)
		{
			
		}
		public void refresh(object instrument)
		{
			
		}
	}
}
