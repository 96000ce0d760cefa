/*
 * Shows a bond's figures in a fixed grid of white labels on a coloured panel, with each caption
 * label to the left of a value label that starts as "-". refresh takes a Bono and computes its
 * yield, modified duration, technical value and accrued interest. It writes those, with the bond's
 * rate, type and currency, into the value labels. TrayBarInfoObjectUtils turns a byte instrument
 * code into a new panel behind iTrayBarInfoObject, so a caller can refresh whichever panel fits
 * the traded instrument.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using DortaRio;
namespace SelbeNorUserControlsC.MiviDex
{
	/// <summary>
	/// Info panel for a bond: type, currency, coupon, yield, modified duration, accrued interest
	/// and technical value.
	/// </summary>
	public class trayBarBond : System.Windows.Forms.UserControl, iTrayBarInfoObject
	{
		/// <summary>
		/// Labels without the Text suffix hold values that refresh rewrites; the Text-suffixed ones
		/// hold fixed captions set only in InitializeComponent.
		/// </summary>
		private System.Windows.Forms.Label lbl_Tasa;
		private System.Windows.Forms.Label lbl_Tipo;
		private System.Windows.Forms.Label lbl_Moneda;
		private System.Windows.Forms.Label lbl_MDuration;
		private System.Windows.Forms.Label lbl_MDurationText;
		private System.Windows.Forms.Label lbl_TasaText;
		private System.Windows.Forms.Label lbl_ICorridosText;
		private System.Windows.Forms.Label lbl_ICorridos;
		private System.Windows.Forms.Label lbl_tirText;
		private System.Windows.Forms.Label lbl_Tir;
		private System.Windows.Forms.Label lbl_VtText;
		private System.Windows.Forms.Label lbl_Vt;
		private System.Windows.Forms.Label lbl_TipoText;
		private System.Windows.Forms.Label lbl_MonedaText;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public trayBarBond()
		{
			InitializeComponent();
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

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.lbl_TipoText = new System.Windows.Forms.Label();
            this.lbl_Tipo = new System.Windows.Forms.Label();
            this.lbl_Moneda = new System.Windows.Forms.Label();
            this.lbl_MonedaText = new System.Windows.Forms.Label();
            this.lbl_Tasa = new System.Windows.Forms.Label();
            this.lbl_TasaText = new System.Windows.Forms.Label();
            this.lbl_Tir = new System.Windows.Forms.Label();
            this.lbl_tirText = new System.Windows.Forms.Label();
            this.lbl_MDuration = new System.Windows.Forms.Label();
            this.lbl_MDurationText = new System.Windows.Forms.Label();
            this.lbl_Vt = new System.Windows.Forms.Label();
            this.lbl_VtText = new System.Windows.Forms.Label();
            this.lbl_ICorridos = new System.Windows.Forms.Label();
            this.lbl_ICorridosText = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // lbl_TipoText
            // 
            this.lbl_TipoText.AutoSize = true;
            this.lbl_TipoText.ForeColor = System.Drawing.Color.White;
            this.lbl_TipoText.Location = new System.Drawing.Point(22, 7);
            this.lbl_TipoText.Name = "lbl_TipoText";
            this.lbl_TipoText.Size = new System.Drawing.Size(31, 13);
            this.lbl_TipoText.TabIndex = 0;
            this.lbl_TipoText.Text = "Tipo:";
            // 
            // lbl_Tipo
            // 
            this.lbl_Tipo.AutoSize = true;
            this.lbl_Tipo.ForeColor = System.Drawing.Color.White;
            this.lbl_Tipo.Location = new System.Drawing.Point(52, 7);
            this.lbl_Tipo.Name = "lbl_Tipo";
            this.lbl_Tipo.Size = new System.Drawing.Size(42, 13);
            this.lbl_Tipo.TabIndex = 1;
            this.lbl_Tipo.Text = "-";
            // 
            // lbl_Moneda
            // 
            this.lbl_Moneda.AutoSize = true;
            this.lbl_Moneda.ForeColor = System.Drawing.Color.White;
            this.lbl_Moneda.Location = new System.Drawing.Point(52, 25);
            this.lbl_Moneda.Name = "lbl_Moneda";
            this.lbl_Moneda.Size = new System.Drawing.Size(42, 13);
            this.lbl_Moneda.TabIndex = 3;
            this.lbl_Moneda.Text = "-";
            // 
            // lbl_MonedaText
            // 
            this.lbl_MonedaText.AutoSize = true;
            this.lbl_MonedaText.ForeColor = System.Drawing.Color.White;
            this.lbl_MonedaText.Location = new System.Drawing.Point(5, 25);
            this.lbl_MonedaText.Name = "lbl_MonedaText";
            this.lbl_MonedaText.Size = new System.Drawing.Size(49, 13);
            this.lbl_MonedaText.TabIndex = 2;
            this.lbl_MonedaText.Text = "Moneda:";
            // 
            // lbl_Tasa
            // 
            this.lbl_Tasa.AutoSize = true;
            this.lbl_Tasa.ForeColor = System.Drawing.Color.White;
            this.lbl_Tasa.Location = new System.Drawing.Point(50, 43);
            this.lbl_Tasa.Name = "lbl_Tasa";
            this.lbl_Tasa.Size = new System.Drawing.Size(42, 13);
            this.lbl_Tasa.TabIndex = 5;
            this.lbl_Tasa.Text = "-";
            // 
            // lbl_TasaText
            // 
            this.lbl_TasaText.AutoSize = true;
            this.lbl_TasaText.ForeColor = System.Drawing.Color.White;
            this.lbl_TasaText.Location = new System.Drawing.Point(20, 43);
            this.lbl_TasaText.Name = "lbl_TasaText";
            this.lbl_TasaText.Size = new System.Drawing.Size(34, 13);
            this.lbl_TasaText.TabIndex = 4;
            this.lbl_TasaText.Text = "Cupón:";
            // 
            // lbl_Tir
            // 
            this.lbl_Tir.AutoSize = true;
            this.lbl_Tir.ForeColor = System.Drawing.Color.White;
            this.lbl_Tir.Location = new System.Drawing.Point(50, 64);
            this.lbl_Tir.Name = "lbl_Tir";
            this.lbl_Tir.Size = new System.Drawing.Size(42, 13);
            this.lbl_Tir.TabIndex = 7;
            this.lbl_Tir.Text = "-";
            // 
            // lbl_tirText
            // 
            this.lbl_tirText.AutoSize = true;
            this.lbl_tirText.ForeColor = System.Drawing.Color.White;
            this.lbl_tirText.Location = new System.Drawing.Point(26, 64);
            this.lbl_tirText.Name = "lbl_tirText";
            this.lbl_tirText.Size = new System.Drawing.Size(28, 13);
            this.lbl_tirText.TabIndex = 6;
            this.lbl_tirText.Text = "Rend. al V:";
            // 
            // lbl_MDuration
            // 
            this.lbl_MDuration.AutoSize = true;
            this.lbl_MDuration.ForeColor = System.Drawing.Color.White;
            this.lbl_MDuration.Location = new System.Drawing.Point(201, 64);
            this.lbl_MDuration.Name = "lbl_MDuration";
            this.lbl_MDuration.Size = new System.Drawing.Size(42, 13);
            this.lbl_MDuration.TabIndex = 9;
            this.lbl_MDuration.Text = "-";
            // 
            // lbl_MDurationText
            // 
            this.lbl_MDurationText.AutoSize = true;
            this.lbl_MDurationText.ForeColor = System.Drawing.Color.White;
            this.lbl_MDurationText.Location = new System.Drawing.Point(141, 64);
            this.lbl_MDurationText.Name = "lbl_MDurationText";
            this.lbl_MDurationText.Size = new System.Drawing.Size(62, 13);
            this.lbl_MDurationText.TabIndex = 8;
            this.lbl_MDurationText.Text = "MDuration:";
            // 
            // lbl_Vt
            // 
            this.lbl_Vt.AutoSize = true;
            this.lbl_Vt.ForeColor = System.Drawing.Color.White;
            this.lbl_Vt.Location = new System.Drawing.Point(202, 96);
            this.lbl_Vt.Name = "lbl_Vt";
            this.lbl_Vt.Size = new System.Drawing.Size(42, 13);
            this.lbl_Vt.TabIndex = 11;
            this.lbl_Vt.Text = "-";
            // 
            // lbl_VtText
            // 
            this.lbl_VtText.AutoSize = true;
            this.lbl_VtText.ForeColor = System.Drawing.Color.White;
            this.lbl_VtText.Location = new System.Drawing.Point(131, 96);
            this.lbl_VtText.Name = "lbl_VtText";
            this.lbl_VtText.Size = new System.Drawing.Size(72, 13);
            this.lbl_VtText.TabIndex = 10;
            this.lbl_VtText.Text = "VT12";
            // 
            // lbl_ICorridos
            // 
            this.lbl_ICorridos.AutoSize = true;
            this.lbl_ICorridos.ForeColor = System.Drawing.Color.White;
            this.lbl_ICorridos.Location = new System.Drawing.Point(201, 80);
            this.lbl_ICorridos.Name = "lbl_ICorridos";
            this.lbl_ICorridos.Size = new System.Drawing.Size(42, 13);
            this.lbl_ICorridos.TabIndex = 13;
            this.lbl_ICorridos.Text = "-";
            // 
            // lbl_ICorridosText
            // 
            this.lbl_ICorridosText.AutoSize = true;
            this.lbl_ICorridosText.ForeColor = System.Drawing.Color.White;
            this.lbl_ICorridosText.Location = new System.Drawing.Point(141, 80);
            this.lbl_ICorridosText.Name = "lbl_ICorridosText";
            this.lbl_ICorridosText.Size = new System.Drawing.Size(62, 13);
            this.lbl_ICorridosText.TabIndex = 12;
            this.lbl_ICorridosText.Text = "I. Corridos:";
            // 
            // trayBarBond
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(121)))), ((int)(((byte)(158)))));
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.lbl_ICorridos);
            this.Controls.Add(this.lbl_ICorridosText);
            this.Controls.Add(this.lbl_Vt);
            this.Controls.Add(this.lbl_VtText);
            this.Controls.Add(this.lbl_MDuration);
            this.Controls.Add(this.lbl_MDurationText);
            this.Controls.Add(this.lbl_Tir);
            this.Controls.Add(this.lbl_tirText);
            this.Controls.Add(this.lbl_Tasa);
            this.Controls.Add(this.lbl_TasaText);
            this.Controls.Add(this.lbl_Moneda);
            this.Controls.Add(this.lbl_MonedaText);
            this.Controls.Add(this.lbl_Tipo);
            this.Controls.Add(this.lbl_TipoText);
            this.Name = "trayBarBond";
            this.Size = new System.Drawing.Size(337, 148);
            this.Load += new System.EventHandler(this.trayBarBond_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion
		/// <summary>
		/// The instrument must be a Bono; any other type makes the cast throw.
		/// </summary>
		public void refresh(object instrument)
		{
			Bono _bond = (Bono)instrument;
			// Yield is computed at the current time, so the value shifts with the moment of
			// refresh.
			this.lbl_Tir.Text = String.Format("{0:N2}",_bond.getTir(0,System.DateTime.Now));
			// N2 formats with the current culture, group separators and two decimals, so 1234.567
			// shows as 1,234.57 under an en-US culture.
			this.lbl_MDuration.Text = String.Format("{0:N2}",_bond.getMDuration());
			// tasa is shown with plain ToString, so unlike the N2 fields it keeps whatever
			// precision its type's default formatting gives.
			this.lbl_Tasa.Text = _bond.tasa.ToString();
			this.lbl_Vt.Text = String.Format("{0:N2}",_bond.getValorTecnico());
			this.lbl_ICorridos.Text = String.Format("{0:N2}",_bond.getInteresesCorridos ());
			this.lbl_Tipo.Text = _bond.strType;
			this.lbl_Moneda.Text = _bond.moneda;
		}

		private void trayBarBond_Load(object sender, System.EventArgs e)
		{
			
		}
	}
	/// <summary>
	/// Maps an instrument code to the matching info panel.
	/// </summary>
	public class TrayBarInfoObjectUtils
	{
		public TrayBarInfoObjectUtils()
		{
		}
		/// <summary>
		/// 1 gives a stock panel, 2 a bond panel, 3 an option panel; any other code returns null,
		/// which callers must check.
		/// </summary>
		public static iTrayBarInfoObject getTrayBarObject(byte instrument)
		{
			// Each call builds a new control, so the caller owns it and must dispose it when it is
			// dropped.
			if(instrument == 2){
				// A bond is being traded
				return new trayBarBond();
			}else if(instrument == 3){
				// An option is being traded
				return new trayBarOption();
			}else if(instrument == 1){
				// A stock is being traded
				return new trayBarStock();
			}
			// There's no matching interface
			return null;
		}
	}
}
