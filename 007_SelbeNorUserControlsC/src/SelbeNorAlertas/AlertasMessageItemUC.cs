/*
 * Shows one rule as a fixed 762 by 27 pixel row: the owner sets message and id, calls fill to load
 * the texts, and reads any edits back with getRequest and getResponse.
 */
using System.Windows.Forms;
using SelbeNorSMSbll;
namespace SelbeNorUserControlsC.SelbeNorAlertas
{
	/// <summary>
	/// One auto-reply rule of AlertasMessageUC: editable request and response, and a button that
	/// raises delete with the rule's id.
	/// </summary>
	public class AlertasMessageItemUC : UserControl
	{
		public delegate void deleteEventHandler(int messageId);
		public event deleteEventHandler delete;
		public SelbeNorSMSMessageConfig message;
		public int id;
		private TextBox txtRequest = new TextBox();
		private TextBox txtResponse = new TextBox();
		private Button btnDelete = new Button();

		public AlertasMessageItemUC()
		{
			txtRequest.SetBounds(3, 3, 200, 20);
			txtResponse.SetBounds(209, 3, 470, 20);
			btnDelete.SetBounds(685, 2, 70, 22);
			btnDelete.Text = "Borrar";
			// Sends id rather than message, so the owner must set id; the null check skips the
			// raise when nobody has subscribed.
			btnDelete.Click += (s, e) => { if (delete != null) delete(id); };
			Controls.AddRange(new Control[] { txtRequest, txtResponse, btnDelete });
			Size = new System.Drawing.Size(762, 27);
		}

		/// <summary>
		/// message must be set first, or reading its fields throws.
		/// </summary>
		public void fill()
		{
			txtRequest.Text = message.request;
			txtResponse.Text = message.response;
		}

		public string getRequest() { return txtRequest.Text; }

		public string getResponse() { return txtResponse.Text; }
	}
}
