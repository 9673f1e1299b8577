/*
 * Automates a Xero login inside an embedded WebBrowser control. XeroNavigate loads the Navigate
 * URL, and each fully loaded page advances istage. Stage 0 fills in UserEmail and Password and
 * submits them. Stage 1 selects the organisation stored for ClientGUID, on either the select-list
 * page or the single-organisation page, and records the user's choice when they press submit.
 * Stage 2 reads the PIN into PinReturn and closes the form. The token store is created only when
 * the form is shown, so ClientGUID must be set before then.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Xero.Api.Example.TokenStores;
using Xero.Api.Infrastructure.Interfaces;

namespace Xero.Api.Lanviria.Application.Public
{
	public class FrmBrowser : Form
	{
		public FrmBrowser()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		private void webBrowser1_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
		{
			// Only a fully loaded document is handled.
			if (this.webBrowser1.ReadyState != WebBrowserReadyState.Complete)
				return;

			// A page without the expected element leaves istage unchanged, so the next load is
			// checked for the same stage.
			switch (istage)
			{
					// Xero login page
				case 0:
					{
						if (this.webBrowser1.Document.GetElementById("userName") != null)
						{
							SetCredentials(this.webBrowser1.Document);
							LoginPress(this.webBrowser1.Document);
							istage = 1;
						}
						break;
					}

					// Xero Select Organisation page
				case 1:
					{
                        // Old organisation selection page
						if (this.webBrowser1.Document.GetElementById("organisation-select") != null)
						{
							// bSingle tells Body_MouseDown and the rest of the flow which page
							// layout holds the organisation value.
							bSingle = false;
							FindOrganisation(this.webBrowser1.Document);
							// If automatic selection did not submit, this handler records the
							// organisation the user picks.
							this.webBrowser1.Document.Body.MouseDown += new HtmlElementEventHandler(Body_MouseDown);

							istage = 2;
						}                        
                        // New organisation selection page
                        else if (this.webBrowser1.Document.GetElementById("SelectedOrganisation") != null)
						{
							bSingle = true;
							SingleOrg(this.webBrowser1.Document);
							this.webBrowser1.Document.Body.MouseDown += new HtmlElementEventHandler(Body_MouseDown);

							istage = 2;
						}

						break;
					}

					// Xero trust approval page
				case 2:
					{
						// An empty result means the pin-input field is not on this page, so the
						// stage stays at 2.
						string strPin = ScrapePin(this.webBrowser1.Document);
						if (!string.IsNullOrEmpty(strPin))
						{
							PinReturn = strPin;
							// Callers read PinReturn after the form has closed.
							this.Close();
						}
						break;
					}

			}
		}

		private void SingleOrg(HtmlDocument document)
		{
			HtmlElement elem = document.GetElementById("SelectedOrganisation");
			if (elem != null)
			{
				string organisationCode = elem.GetAttribute("value");
				if (organisationCode.Length > 0)
				{
					string prevOrganisationCode = this.tokenStore.GetClient(ClientGUID);
					// The page submits automatically only when its organisation matches the one
					// stored for ClientGUID. Otherwise the user submits, and Body_MouseDown
					// records the choice.
					if (organisationCode == prevOrganisationCode)
					{
						document.GetElementById("submit-button").InvokeMember("click");
					}
				}
			}
		}

		private void Body_MouseDown(object sender, HtmlElementEventArgs e)
		{
			MouseButtons eb = e.MouseButtonsPressed;
			if (eb == MouseButtons.Left)
			{
				if(!bSingle) // Old link
				{
					// A click inside the select list itself is ignored.
					if (this.webBrowser1.Document.ActiveElement.GetAttribute("id") != "organisation-select") 
					{
						
						HtmlElement elem = this.webBrowser1.Document.GetElementFromPoint(e.ClientMousePosition);
						if (elem != null)
						{
							// The organisation is saved before the click is passed on, so the next
							// login for this ClientGUID can select it automatically.
							if ("submit-button".Equals(elem.GetAttribute("id"), StringComparison.OrdinalIgnoreCase))
							{
								string id = this.webBrowser1.Document.GetElementById("organisation-select").GetAttribute("value");
								this.tokenStore.AddClient(id, ClientGUID);

								elem.InvokeMember("click");
							}
						}
					}
				}
				else // New link
				{
					HtmlElement elem = this.webBrowser1.Document.GetElementFromPoint(e.ClientMousePosition);
					if (elem != null)
					{
						if ("submit-button".Equals(elem.GetAttribute("id"), System.StringComparison.OrdinalIgnoreCase))
						{
							HtmlElement orgLabel = this.webBrowser1.Document.GetElementById("SelectedOrganisation");
							if (orgLabel != null)
							{
								string id = orgLabel.GetAttribute("value");
								this.tokenStore.AddClient(id, ClientGUID);

								elem.InvokeMember("click");
							}
						}
					}
				}
			}
		}

		private string ScrapePin(HtmlDocument document)
		{
			// The method returns an empty string when pin-input is missing.
			string strPin = "";

			try
			{
				HtmlElement elem = document.GetElementById("pin-input");
				if (elem != null)
				{
					strPin = elem.GetAttribute( "Value" );
				}
			}
			catch (Exception e)
			{
				Console.WriteLine(e);
				throw;
			}

			return strPin;
		}

		public string Navigate { get; set; }

		public string PinReturn { get; set; }

		public string UserEmail { get; set; }

		public string Password { get; set; }

		public string ClientGUID { get; set; }

		public void XeroNavigate()
		{
			this.webBrowser1.Navigate(Navigate);
		}

		#region Windows Form Designer generated code

		private bool bPress = false;
		private bool bSingle = false;
		private int istage = 0;
		/// <summary>
		/// Created in Show and keyed by ClientGUID.
		/// </summary>
		private OLEDBTokenStore tokenStore;

		private System.Windows.Forms.WebBrowser webBrowser1;

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmBrowser));
			this.webBrowser1 = new System.Windows.Forms.WebBrowser();
			this.SuspendLayout();
			// 
			// webBrowser1
			// 
			this.webBrowser1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.webBrowser1.Location = new System.Drawing.Point(0, 0);
			this.webBrowser1.MinimumSize = new System.Drawing.Size(20, 20);
			this.webBrowser1.Name = "webBrowser1";
			this.webBrowser1.ScriptErrorsSuppressed = true;
			this.webBrowser1.Size = new System.Drawing.Size(568, 481);
			this.webBrowser1.TabIndex = 0;
			this.webBrowser1.DocumentCompleted += new System.Windows.Forms.WebBrowserDocumentCompletedEventHandler(this.webBrowser1_DocumentCompleted);
			this.webBrowser1.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.KeyEnterPress);
			// 
			// FrmBrowser
			// 
			this.ClientSize = new System.Drawing.Size(568, 481);
			this.Controls.Add(this.webBrowser1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmBrowser";
			this.Shown += new System.EventHandler(this.Show);
			this.ResumeLayout(false);
		}
		#endregion

		private void SetCredentials(HtmlDocument document)
		{
			SetField(document, "userName", UserEmail);
			SetField(document, "Password", Password);
		}

		private void SetField(HtmlDocument document, string fieldName, string fieldValue)
		{
			try
			{
				HtmlElement elem = document.GetElementById(fieldName);
				if (elem != null)
				{
					elem.SetAttribute("value", fieldValue);
				}
			}
			catch (Exception e)
			{
				throw e;
			}
		}

		private void FindOrganisation(HtmlDocument document)
		{
			bool foundOrganisation = false;
			string tempOrganisation = "";

			try
			{
				if (document.GetElementById("organisation-select") != null)
				{
					// If no organisation is stored, nothing is selected and the user chooses.
					tempOrganisation = this.tokenStore.GetClient(ClientGUID);

					if (tempOrganisation != null)
					{
						var col = document.GetElementsByTagName("option");
						foreach (HtmlElement option in col)
						{
							// Both values are lowercased, so the match ignores case. For example,
							// "ABC" matches a stored "abc".
							if (option.GetAttribute("value").ToString().ToLower() == tempOrganisation.ToLower())
							{
								option.SetAttribute("selected", "selected");
								foundOrganisation = true;
								break;
							}
						}
					}
				}
			}
			catch (Exception e)
			{
				throw e;
			}

			// The form submits only after a match. Otherwise the page waits for the user.
			if (foundOrganisation)
			{
				document.GetElementById("submit-button").InvokeMember("click");
			}
		}

		private void LoginPress(HtmlDocument document)
		{
			try
			{
				HtmlElement SubmitButton = document.GetElementById("submitButton");
				HtmlElement UserName = document.GetElementById("userName");
				HtmlElement Password = document.GetElementById("Password");
				// bPress keeps the login from being submitted more than once.
				if ((SubmitButton != null & UserName != null & Password != null) && !bPress)
				{
					// Both fields must be non-empty, so an empty UserEmail or Password leaves the
					// login for the user to complete.
					if (UserName.GetAttribute("value").ToString().Length > 0 & Password.GetAttribute("value").ToString().Length > 0)
					{
                        SubmitButton.InvokeMember("click");
						bPress = true;
					}
				}
			}
			catch (Exception e)
			{
			  throw e;
			}
		}

		private void Show(object sender, EventArgs e)
		{
			// Until this runs, tokenStore is unset, and the organisation stages depend on it.
			tokenStore = new OLEDBTokenStore(ClientGUID);
		}

		private void KeyEnterPress(object sender, PreviewKeyDownEventArgs e)
		{
			if(e.KeyCode == Keys.Return)
			{
				// Pressing Enter anywhere except on the submit button saves the selected
				// organisation and clicks submit. This works only on the select-list page.
				if(this.webBrowser1.Document.ActiveElement.GetAttribute("id") != "submit-button")
				{
					HtmlElement elem = this.webBrowser1.Document.GetElementById("submit-button");
					HtmlElement elemOrg = this.webBrowser1.Document.GetElementById("organisation-select");
					if((elem != null) & (elemOrg != null))
					{
						string id = elemOrg.GetAttribute("value");
						this.tokenStore.AddClient(id, this.ClientGUID);

						elem.InvokeMember("click");
					}
				}
			}
    }
	}
}
