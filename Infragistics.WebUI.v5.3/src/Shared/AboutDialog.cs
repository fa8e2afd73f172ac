namespace Infragistics.WebUI.Shared
{
	using System;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Diagnostics;
	using Microsoft.Win32;
	using System.Reflection;

	/// <summary>
	/// Modal dialog that is typically used as an about dialog that will display information about
	/// the component as well as license information about the component.
	/// </summary>
	/// <remarks>
	/// <para class="body">
	/// This dialog is typically used as an 'About' dialog to display information 
	/// about the control. This information includes a description of what the
	/// license state is, what the license information is (for example, if the
	/// control is licensed, the license key will be displayed), and it will also
	/// include comments about licensing.
	/// </para>
	/// <seealso cref="UltraLicense"/>
	/// <seealso cref="ProductInfo"/>
	/// </remarks>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public sealed partial class AboutDialog : System.Windows.Forms.Form
	{
		private System.Windows.Forms.LinkLabel linkLabel1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button cmdOK;
		private System.Windows.Forms.Label lblProductName;
		private System.Windows.Forms.Label lblComponentName;
		private IUltraLicensedComponent licensedComponent;
		private System.Windows.Forms.Label lblProductKey;
		private System.Windows.Forms.Label lblUserName;
		private System.Windows.Forms.Label lblVersion;
		private System.Windows.Forms.Label lblStatus;
		private System.Windows.Forms.Label lblCompanyName;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Label lblExpirationDate;
		private System.Windows.Forms.Button cmdCxl;
		private System.Windows.Forms.Label lblCommentsTitle;
		private System.Windows.Forms.Label lblComment1Title;
		private System.Windows.Forms.Label lblComment2Title;
		private System.Windows.Forms.Label lblComment2Text;
		private System.Windows.Forms.Label lblComment3Text;
		private System.Windows.Forms.Label lblComment1Text;
		private System.Windows.Forms.Label lblComment3Title;
		private System.Windows.Forms.Label lblCommentsSummary;
		private System.Windows.Forms.Label lblComment1Bullet;
		private System.Windows.Forms.Label lblComment2Bullet;
		private System.Windows.Forms.Label lblComment3Bullet;
		private System.Windows.Forms.Label labelProductInformationHeader;
		private System.Windows.Forms.Label labelProductKeyHeader;
		private System.Windows.Forms.Label labelRegisteredToHeader;
		private System.Windows.Forms.Label labelVersionHeader;
		private System.Windows.Forms.Label labelStatusHeader;
		private System.Windows.Forms.Label labelExpirationHeader;
		private System.Windows.Forms.Label labelVisitUsAt;
		private System.Windows.Forms.Panel panelProductInformation;
		private System.Windows.Forms.Panel panelHeader;

		private System.Windows.Forms.LinkLabel linkLabelSecondary;
		private System.Windows.Forms.Label lblSecondaryLink;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private readonly string defaultInfragisticsURL = "http://www.product.example";
		private System.Windows.Forms.Timer fadeInTimer = null;

		/// <summary>
		/// Initializes a new instance of the <see cref="AboutDialog"/> class.
		/// </summary>
		/// <param name="licensedComponent">The component that will be described in the dialog box.</param>
		public AboutDialog(IUltraLicensedComponent licensedComponent)
		{
			this.licensedComponent = licensedComponent;
			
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

		/// <summary>
		/// Handles the <see cref="Button.Click"/> event for the Ok button.
		/// </summary>
		/// <param name="sender">The originator of the event</param>
		/// <param name="e">This event does not provide event data.</param>
		private void cmdOK_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		/// <summary>
		/// Handles the <see cref="LinkLabel.LinkClicked"/> event by 
		/// going to the URL specified in the link.
		/// </summary>
		/// <param name="sender">The originator of the event.</param>
		/// <param name="e">A <see cref="LinkLabelLinkClickedEventArgs"/> that
		/// contains information about the event.</param>
		private void linkLabel1_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// Neither the 'About' label, or its link is exposed to a client programmer so all we need to do is
			// show the link as visited, and then go to the appropriate web page.
			//
			this.linkLabel1.LinkVisited = true;
			System.Diagnostics.Process.Start(defaultInfragisticsURL);
		}

		/// <summary>
		/// Runs on load rather than in the constructor, so invalid components fail only when the
		/// dialog is shown; the key check and null licence both throw NotSupportedException.
		/// </summary>
		private void About_Load(object sender, System.EventArgs e)
		{
			// Sanity test
			//
			if (!DisposableObject.HasSamePublicKey(this.licensedComponent.GetType()))
				throw new NotSupportedException(SR.GetString("LE_NotSupportedException_0"));

			UltraLicense license = this.licensedComponent.License;
			if (license == null)
				throw new NotSupportedException(SR.GetString("LE_NotSupportedException_1"));

			// We want to let the component that is being displayed here be used by anything that wishes
			// to present a modal about dialog box.
			//
			Assembly asm = Assembly.GetAssembly(this.licensedComponent.GetType());
			// The version shown is that of the assembly containing the component's type, not this
			// dialog's assembly.
			this.lblVersion.Text = asm.GetName().Version.ToString();
			this.lblProductName.Text = license.ProductInfo.ProductName;
			this.lblComponentName.Text = license.ComponentName;
			this.Text = SR.GetString("AboutDialogDialogTitle", license.ComponentName);
			
			// Set up props
			SetProductInformationLiterals(license);
			SetupComments(license);
			// Must run after the two setters above, since hiding depends on header text and the
			// company label copies the user-name label's visibility after it is set.
			InitializeLiterals();

			// Set opacity to transparent and fade in
			this.Opacity = 0;
			this.FadeIn();

		}

		private void InitializeLiterals()
		{
			this.cmdOK.Text = SR.GetString("AboutDialogOkCaption");
			this.labelExpirationHeader.Text = SR.GetString("AboutDialogExpirationHeader");
			this.labelProductInformationHeader.Text = SR.GetString("AboutDialogProductInformationHeader");
			this.labelProductKeyHeader.Text = SR.GetString("AboutDialogProductKeyHeader");
			this.labelRegisteredToHeader.Text = SR.GetString("AboutDialogRegisteredToHeader");
			this.labelStatusHeader.Text = SR.GetString("AboutDialogStatusHeader");
			this.labelVersionHeader.Text = SR.GetString("AboutDialogVersionHeader");
			this.labelVisitUsAt.Text = SR.GetString("AboutDialogVisitUsAtHeader");

			this.lblSecondaryLink.Text = SR.GetString("AboutDialogLink2Header");
			this.linkLabelSecondary.Text = SR.GetString("AboutDialogLink2URLDisplayText");

			HideEmptyLabelControl(this.labelStatusHeader, this.lblStatus);
			HideEmptyLabelControl(this.labelVersionHeader, this.lblVersion);
			HideEmptyLabelControl(this.labelExpirationHeader, this.lblExpirationDate);
			HideEmptyLabelControl(this.labelProductKeyHeader, this.lblProductKey);
			HideEmptyLabelControl(this.labelRegisteredToHeader, this.lblUserName);

			HideEmptyLabelControl(this.lblSecondaryLink, this.linkLabelSecondary);

			// The company name is tied to the registered-to row so both hide together.
			lblCompanyName.Visible = lblUserName.Visible;
			
		}

		/// <summary>
		/// Only the header text is tested; an empty value under a non-empty header stays visible.
		/// </summary>
		private void HideEmptyLabelControl(Label labelHeader, Label labelValue)
		{
			string text = labelHeader.Text;
			if (text == null || text.Trim().Length == 0)
			{
				labelHeader.Visible = false;
				labelValue.Visible = false;
			}
		}

		private void FadeIn()
		{
			fadeInTimer = new Timer();
			fadeInTimer.Tick += new EventHandler(OnFadeInTimerTick);
			fadeInTimer.Interval = 100; // .1 sec
			fadeInTimer.Enabled = true;
		}

		private void OnFadeInTimerTick(object source, EventArgs e)
		{
			this.Opacity = this.Opacity + .15D;
			// Opacity is clamped at 1, so the check becomes true on the seventh tick, where the
			// timer is stopped, unhooked and disposed.
			if (this.Opacity >= 1D)
			{
				fadeInTimer.Enabled = false;
				this.fadeInTimer.Tick -= new EventHandler(OnFadeInTimerTick);
				this.fadeInTimer.Dispose();
			}
		}

		private void SetupComments(UltraLicense license)
		{
			switch (license.ProductInfo.Type)
			{
				case ProductType.WinFormsComponent:
				{
					lblCommentsTitle.Text = SR.GetString("AboutDialogWinFormsCommentsTitle");
					lblComment1Title.Text = SR.GetString("AboutDialogWinFormsCommentsTitle1");
					lblComment1Text.Text = SR.GetString("AboutDialogWinFormsCommentsBody1");
					lblComment2Title.Text = SR.GetString("AboutDialogWinFormsCommentsTitle2");
					
					lblComment2Text.Text = SR.GetString("AboutDialogWinFormsCommentsBody2");
					lblComment3Title.Text = SR.GetString("AboutDialogWinFormsCommentsTitle3");
					lblComment3Text.Text = SR.GetString("AboutDialogWinFormsCommentsBody3");
					lblCommentsSummary.Text = SR.GetString("AboutDialogWinFormsCommentsSummary");
					break;
				}
				case ProductType.WebFormsComponent:
				{
					lblCommentsTitle.Text = SR.GetString("AboutDialogWebFormsCommentsTitle");
					lblComment1Title.Text = SR.GetString("AboutDialogWebFormsCommentsTitle1");
					lblComment1Text.Text = SR.GetString("AboutDialogWebFormsCommentsBody1");
					lblComment2Title.Text = SR.GetString("AboutDialogWebFormsCommentsTitle2");
					
					lblComment2Text.Text = SR.GetString("AboutDialogWebFormsCommentsBody2");
					lblComment3Title.Text = SR.GetString("AboutDialogWebFormsCommentsTitle3");
					lblComment3Text.Text = SR.GetString("AboutDialogWebFormsCommentsBody3");
					lblCommentsSummary.Text = SR.GetString("AboutDialogWebFormsCommentsSummary");

					break;
				}
				// Any other product type leaves all comment labels at their designer text.
				default:
				{
					Debug.Assert(false, "Error: attempt to instantiate product about dialog with unexpected product type!");
					break;
				}
			}
		}

		private void SetProductInformationLiterals(UltraLicense license)
		{
			this.lblExpirationDate.Text = license.ProductInfo.Expiration;
			
			// Statuses not listed leave the status label unchanged; only Licensed and CDKeyValid
			// show the licence key.
			switch (license.ProductInfo.Status)
			{
				case LicenseStatus.ActivationGracePeriodExpired:
				{
					lblStatus.Text = SR.GetString("LDR_About_GraceExpired");
					break;
				}
				case LicenseStatus.ActivationGracePeriodValid:
				{
					lblStatus.Text = SR.GetString("LDR_About_InGrace");
					break;
				}
				case LicenseStatus.BetaExpired:
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionBetaExpired");
					break;
				}
				case LicenseStatus.BetaValid:
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionBeta");
					break;
				}
				case LicenseStatus.TrialExpired: 
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionTrialExpired");
					break;
				}
				case LicenseStatus.TrialValid: 
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionTrial");
					break;
				}
				case LicenseStatus.Licensed:
				case LicenseStatus.CDKeyValid:
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionLicensed");
					lblProductKey.Text = license.LicenseKey;
					break;
				}
				case LicenseStatus.Unchecked:
				case LicenseStatus.RegKeyNotFound:
				case LicenseStatus.CDKeyInvalid:
				{
					lblStatus.Text = SR.GetString("AboutDialogLicenseDescriptionUnknown");
					break;
				}
			}

			// A non-empty product key always replaces any licence key set above; an 18-character
			// key is split as 4-7-7, e.g. "ABCD1234567EFGHIJK" becomes "ABCD-1234567-EFGHIJK".
			if (license.ProductInfo.Key != null && license.ProductInfo.Key != String.Empty)
			{
				// Reformat-license.ProductInfo.Key to [4-7-7]
				if (license.ProductInfo.Key.Length != 18)
					this.lblProductKey.Text = license.ProductInfo.Key;
				else
					this.lblProductKey.Text = license.ProductInfo.Key.Substring(0, 4) + "-" + license.ProductInfo.Key.Substring(4, 7) + "-" + license.ProductInfo.Key.Substring(11, 7);
			}

			// Empty user or company names leave the labels at their prior text, which then drives
			// the hiding above.
			if (license.ProductInfo.UserName != null && license.ProductInfo.UserName != String.Empty)
			{
				this.lblUserName.Text = license.ProductInfo.UserName;
			}

			if (license.ProductInfo.CompanyName != null && license.ProductInfo.CompanyName != String.Empty)
			{
				this.lblCompanyName.Text = license.ProductInfo.CompanyName;
			}
		}

		private void AboutDialog_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// The drawing surface for some reason blows up at times, and I haven't been able to figure out why
			// It might have to do with SysColors, but I still don't know.  Here we are just going to redraw the
			// background paint every time we get a paint notification
			// 
			e.Graphics.FillRectangle(
				new LinearGradientBrush(
				this.DisplayRectangle, 
				Color.FromArgb(38, 57, 147), 
				Color.FromArgb(86, 124, 254),
				LinearGradientMode.Vertical),
				this.DisplayRectangle);
		}

		private void panel1_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
		
		}

		private void linkLabel1_MouseEnter(object sender, System.EventArgs e)
		{
			// Doing it more simply with LinkColors do no appear to work correctly
			//
			// Change colors on label when mouseEntered
			//
			linkLabel1.ForeColor = Color.FromArgb(255, 255, 255);
		}

		private void linkLabel1_MouseLeave(object sender, System.EventArgs e)
		{
			// Doing it more simply with LinkColors do no appear to work correctly
			//
			// Revert label back to orignial color when mouse leaves
			//
			linkLabel1.ForeColor = Color.FromArgb(0, 255, 255);				
		}

		private void panel2_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// The drawing surface for some reason blows up at times, and I haven't been able to figure out why
			// It might have to do with SysColors, but I still don't know.  Here we are just going to redraw the
			// background paint every time we get a paint notification
			// 
			e.Graphics.FillRectangle(
				new LinearGradientBrush(
				this.panelProductInformation.DisplayRectangle, 
				Color.FromArgb(38, 57, 147), 
				Color.FromArgb(86, 124, 254),
				LinearGradientMode.Vertical),
				this.panelProductInformation.DisplayRectangle);
		}

		private void lblComment1Title_MouseEnter(object sender, System.EventArgs e)
		{
			
			this.HighlightComment1(true);
		}

		private void lblComment1Title_MouseLeave(object sender, System.EventArgs e)
		{
			
			this.HighlightComment1(false);
		}

		/// <summary>
		/// Title, text and bullet change together so the whole comment block highlights as one; the
		/// bullet uses its back colour because it is drawn as a filled label.
		/// </summary>
		private void HighlightComment1(bool turnOn)
		{
			if (turnOn)
			{
				lblComment1Title.ForeColor = Color.Cyan;
				lblComment1Text.ForeColor = Color.Cyan;
				lblComment1Bullet.BackColor = Color.Cyan;
			} 
			else
			{
				lblComment1Title.ForeColor = Color.WhiteSmoke;
				lblComment1Text.ForeColor = Color.WhiteSmoke;
				lblComment1Bullet.BackColor = Color.WhiteSmoke;
			}
		}

		private void HighlightComment2(bool turnOn)
		{
			if (turnOn)
			{
				lblComment2Title.ForeColor = Color.Cyan;
				lblComment2Text.ForeColor = Color.Cyan;
				lblComment2Bullet.BackColor = Color.Cyan;
			} 
			else
			{
				lblComment2Title.ForeColor = Color.WhiteSmoke;
				lblComment2Text.ForeColor = Color.WhiteSmoke;
				lblComment2Bullet.BackColor = Color.WhiteSmoke;
			}
		}


		private void HighlightComment3(bool turnOn)
		{
			if (turnOn)
			{
				lblComment3Title.ForeColor = Color.Cyan;
				lblComment3Text.ForeColor = Color.Cyan;
				lblComment3Bullet.BackColor = Color.Cyan;
			} 
			else
			{
				lblComment3Title.ForeColor = Color.WhiteSmoke;
				lblComment3Text.ForeColor = Color.WhiteSmoke;
				lblComment3Bullet.BackColor = Color.WhiteSmoke;
			}
		}
		private void lblComment2Title_MouseEnter(object sender, System.EventArgs e)
		{
			this.HighlightComment2(true);
		}

		private void lblComment2Title_MouseLeave(object sender, System.EventArgs e)
		{
			this.HighlightComment2(false);
		}

		private void lblComment1Text_MouseEnter(object sender, System.EventArgs e)
		{
			this.HighlightComment1(true);
		}

		private void lblComment1Text_MouseLeave(object sender, System.EventArgs e)
		{
			this.HighlightComment1(false);
		}

		private void lblComment2Text_MouseEnter(object sender, System.EventArgs e)
		{
			this.HighlightComment2(true);
		}

		private void lblComment2Text_MouseLeave(object sender, System.EventArgs e)
		{
			this.HighlightComment2(false);
		}

		private void lblComment3Title_MouseEnter(object sender, System.EventArgs e)
		{
			this.HighlightComment3(true);
		}

		private void lblComment3Title_MouseLeave(object sender, System.EventArgs e)
		{
			this.HighlightComment3(false);
		}

		private void lblComment3Text_MouseEnter(object sender, System.EventArgs e)
		{
			this.HighlightComment3(true);
		}

		private void lblComment3Text_MouseLeave(object sender, System.EventArgs e)
		{
			this.HighlightComment3(false);
		}

		/// <summary>
		/// The links are chained left to right from the "visit us" label on each layout pass, with
		/// a 10-pixel gap before the secondary link header.
		/// </summary>
		private void AboutDialog_Layout(object sender, System.Windows.Forms.LayoutEventArgs e)
		{
			int top = this.labelVisitUsAt.Top;

			this.linkLabel1.Location = new Point(this.labelVisitUsAt.Right, top);
			this.lblSecondaryLink.Location = new Point(this.linkLabel1.Right + 10, top);
			this.linkLabelSecondary.Location = new Point(this.lblSecondaryLink.Right, top);
		}

		private void linkLabelSecondary_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			this.linkLabelSecondary.LinkVisited = true;
			// The secondary target comes from string resources, so changing it needs no code
			// change.
			System.Diagnostics.Process.Start(SR.GetString("AboutDialogLink2URL"));
		}

	}
}
