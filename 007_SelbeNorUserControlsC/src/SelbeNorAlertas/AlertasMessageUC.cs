using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections;
using SelbeNorOperatorManager;
using SelbeNorSMSbll;
namespace SelbeNorUserControlsC.SelbeNorAlertas
{
	/// <summary>
	/// Panel that stacks one AlertasMessageItemUC per SMS message and rebuilds itself when one is
	/// deleted.
	/// </summary>
	public class AlertasMessageUC: UserControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public AlertasMessageUC()
		{
			InitializeComponent();
		}

		public delegate void deleteEventHandler(int strategyId);
		// Published Event having the strategyId
		public event deleteEventHandler delete;
		// Messages Arraylist
		public ArrayList messages;
		/// <summary>
		/// Builds fresh message configs from the item controls with id 0, so only request and
		/// response survive; the cast in the loop throws if any other control type is added.
		/// </summary>
		public ArrayList getMessages()
		{
			SelbeNorSMSMessageConfig messageToReturn;
			ArrayList auxMessages = new ArrayList();
			// Loop over all controls in Form
			foreach(AlertasMessageItemUC control in this.Controls)
			{
				messageToReturn = new SelbeNorSMSMessageConfig(0,control.getRequest(),control.getResponse());
				auxMessages.Add(messageToReturn);	
			}
			return auxMessages;
		}
		/// <summary>
		/// Appends item controls without clearing first, so callers must clear Controls before
		/// refilling or items are duplicated; the list is kept by reference, not copied.
		/// </summary>
		public void fill(ArrayList _messages)
		{
			// Set the messages
			messages = _messages;
			// The panel for the message
			AlertasMessageItemUC messageUC;
			// Row index; each item sits at index times its own height, e.g. the third at 2 *
			// Height.
			int top = 0;
			// Fill each message view
			foreach(SelbeNorSMSMessageConfig message in messages)
			{
				// The definition of the message UC
				messageUC = new AlertasMessageItemUC();
				// the message interaction is relayed
				messageUC.delete += new AlertasMessageItemUC.deleteEventHandler(deleteMessage);
				// the message of the Control
				messageUC.message = message;
				// the identifier of the control
				messageUC.id = message.id;
				// Fill it
				messageUC.fill();
				// The next one must be placed just down the first one
				messageUC.Top = top*messageUC.Height;
				// Add it to the control
				this.Controls.Add(messageUC);
				// there is one more
				top += 1;
			}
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
			this.SuspendLayout();
			// 
			// AlertasMessageUC
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Name = "AlertasMessageUC";
			this.Size = new System.Drawing.Size(762, 150);
			this.Load += new System.EventHandler(this.AlertasMessageUC_Load);
			this.ResumeLayout(false);

		}
		#endregion

		private void AlertasMessageUC_Load(object sender, System.EventArgs e)
		{
			
		}
		/// <summary>
		/// Does nothing when no item has this id; otherwise removes the message from the shared
		/// list and rebuilds every row so the rest close up.
		/// </summary>
		public void deleteMessage(int messageId)
		{
			SelbeNorSMSMessageConfig message = getMessage(messageId);
			if(message != null)
			{
				// ArrayList.Remove drops only the first match, found by Equals.
				this.messages.Remove(message);
				// clean the panel
				this.Controls.Clear();
				// fill the container
				fill(messages);
			}
		}
		/// <summary>
		/// Returns the first item whose id matches, so duplicate ids resolve to the earliest row;
		/// null if none.
		/// </summary>
		public SelbeNorSMSMessageConfig getMessage(int messageId)
		{
			SelbeNorSMSMessageConfig messageToReturn;
			// Loop over all controls in Form
			foreach(AlertasMessageItemUC control in this.Controls)
			{
				if(control.id == messageId)
				{
					messageToReturn = control.message;
					return messageToReturn;
				}
			}
			return null;
		}
	}
}
