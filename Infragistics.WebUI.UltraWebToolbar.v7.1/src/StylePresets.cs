/*
 * A design-time Windows Forms dialog that restyles a toolbar reached through a RenderProps object,
 * using a preset the user picks from a list. InitializeComponent builds the list and two check
 * boxes, both checked, from resources. Load then unchecks AddItems if the toolbar already holds
 * items. Clicking the first button or double-clicking the list runs button1_Click, which resets
 * styles if asked, applies shared font, cursor and border settings, and then applies the matching
 * preset block. It closes with OK, or with Cancel when nothing is selected.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using System.Web.UI;
using System.Web.UI.WebControls;

using Infragistics.WebUI.Shared;
using Infragistics.WebUI.UltraWebToolbar;

using BorderStyle = System.Web.UI.WebControls.BorderStyle;
using Cursors = Infragistics.WebUI.Shared.Cursors;

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Design-time dialog that applies a named look to the toolbar held by RenderProps, optionally
	/// resetting earlier styles and adding sample items first.
	/// </summary>
	public class StylePresets : System.Windows.Forms.Form
	{
		/// <summary>
		/// Written only through the RenderProps setter; button1_Click changes the toolbar through
		/// rp.tbar and its style objects.
		/// </summary>
		RenderProps rp;
		/// <summary>
		/// Must be assigned before the dialog loads, because Load and button1_Click read rp without
		/// a null check.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		internal RenderProps RenderProps
		{
			set{rp = value;}
		}

		/// <summary>
		/// SelectedItem is cast to string in button1_Click, which holds because InitializeComponent
		/// fills the list only with resource strings.
		/// </summary>
		private System.Windows.Forms.ListBox Presets;
		/// <summary>
		/// Starts checked and is read only inside the preset branches, so a selection that matches
		/// no branch adds nothing.
		/// </summary>
		private System.Windows.Forms.CheckBox AddItems;
		/// <summary>
		/// Starts checked and gates the whole reset block at the top of button1_Click.
		/// </summary>
		private System.Windows.Forms.CheckBox ClearStyles;
		private System.Windows.Forms.Button button1;
		/// <summary>
		/// Has no Click handler; its DialogResult of Cancel closes a modally shown dialog without
		/// touching the toolbar.
		/// </summary>
		private System.Windows.Forms.Button button2;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Only builds the controls; rp stays null until the RenderProps setter runs.
		/// </summary>
		public StylePresets()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(StylePresets));
			this.Presets = new System.Windows.Forms.ListBox();
			this.button1 = new System.Windows.Forms.Button();
			this.button2 = new System.Windows.Forms.Button();
			this.AddItems = new System.Windows.Forms.CheckBox();
			this.ClearStyles = new System.Windows.Forms.CheckBox();
			this.SuspendLayout();
			// 
			// Presets
			// 
			this.Presets.AccessibleDescription = ((string)(resources.GetObject("Presets.AccessibleDescription")));
			this.Presets.AccessibleName = ((string)(resources.GetObject("Presets.AccessibleName")));
			this.Presets.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("Presets.Anchor")));
			this.Presets.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("Presets.BackgroundImage")));
			this.Presets.ColumnWidth = ((int)(resources.GetObject("Presets.ColumnWidth")));
			this.Presets.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("Presets.Dock")));
			this.Presets.Enabled = ((bool)(resources.GetObject("Presets.Enabled")));
			this.Presets.Font = ((System.Drawing.Font)(resources.GetObject("Presets.Font")));
			this.Presets.HorizontalExtent = ((int)(resources.GetObject("Presets.HorizontalExtent")));
			this.Presets.HorizontalScrollbar = ((bool)(resources.GetObject("Presets.HorizontalScrollbar")));
			this.Presets.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("Presets.ImeMode")));
			this.Presets.IntegralHeight = ((bool)(resources.GetObject("Presets.IntegralHeight")));
			this.Presets.ItemHeight = ((int)(resources.GetObject("Presets.ItemHeight")));
			this.Presets.Items.AddRange(new object[] {
														 resources.GetString("Presets.Items.Items"),
														 resources.GetString("Presets.Items.Items1"),
														 resources.GetString("Presets.Items.Items2"),
														 resources.GetString("Presets.Items.Items3"),
														 resources.GetString("Presets.Items.Items4")});
			this.Presets.Location = ((System.Drawing.Point)(resources.GetObject("Presets.Location")));
			this.Presets.Name = "Presets";
			this.Presets.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("Presets.RightToLeft")));
			this.Presets.ScrollAlwaysVisible = ((bool)(resources.GetObject("Presets.ScrollAlwaysVisible")));
			this.Presets.Size = ((System.Drawing.Size)(resources.GetObject("Presets.Size")));
			this.Presets.TabIndex = ((int)(resources.GetObject("Presets.TabIndex")));
			this.Presets.Visible = ((bool)(resources.GetObject("Presets.Visible")));
			this.Presets.DoubleClick += new System.EventHandler(this.Presets_DoubleClick);
			// 
			// button1
			// 
			this.button1.AccessibleDescription = ((string)(resources.GetObject("button1.AccessibleDescription")));
			this.button1.AccessibleName = ((string)(resources.GetObject("button1.AccessibleName")));
			this.button1.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("button1.Anchor")));
			this.button1.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("button1.BackgroundImage")));
			this.button1.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("button1.Dock")));
			this.button1.Enabled = ((bool)(resources.GetObject("button1.Enabled")));
			this.button1.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("button1.FlatStyle")));
			this.button1.Font = ((System.Drawing.Font)(resources.GetObject("button1.Font")));
			this.button1.Image = ((System.Drawing.Image)(resources.GetObject("button1.Image")));
			this.button1.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("button1.ImageAlign")));
			this.button1.ImageIndex = ((int)(resources.GetObject("button1.ImageIndex")));
			this.button1.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("button1.ImeMode")));
			this.button1.Location = ((System.Drawing.Point)(resources.GetObject("button1.Location")));
			this.button1.Name = "button1";
			this.button1.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("button1.RightToLeft")));
			this.button1.Size = ((System.Drawing.Size)(resources.GetObject("button1.Size")));
			this.button1.TabIndex = ((int)(resources.GetObject("button1.TabIndex")));
			this.button1.Text = resources.GetString("button1.Text");
			this.button1.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("button1.TextAlign")));
			this.button1.Visible = ((bool)(resources.GetObject("button1.Visible")));
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// button2
			// 
			this.button2.AccessibleDescription = ((string)(resources.GetObject("button2.AccessibleDescription")));
			this.button2.AccessibleName = ((string)(resources.GetObject("button2.AccessibleName")));
			this.button2.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("button2.Anchor")));
			this.button2.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("button2.BackgroundImage")));
			this.button2.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.button2.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("button2.Dock")));
			this.button2.Enabled = ((bool)(resources.GetObject("button2.Enabled")));
			this.button2.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("button2.FlatStyle")));
			this.button2.Font = ((System.Drawing.Font)(resources.GetObject("button2.Font")));
			this.button2.Image = ((System.Drawing.Image)(resources.GetObject("button2.Image")));
			this.button2.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("button2.ImageAlign")));
			this.button2.ImageIndex = ((int)(resources.GetObject("button2.ImageIndex")));
			this.button2.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("button2.ImeMode")));
			this.button2.Location = ((System.Drawing.Point)(resources.GetObject("button2.Location")));
			this.button2.Name = "button2";
			this.button2.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("button2.RightToLeft")));
			this.button2.Size = ((System.Drawing.Size)(resources.GetObject("button2.Size")));
			this.button2.TabIndex = ((int)(resources.GetObject("button2.TabIndex")));
			this.button2.Text = resources.GetString("button2.Text");
			this.button2.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("button2.TextAlign")));
			this.button2.Visible = ((bool)(resources.GetObject("button2.Visible")));
			// 
			// AddItems
			// 
			this.AddItems.AccessibleDescription = ((string)(resources.GetObject("AddItems.AccessibleDescription")));
			this.AddItems.AccessibleName = ((string)(resources.GetObject("AddItems.AccessibleName")));
			this.AddItems.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("AddItems.Anchor")));
			this.AddItems.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("AddItems.Appearance")));
			this.AddItems.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("AddItems.BackgroundImage")));
			this.AddItems.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("AddItems.CheckAlign")));
			this.AddItems.Checked = true;
			this.AddItems.CheckState = System.Windows.Forms.CheckState.Checked;
			this.AddItems.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("AddItems.Dock")));
			this.AddItems.Enabled = ((bool)(resources.GetObject("AddItems.Enabled")));
			this.AddItems.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("AddItems.FlatStyle")));
			this.AddItems.Font = ((System.Drawing.Font)(resources.GetObject("AddItems.Font")));
			this.AddItems.Image = ((System.Drawing.Image)(resources.GetObject("AddItems.Image")));
			this.AddItems.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("AddItems.ImageAlign")));
			this.AddItems.ImageIndex = ((int)(resources.GetObject("AddItems.ImageIndex")));
			this.AddItems.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("AddItems.ImeMode")));
			this.AddItems.Location = ((System.Drawing.Point)(resources.GetObject("AddItems.Location")));
			this.AddItems.Name = "AddItems";
			this.AddItems.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("AddItems.RightToLeft")));
			this.AddItems.Size = ((System.Drawing.Size)(resources.GetObject("AddItems.Size")));
			this.AddItems.TabIndex = ((int)(resources.GetObject("AddItems.TabIndex")));
			this.AddItems.Text = resources.GetString("AddItems.Text");
			this.AddItems.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("AddItems.TextAlign")));
			this.AddItems.Visible = ((bool)(resources.GetObject("AddItems.Visible")));
			// 
			// ClearStyles
			// 
			this.ClearStyles.AccessibleDescription = ((string)(resources.GetObject("ClearStyles.AccessibleDescription")));
			this.ClearStyles.AccessibleName = ((string)(resources.GetObject("ClearStyles.AccessibleName")));
			this.ClearStyles.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("ClearStyles.Anchor")));
			this.ClearStyles.Appearance = ((System.Windows.Forms.Appearance)(resources.GetObject("ClearStyles.Appearance")));
			this.ClearStyles.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("ClearStyles.BackgroundImage")));
			this.ClearStyles.CheckAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("ClearStyles.CheckAlign")));
			this.ClearStyles.Checked = true;
			this.ClearStyles.CheckState = System.Windows.Forms.CheckState.Checked;
			this.ClearStyles.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("ClearStyles.Dock")));
			this.ClearStyles.Enabled = ((bool)(resources.GetObject("ClearStyles.Enabled")));
			this.ClearStyles.FlatStyle = ((System.Windows.Forms.FlatStyle)(resources.GetObject("ClearStyles.FlatStyle")));
			this.ClearStyles.Font = ((System.Drawing.Font)(resources.GetObject("ClearStyles.Font")));
			this.ClearStyles.Image = ((System.Drawing.Image)(resources.GetObject("ClearStyles.Image")));
			this.ClearStyles.ImageAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("ClearStyles.ImageAlign")));
			this.ClearStyles.ImageIndex = ((int)(resources.GetObject("ClearStyles.ImageIndex")));
			this.ClearStyles.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("ClearStyles.ImeMode")));
			this.ClearStyles.Location = ((System.Drawing.Point)(resources.GetObject("ClearStyles.Location")));
			this.ClearStyles.Name = "ClearStyles";
			this.ClearStyles.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("ClearStyles.RightToLeft")));
			this.ClearStyles.Size = ((System.Drawing.Size)(resources.GetObject("ClearStyles.Size")));
			this.ClearStyles.TabIndex = ((int)(resources.GetObject("ClearStyles.TabIndex")));
			this.ClearStyles.Text = resources.GetString("ClearStyles.Text");
			this.ClearStyles.TextAlign = ((System.Drawing.ContentAlignment)(resources.GetObject("ClearStyles.TextAlign")));
			this.ClearStyles.Visible = ((bool)(resources.GetObject("ClearStyles.Visible")));
			// 
			// StylePresets
			// 
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.Anchor = ((System.Windows.Forms.AnchorStyles)(resources.GetObject("$this.Anchor")));
			this.AutoScaleBaseSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScaleBaseSize")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.ClientSize = ((System.Drawing.Size)(resources.GetObject("$this.ClientSize")));
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.ClearStyles,
																		  this.AddItems,
																		  this.button2,
																		  this.button1,
																		  this.Presets});
			this.Dock = ((System.Windows.Forms.DockStyle)(resources.GetObject("$this.Dock")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.MaximumSize = ((System.Drawing.Size)(resources.GetObject("$this.MaximumSize")));
			this.MinimumSize = ((System.Drawing.Size)(resources.GetObject("$this.MinimumSize")));
			this.Name = "StylePresets";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(resources.GetObject("$this.StartPosition")));
			this.Text = resources.GetString("$this.Text");
			this.Visible = ((bool)(resources.GetObject("$this.Visible")));
			this.Load += new System.EventHandler(this.StylePresets_Load);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Works in a fixed order: a null check, the optional reset, the shared settings, one
		/// preset block and then closing as OK. The preset block comes last so it can override
		/// anything the earlier steps set.
		/// </summary>
		private void button1_Click(object sender, System.EventArgs e)
		{
			// SelectedItem is null when no entry is selected, and casting null to string gives
			// null, which the next check catches.
			string preset				= (string)Presets.SelectedItem;

			// With nothing selected, the dialog closes as Cancel and the toolbar is left
			// untouched.
			if(preset == null)
			{
				DialogResult = DialogResult.Cancel;
				this.Close();
				return;
			}

			// Code to remove all previous style changes
			if(ClearStyles.Checked)
			{
				// The styles held directly on rp are reset before the toolbar's own ControlStyle
				// and the per-item styles.
				this.rp.HoverStyle.Reset();
				this.rp.DefaultStyle.Reset();
				this.rp.SelectedStyle.Reset();

				// The background images are cleared explicitly, not left to the Reset calls alone,
				// so a previous Office preset leaves no image behind.
				rp.tbar.MovableImage		= null;

				rp.tbar.ControlStyle.BackgroundImage = null;
				rp.tbar.DefaultStyle.BackgroundImage = null;
				rp.tbar.ControlStyle.Reset();

				// The type checks are separate ifs rather than an else chain, so an item that
				// matches none of the listed types is skipped without error.
				for(int i = 0; i < rp.tbar.Items.Count; i ++)
				{
					Object obj			= rp.tbar.Items[i];
					if(obj is TBarButton)
					{
						TBarButton tb	= (TBarButton)obj;
						tb.DefaultStyle.Reset();
						tb.HoverStyle.Reset();
						tb.SelectedStyle.Reset();
					}
					if(obj is TBarButton)
					{
						TBarButton tb	= (TBarButton)obj;
						tb.DefaultStyle.Reset();
						tb.HoverStyle.Reset();
						tb.SelectedStyle.Reset();
					}

					// Only group members are reset here; the group object itself gets no style
					// reset.
					if(obj is TBButtonGroup)
					{
						TBButtonGroup tbg	= (TBButtonGroup)obj;
						for(int j = 0; j < tbg.Buttons.Count; j ++)
						{
							Object obj2			= tbg.Buttons[j];
							// Group members are cast without a type check, so every entry in
							// Buttons must be a TBarButton.
							TBarButton tb		= (TBarButton)obj2;
							tb.DefaultStyle.Reset();
							tb.HoverStyle.Reset();
							tb.SelectedStyle.Reset();
						}
					}

					// Labels have only their DefaultStyle reset; no hover or selected style is
					// touched for them.
					if(obj is TBLabel)
					{
						TBLabel tb	= (TBLabel)obj;
						tb.DefaultStyle.Reset();
					}

					if(obj is TBSeparator)
					{
						TBSeparator tb	= (TBSeparator)obj;
					}
				}
			}

			// These shared settings run for every preset, after any clearing and before the preset
			// block. Later assignments win, so a preset can override them, as Web Style 1 does by
			// setting its borders to None.
			rp.tbar.ControlStyle.Font.Name = "Arial";
			// FontUnit parses the text "9pt" into a 9-point size, so every preset starts from 9pt
			// Arial.
			rp.tbar.ControlStyle.Font.Size = new FontUnit("9pt");

			rp.tbar.SelectedStyle.Cursor  = Cursors.Default;
			// Inset here and Outset for hover at the later line give sunken and raised borders,
			// unless a preset replaces them.
			this.rp.tbar.SelectedStyle.BorderStyle		= BorderStyle.Inset;

			this.rp.defaultStyle.BorderColor = SystemColors.Menu;
			this.rp.defaultStyle.BorderWidth = Unit.Pixel(1);
			this.rp.defaultStyle.BorderStyle = BorderStyle.Solid;

			this.rp.tbar.HoverStyle.Cursor				= Cursors.Default;
			this.rp.tbar.HoverStyle.BorderStyle			= BorderStyle.Outset;

			// Matching uses the exact list text, which comes from resources. A list entry that
			// differs from these literals matches no branch, yet the shared settings above still
			// apply and the dialog returns OK.
			if(preset == "Windows 2000 Style")
			{

				// The default item border color matches the bar's back color, 192,192,192, so
				// resting item borders blend into the bar.
				rp.tbar.ControlStyle.BorderStyle = BorderStyle.Groove;
				// The int converts to a Unit in pixels, so this is a 2-pixel groove.
				rp.tbar.ControlStyle.BorderWidth = 2;
				rp.tbar.ControlStyle.BackColor = Color.FromArgb(192,192,192);

				rp.tbar.DefaultStyle.BorderColor = Color.FromArgb(192,192,192);

				rp.tbar.TextAlign			= Shared.TextAlign.Left;
				rp.tbar.ItemWidthDefault	= 80;

				if(AddItems.Checked)
				{
					// Four plain buttons are appended after any existing items when AddItems is
					// still checked.
					rp.tbar.Items.AddButton("Button1");
					rp.tbar.Items.AddButton("Button2");
					rp.tbar.Items.AddButton("Button3");
					rp.tbar.Items.AddButton("Button4");
				}
			}
			
			else if(preset == "Windows XP Style 1")
			{
				// This branch replaces the shared Inset and Outset with solid 1-pixel navy borders
				// on both selected and hover, because these assignments run later.
				rp.tbar.ControlStyle.BorderStyle = BorderStyle.Solid;
				rp.tbar.ControlStyle.BorderWidth = 1;
				rp.tbar.ControlStyle.BackColor = Color.BlanchedAlmond;

				rp.tbar.DefaultStyle.BorderColor = Color.BlanchedAlmond;

				rp.tbar.TextAlign			= Shared.TextAlign.Left;
				rp.tbar.ItemWidthDefault	= 80;

				rp.tbar.SelectedStyle.BackColor = Color.Gainsboro;
				rp.tbar.SelectedStyle.BorderStyle		= BorderStyle.Solid;
				// A literal string is assigned here, unlike the reset block, which assigns null to
				// background images.
				rp.tbar.SelectedStyle.BackgroundImage = "none";
				rp.tbar.SelectedStyle.BorderColor		= Color.Navy;
				rp.tbar.SelectedStyle.BorderWidth		= 1;

				rp.tbar.HoverStyle.BackColor = Color.LightBlue;
				rp.tbar.HoverStyle.BorderStyle			= BorderStyle.Solid;
				rp.tbar.HoverStyle.BackgroundImage = "none";
				rp.tbar.HoverStyle.BorderColor				= Color.Navy;
				rp.tbar.HoverStyle.BorderWidth			= 1;

				if(AddItems.Checked)
				{
					rp.tbar.Items.AddButton("Button1");
					rp.tbar.Items.AddButton("Button2");
					rp.tbar.Items.AddButton("Button3");
					rp.tbar.Items.AddButton("Button4");
				}
			}

			else if(preset == "Web Style 1")
			{
				rp.tbar.ControlStyle.BorderStyle	= BorderStyle.Solid;
				rp.tbar.ControlStyle.BorderColor	= Color.DarkBlue;
				rp.tbar.ControlStyle.BorderWidth	= 0;
				rp.tbar.ItemSpacing					= 1;
				rp.tbar.ItemPadding					= 1;

				rp.tbar.ControlStyle.BackColor		= Color.DarkBlue;

				rp.tbar.DefaultStyle.ForeColor		= Color.White;
				rp.tbar.DefaultStyle.Font.Bold		= true;
				rp.tbar.DefaultStyle.BorderStyle	= BorderStyle.None;

				rp.tbar.HoverStyle.BorderStyle		= BorderStyle.None;
				rp.tbar.SelectedStyle.BorderStyle	= BorderStyle.None;

				rp.tbar.SelectedStyle.ForeColor		= Color.Yellow;
				rp.tbar.HoverStyle.ForeColor		= Color.Gold;

				rp.tbar.TextAlign					= Shared.TextAlign.Center;
				rp.tbar.ItemWidthDefault			= 80;

				// The int converts to a Unit, which gives a 22-pixel tall bar.
				rp.tbar.ControlStyle.Height			= 22;

				if(AddItems.Checked)
				{
					// Separators wrap each button, so four buttons produce nine items in the order
					// S B S B S B S B S.
					rp.tbar.Items.AddSeparator();
					rp.tbar.Items.AddButton("Button1");
					rp.tbar.Items.AddSeparator();
					rp.tbar.Items.AddButton("Button2");
					rp.tbar.Items.AddSeparator();
					rp.tbar.Items.AddButton("Button3");
					rp.tbar.Items.AddSeparator();
					rp.tbar.Items.AddButton("Button4");
					rp.tbar.Items.AddSeparator();
				}
			}

			else if(preset == "Office 2003 - Windows 2000")
			{
				// Zero spacing, zero padding and a zero default border width leave only the
				// background image and the hover and selected borders visible.
				rp.tbar.ControlStyle.BorderStyle	= BorderStyle.None;

				rp.tbar.ItemSpacing					= 0;
				rp.tbar.ItemPadding					= 0;
				rp.tbar.TextAlign					= Shared.TextAlign.Left;

				rp.tbar.ControlStyle.BackColor		= Color.White;
				rp.tbar.DefaultStyle.BorderWidth	= 0;

				// Movable is set together with MovableImage; the reset block clears only the
				// image.
				rp.tbar.Movable						= true;
				// These are root-relative web paths that the browser resolves on the site at run
				// time, not files on the design machine.
				rp.tbar.MovableImage				= "/ig_common/images/ig_tb_move03.gif";

				rp.tbar.ControlStyle.BackgroundImage = "/ig_common/images/ig_tb_back03.gif";
				rp.tbar.DefaultStyle.BackgroundImage = "/ig_common/images/ig_tb_back03.gif";

				rp.tbar.HoverStyle.BackColor = Color.LightBlue;
				rp.tbar.HoverStyle.BorderStyle			= BorderStyle.Solid;
				rp.tbar.HoverStyle.BackgroundImage = "none";
				rp.tbar.HoverStyle.BorderColor				= Color.Navy;
				rp.tbar.HoverStyle.BorderWidth			= 1;

				rp.tbar.SelectedStyle.BackColor = Color.Gainsboro;
				rp.tbar.SelectedStyle.BorderStyle		= BorderStyle.Solid;
				rp.tbar.SelectedStyle.BackgroundImage = "none";
				rp.tbar.SelectedStyle.BorderColor		= Color.Navy;
				rp.tbar.SelectedStyle.BorderWidth		= 1;

				rp.tbar.ControlStyle.Height			= 22;
				rp.tbar.ItemWidthDefault			= 80;

				if(AddItems.Checked)
				{
					// Adds four items: two plain buttons, then two that become toggles just after
					// they are added.
					rp.tbar.Items.AddButton("Button1");
					rp.tbar.Items.AddButton("Button2");
					// Each toggle is cast at the last index, where it was just added, so any
					// existing items are left alone.
					rp.tbar.Items.AddButton("Toggle3");
					((TBarButton)rp.tbar.Items[rp.tbar.Items.Count - 1]).ToggleButton = true;
					rp.tbar.Items.AddButton("Toggle4");
					((TBarButton)rp.tbar.Items[rp.tbar.Items.Count - 1]).ToggleButton = true;
				}
			}

			else if(preset == "Office 2003 - Windows XP")
			{
				// Same as the previous Office branch except for the background image and the
				// DarkOrange hover color; Height is set earlier here, which makes no difference
				// because nothing between reads it.
				rp.tbar.ControlStyle.BorderStyle	= BorderStyle.None;
				rp.tbar.ControlStyle.Height			= 22;

				rp.tbar.ItemSpacing					= 0;
				rp.tbar.ItemPadding					= 0;
				rp.tbar.TextAlign					= Shared.TextAlign.Left;

				rp.tbar.ControlStyle.BackColor		= Color.White;
				rp.tbar.DefaultStyle.BorderWidth	= 0;

				rp.tbar.Movable						= true;
				rp.tbar.MovableImage				= "/ig_common/images/ig_tb_move03.gif";

				rp.tbar.ControlStyle.BackgroundImage = "/ig_common/images/blueexplorer.gif";
				rp.tbar.DefaultStyle.BackgroundImage = "/ig_common/images/blueexplorer.gif";

				rp.tbar.HoverStyle.BackColor = Color.DarkOrange;
				rp.tbar.HoverStyle.BorderStyle			= BorderStyle.Solid;
				rp.tbar.HoverStyle.BackgroundImage = "none";
				rp.tbar.HoverStyle.BorderColor				= Color.Navy;
				rp.tbar.HoverStyle.BorderWidth			= 1;

				rp.tbar.SelectedStyle.BackColor = Color.Gainsboro;
				rp.tbar.SelectedStyle.BorderStyle		= BorderStyle.Solid;
				rp.tbar.SelectedStyle.BackgroundImage = "none";
				rp.tbar.SelectedStyle.BorderColor		= Color.Navy;
				rp.tbar.SelectedStyle.BorderWidth		= 1;

				rp.tbar.ItemWidthDefault			= 80;

				if(AddItems.Checked)
				{
					rp.tbar.Items.AddButton("Button1");
					rp.tbar.Items.AddButton("Button2");

					// As above, each toggle is cast at the last index, where it was just
					// added.
					rp.tbar.Items.AddButton("Toggle3");
					((TBarButton)rp.tbar.Items[rp.tbar.Items.Count - 1]).ToggleButton = true;
					
					rp.tbar.Items.AddButton("Toggle4");
					((TBarButton)rp.tbar.Items[rp.tbar.Items.Count - 1]).ToggleButton = true;
				}
			}

			// The toolbar has already been changed at this point. The result only tells the caller
			// that a preset was applied.
			this.DialogResult	= DialogResult.OK;
			this.Close();
		}

		private void Presets_DoubleClick(object sender, System.EventArgs e)
		{
			// Double-clicking applies the selection the same way OK does. A double-click with no
			// item selected closes the dialog as Cancel.
			button1_Click(sender, e);
		}

		/// <summary>
		/// Runs when the form first loads, so RenderProps must be set before the dialog is shown;
		/// the user can still recheck AddItems afterwards.
		/// </summary>
		private void StylePresets_Load(object sender, System.EventArgs e)
		{
			// Sample items are added by default only to an empty toolbar, which keeps existing
			// items intact.
			if(rp.Items.Count > 0)
				AddItems.Checked			= false;
		}
	}
}
