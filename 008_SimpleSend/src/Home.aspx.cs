/*
 * Sends one email from the form's fields when the Send button is clicked, passing the SMTP server
 * settings and message text to AddEmailLib.SmtpMailClass. Results appear in labelStatus, and
 * thrown exceptions appear through validator1.
 */
namespace SimpleSend
{
	using System;
	using System.Web;
	using System.Web.UI.WebControls;
	using System.Web.UI.HtmlControls;

	public class WebForm1 : System.Web.UI.Page
	{
		protected System.Web.UI.WebControls.TextBox textSmtpServer;
		protected System.Web.UI.WebControls.TextBox textSmtpPort;
		protected System.Web.UI.WebControls.TextBox textSmtpUsername;
		protected System.Web.UI.WebControls.TextBox textFrom;
		protected System.Web.UI.WebControls.TextBox textTo;
		protected System.Web.UI.WebControls.TextBox textSubject;
		protected System.Web.UI.WebControls.TextBox textMessage;
		protected System.Web.UI.WebControls.CustomValidator validator1;
		protected System.Web.UI.WebControls.Button buttonSend;
		protected System.Web.UI.WebControls.Label labelStatus;
		protected System.Web.UI.WebControls.TextBox textSmtpPassword;
	
		private void Page_Load(object sender, System.EventArgs e)
		{
		}

		protected override void OnInit(EventArgs e)
		{
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
			// InitializeComponent runs before base.OnInit so the Click and Load handlers are
			// attached before the page raises those events.
			base.OnInit(e);
		}
		
		/// <summary>
		///		Required method for Designer support - do not modify
		///		the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.buttonSend.Click += new System.EventHandler(this.buttonSend_Click);
			this.Load += new System.EventHandler(this.Page_Load);

		}

		private void buttonSend_Click(object sender, EventArgs e)
		{
			// Reset the status and validator on every click so no result from an earlier send
			// stays on the page.
			labelStatus.Text = "";
			validator1.ErrorMessage = "";
			validator1.IsValid = true;

			try
			{
				AddEmailLib.SmtpMailClass mail = new AddEmailLib.SmtpMailClass();

				mail.SmtpServer = textSmtpServer.Text;
				// int.Parse throws on an empty or non-numeric port, which the catch below reports.
				mail.SmtpPort = int.Parse(textSmtpPort.Text);
				mail.SmtpUsername = textSmtpUsername.Text;
				mail.SmtpPassword = textSmtpPassword.Text;

				string from = textFrom.Text;
				string to = textTo.Text;
				string subject = textSubject.Text;
				string message = textMessage.Text;

				string error;
				int res = mail.SimpleSend(from, to, subject, message, out error);

				// A zero result counts as success; any other code is shown with the returned text,
				// for example 5 and "x" give "Send error 5. x".
				if (res == 0)
					labelStatus.Text = "Sent successfully.";
				else
					labelStatus.Text = HttpUtility.HtmlEncode("Send error " + res.ToString() + ". " + error);
			}
			catch (Exception ex)
			{
				// The exception text is HTML-encoded and shown by marking the validator invalid.
				validator1.ErrorMessage = HttpUtility.HtmlEncode(ex.Message);
				validator1.IsValid = false;
			}
		}
	}
}
