/*
 * Shows a small always-on-top tool window for picking a font family, a size and bold, italic,
 * underline and strikeout styles on behalf of an owning image editor form. The constructor builds
 * the controls, fills both drop-downs, wires handlers in a set order and then loads an initial
 * Font. After that, every change runs allControls_ValueChanged, which checks the size text and,
 * unless suspendNotifications is set, calls TextToolbar_OnFontChanged on the owner. The owner
 * reads the result back through FontName, FontSize and FontStyle. Each style toggle is kept in
 * three places that must agree: the button's bool Tag, its darker back color and a bit in
 * fontStyle.
 */
#region Using directives

using System;
using System.Drawing;
using System.Collections;
using System.Drawing.Text;
using System.ComponentModel;
using System.Windows.Forms;

#endregion Using directives

namespace Infragistics.Win
{
	/// <summary>
    /// The frmTextToolbar form. This form provides an interface for selecting fonts,
    /// sizes, styles, and colors.
	/// </summary>
	internal class frmTextToolbar : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;

        /// <summary>
        /// The form notified on every accepted change; the constructor rejects null, so
        /// allControls_ValueChanged can call it without a check.
        /// </summary>
        private Infragistics.Win.UltraImageEditor.frmImageEditor owningImageEditorForm = null;
        private System.Windows.Forms.ComboBox cboFontNames;
        private System.Windows.Forms.ComboBox cboFontSize;
        private System.Windows.Forms.Button cmdBold;
        private System.Windows.Forms.Button cmdItalic;
        private System.Windows.Forms.Button cmdUnderline;
        private System.Windows.Forms.Button cmdStrikeout;
        private System.Windows.Forms.ToolTip toolTip1;

        /// <summary>
        /// The combined style flags the buttons have toggled; the FontStyle getter may rewrite this
        /// field to a style the current family supports.
        /// </summary>
        private System.Drawing.FontStyle fontStyle = System.Drawing.FontStyle.Regular;
        /// <summary>
        /// Also used as the starting selection when the names drop-down is filled, before
        /// InitializeFromFont replaces it.
        /// </summary>
        private string fontName = "Microsoft Sans Serif";
        /// <summary>
        /// The last size text that passed Validating; invalid entries are reset to this text.
        /// </summary>
        private string lastFontSize = "8";
        /// <summary>
        /// True only while InitializeFromFont runs, so loading a font updates the controls without
        /// reporting a change to the owner.
        /// </summary>
        private bool suspendNotifications = false;

		/// <summary>
		/// Create an instance of UltraToolbarForm.
		/// </summary>
        internal frmTextToolbar(Infragistics.Win.UltraImageEditor.frmImageEditor imageEditorForm, System.Drawing.Font initialFont)
		{
            if (imageEditorForm == null)
            {
                throw new System.Exception("Must provide an frmImageEditor instance to frmTextToolbar constructor.");
            }

            if (initialFont == null)
            {
                throw new System.Exception("Must provide a Font to frmTextToolbar constructor.");
            }

			// Assigned before any handler is attached, because allControls_ValueChanged
			// dereferences it.
			owningImageEditorForm = imageEditorForm;

			InitializeComponent();
            this.Text = Shared.SR.GetString("frmTextToolbar_Text");

            // Initialize tags.
            this.cmdBold.Tag = false;
            // cmdFontStyle_Click casts Tag to bool and ignores a button whose Tag is null, so
            // every style button must start with a bool.
            this.cmdItalic.Tag = false;
            this.cmdUnderline.Tag = false;
            this.cmdStrikeout.Tag = false;

            // Add event handlers.
            this.cmdBold.Click += new EventHandler(this.cmdFontStyle_Click);
            this.cmdItalic.Click += new EventHandler(this.cmdFontStyle_Click);
            this.cmdUnderline.Click += new EventHandler(this.cmdFontStyle_Click);
            this.cmdStrikeout.Click += new EventHandler(this.cmdFontStyle_Click);
            // Attached before allControls_ValueChanged, so fontName and the enabled buttons are
            // already updated when the owner is told of a name change; multicast handlers run in
            // the order they were added.
            this.cboFontNames.SelectedIndexChanged += new EventHandler(cboFontNames_SelectedIndexChanged);

            this.cboFontSize.KeyDown += new KeyEventHandler(this.cboFontSize_KeyDown);
            // Validating cancels focus loss on unparsable text, which keeps the user in the size
            // box until it is fixed.
            this.cboFontSize.Validating += new CancelEventHandler(this.cboFontSize_Validating);

            // Add tooltips
            this.toolTip1.SetToolTip(this.cmdBold, Shared.SR.GetString("frmTextToolbar_cmdBold_ToolTipText"));
            this.toolTip1.SetToolTip(this.cmdItalic, Shared.SR.GetString("frmTextToolbar_cmdItalic_ToolTipText"));
            this.toolTip1.SetToolTip(this.cmdUnderline, Shared.SR.GetString("frmTextToolbar_cmdUnderline_ToolTipText"));
            this.toolTip1.SetToolTip(this.cmdStrikeout, Shared.SR.GetString("frmTextToolbar_cmdStrikeout_ToolTipText"));

            // Populate dropdowns.
            this.PopulateFontNamesDropdown();
            // The drop-downs are filled before the change handlers below are attached, so
            // selecting the starting font name here does not notify the owner.
            this.PopulateFontSizeDropdown();

            //
            // Add event handlers for all the controls, so when the user changes a value, we
            // call into the frmImageEditor to tell it about the value change.
            // 
            this.cboFontNames.SelectedIndexChanged += new System.EventHandler(allControls_ValueChanged);
            // TextChanged fires for each keystroke, so partial entries such as an empty box are
            // checked and rejected one by one.
            this.cboFontSize.TextChanged += new System.EventHandler(allControls_ValueChanged);
            this.cmdBold.Click += new System.EventHandler(allControls_ValueChanged);
            this.cmdItalic.Click += new System.EventHandler(allControls_ValueChanged);
            this.cmdUnderline.Click += new System.EventHandler(allControls_ValueChanged);
            this.cmdStrikeout.Click += new System.EventHandler(allControls_ValueChanged);

            // Runs last, with every handler in place, and relies on suspendNotifications to keep
            // the owner from being notified.
            this.InitializeFromFont(initialFont);
		}


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
            if (disposing)
			{
				// components owns the ToolTip created in InitializeComponent, so disposing it also
				// releases the tooltip.
				if (this.components != null)
				{
					this.components.Dispose();
				}
			}

			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.cboFontNames = new System.Windows.Forms.ComboBox();
            this.cboFontSize = new System.Windows.Forms.ComboBox();
            this.cmdBold = new System.Windows.Forms.Button();
            this.cmdItalic = new System.Windows.Forms.Button();
            this.cmdUnderline = new System.Windows.Forms.Button();
            this.cmdStrikeout = new System.Windows.Forms.Button();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.SuspendLayout();
            // 
            // cboFontNames
            // 
            this.cboFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboFontNames.Location = new System.Drawing.Point(8, 8);
            this.cboFontNames.Name = "cboFontNames";
            this.cboFontNames.Size = new System.Drawing.Size(165, 21);
            this.cboFontNames.TabIndex = 0;
            // 
            // cboFontSize
            // 
            this.cboFontSize.Location = new System.Drawing.Point(176, 8);
            this.cboFontSize.Name = "cboFontSize";
            this.cboFontSize.Size = new System.Drawing.Size(53, 21);
            this.cboFontSize.TabIndex = 1;
            this.cboFontSize.Text = "8";
            // 
            // cmdBold
            // 
            this.cmdBold.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdBold.Font = new System.Drawing.Font("Bookman Old Style", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdBold.Location = new System.Drawing.Point(236, 8);
            this.cmdBold.Name = "cmdBold";
            this.cmdBold.Size = new System.Drawing.Size(21, 21);
            this.cmdBold.TabIndex = 2;
            this.cmdBold.Text = "B";
            // 
            // cmdItalic
            // 
            this.cmdItalic.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdItalic.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdItalic.Location = new System.Drawing.Point(262, 8);
            this.cmdItalic.Name = "cmdItalic";
            this.cmdItalic.Size = new System.Drawing.Size(21, 21);
            this.cmdItalic.TabIndex = 3;
            this.cmdItalic.Text = "I";
            // 
            // cmdUnderline
            // 
            this.cmdUnderline.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdUnderline.Font = new System.Drawing.Font("Times New Roman", 10F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdUnderline.Location = new System.Drawing.Point(288, 8);
            this.cmdUnderline.Name = "cmdUnderline";
            this.cmdUnderline.Size = new System.Drawing.Size(21, 21);
            this.cmdUnderline.TabIndex = 4;
            this.cmdUnderline.Text = "U";
            // 
            // cmdStrikeout
            // 
            this.cmdStrikeout.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.cmdStrikeout.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdStrikeout.Location = new System.Drawing.Point(315, 8);
            this.cmdStrikeout.Name = "cmdStrikeout";
            this.cmdStrikeout.Size = new System.Drawing.Size(21, 21);
            this.cmdStrikeout.TabIndex = 5;
            this.cmdStrikeout.Text = "S";
            // 
            // frmTextToolbar
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(346, 40);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.cmdStrikeout,
                                                                          this.cmdUnderline,
                                                                          this.cmdItalic,
                                                                          this.cmdBold,
                                                                          this.cboFontSize,
                                                                          this.cboFontNames});
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "frmTextToolbar";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "Fonts";
            this.TopMost = true;
            this.ResumeLayout(false);

        }

        #region Event Handlers

        private void cmdFontStyle_Click(object sender, System.EventArgs e)
        {
            Button b = sender as Button;
            if (b != null && b.Tag != null)
            {
                // The Tag holds the state before this click; flipping it gives the new state,
                // which drives both the back color and the style bit.
                bool toggled = (bool)b.Tag;
                toggled = !toggled;

                // ControlDark marks a pressed toggle and Control a released one;
                // InitializeFromFont and the FontStyle getter use the same convention.
                if (toggled)
                {
                    b.BackColor = System.Drawing.SystemColors.ControlDark;
                }
                else
                {
                    b.BackColor = System.Drawing.SystemColors.Control;
                }

                // Now toggle the font
                if (toggled)
                {
                    // Setting a bit with OR and clearing it with AND NOT leaves the other style
                    // bits unchanged; for example, Bold|Italic with Italic released becomes Bold.
                    if (b == this.cmdBold)
                    {
                        fontStyle |= System.Drawing.FontStyle.Bold;
                    }
                    else if (b == this.cmdItalic)
                    {
                        fontStyle |= System.Drawing.FontStyle.Italic;
                    }
                    else if (b == this.cmdUnderline)
                    {
                        fontStyle |= System.Drawing.FontStyle.Underline;
                    }
                    else if (b == this.cmdStrikeout)
                    {
                        fontStyle |= System.Drawing.FontStyle.Strikeout;
                    }
                }
                else
                {
                    if (b == this.cmdBold)
                    {
                        fontStyle &= ~System.Drawing.FontStyle.Bold;
                    }
                    else if (b == this.cmdItalic)
                    {
                        fontStyle &= ~System.Drawing.FontStyle.Italic;
                    }
                    else if (b == this.cmdUnderline)
                    {
                        fontStyle &= ~System.Drawing.FontStyle.Underline;
                    }
                    else if (b == this.cmdStrikeout)
                    {
                        fontStyle &= ~System.Drawing.FontStyle.Strikeout;
                    }
                }

                // Store the button state as a tag for use next time. 
                b.Tag = toggled;
            }
        }

        private void cboFontNames_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (this.cboFontNames.SelectedItem != null)
            {
                // The items are the family names added by PopulateFontNamesDropdown, so the
                // as-cast yields a string.
                this.fontName = this.cboFontNames.SelectedItem as string;
                // Enables only the style buttons that the new family supports and releases any
                // that become disabled.
                VerifyFontStyle(this.fontName);
            }
        }

        private void cboFontSize_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Suppress delete keystrokes.
            if (e.KeyData == System.Windows.Forms.Keys.Delete)
            {
                // Only a bare Delete key is suppressed; KeyData also includes modifiers, so
                // Shift+Delete still reaches the box.
                e.Handled = true;
            }
        }

        private void cboFontSize_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            try
            {
                // The parsed value is discarded; the parse only checks the text, and a failure
                // jumps to the catch, which restores the last accepted size.
                double.Parse(this.cboFontSize.Text);
                this.lastFontSize = this.cboFontSize.Text;
            }
            catch
            {
                // Cancelling keeps focus in the size box, and SelectAll highlights the restored
                // text so it can be retyped.
                e.Cancel = true;
                this.cboFontSize.Text = lastFontSize;
                this.cboFontSize.SelectAll();
                System.Windows.Forms.MessageBox.Show(this, Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Message"), Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Title"));
            }
        }

        private void allControls_ValueChanged(object sender, EventArgs e)
        {
            //
            // This method is called when ComboBoxes change (Font Family and Size),
            // and when buttons are pressed (for Toggle Buttons).  We need to call into
            // the host form to notify them of our changes.
            //

            // Make sure the font size is a non-Negative value.
            ComboBox c = sender as ComboBox;
            // Only the size box is checked here; name changes and button clicks go straight to the
            // notification below.
            if (c != null && c == this.cboFontSize)
            {
                try
                {
                    float value = float.Parse(this.cboFontSize.Text);
                    // A parsable size of zero or less is refused, for example "0" or "-2", and the
                    // last accepted text is put back.
                    if (value <= 0)
                    {
                        System.Windows.Forms.MessageBox.Show(this, Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Message"), Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Title"));
                        // Assigning different text raises TextChanged again, so this handler runs
                        // once more on the restored value.
                        this.cboFontSize.Text = lastFontSize;

                        // We don't need to notify any listerers.
                        return;
                    }
                }
                catch
                {
                    // Text that does not parse as a float, including an empty box, is handled the
                    // same way as a non-positive size.
                    System.Windows.Forms.MessageBox.Show(this, Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Message"), Shared.SR.GetString("frmTextToolbar_InvalidFontSizeError_Title"));
                    this.cboFontSize.Text = lastFontSize;

                    // We don't need to notify any listerers.
                    return;
                }
            }

            // Notification is skipped only while InitializeFromFont is loading values; validation
            // above still runs during that time.
            if (!suspendNotifications)
            {
                this.owningImageEditorForm.TextToolbar_OnFontChanged();
            }
        }
        #endregion Event Handlers

        #region Public APIs

        public System.Drawing.FontStyle FontStyle
        {
            get
            {
                // We need to facet the fonstyle through the available style on
                // the currently selected font.
                FontFamily family = new FontFamily(this.fontName);
                // When the chosen style combination is not offered by the family, a style the
                // family supports is substituted. This getter can therefore change the fontStyle
                // field and the button states.
                if (family.IsStyleAvailable(this.fontStyle) == false)
                {
                    bool regular = family.IsStyleAvailable(System.Drawing.FontStyle.Regular);
                    bool bold = family.IsStyleAvailable(System.Drawing.FontStyle.Bold);
                    bool italic = family.IsStyleAvailable(System.Drawing.FontStyle.Italic);
                    bool underline = family.IsStyleAvailable(System.Drawing.FontStyle.Underline);
                    bool strikeout = family.IsStyleAvailable(System.Drawing.FontStyle.Strikeout);

                    // With Regular available, the style falls back to Regular. Otherwise the first
                    // available of Bold, Italic, Underline and Strikeout, in that order, becomes
                    // the only style, and its button is shown pressed.
                    if (regular == false)
                    {
                        if (bold == true)
                        {
                            this.fontStyle = System.Drawing.FontStyle.Bold;
                            this.cmdBold.BackColor = System.Drawing.SystemColors.ControlDark;
                            this.cmdBold.Tag = true;
                        }
                        else if (italic == true)
                        {
                            this.fontStyle = System.Drawing.FontStyle.Italic;
                            this.cmdItalic.BackColor = System.Drawing.SystemColors.ControlDark;
                            this.cmdItalic.Tag = true;
                        }
                        else if (underline == true)
                        {
                            this.fontStyle = System.Drawing.FontStyle.Underline;
                            this.cmdUnderline.BackColor = System.Drawing.SystemColors.ControlDark;
                            this.cmdUnderline.Tag = true;
                        }
                        else if (strikeout == true)
                        {
                            this.fontStyle = System.Drawing.FontStyle.Strikeout;
                            this.cmdStrikeout.BackColor = System.Drawing.SystemColors.ControlDark;
                            this.cmdStrikeout.Tag = true;
                        }
                    }
                    else
                    {
                        this.fontStyle = System.Drawing.FontStyle.Regular;
                    }
                }
                
                return this.fontStyle;
            }
        }

        public string FontName
        {
            get
            {
                return this.fontName;
            }
        }

        public float FontSize
        {
            get
            {
                // The default of 8 matches the designer's starting text and is returned whenever
                // the box does not parse as a float.
                float fontSize = 8;
                try
                {
                    fontSize = float.Parse(this.cboFontSize.Text);
                }
                catch
                {
                    fontSize = 8;
                }
                return fontSize;
            }
        }

        #endregion Public APIs

        #region Initialization

        internal void InitializeFromFont(System.Drawing.Font font)
        {
            // Store off the initial font information.
            try
            {
                this.suspendNotifications = true;

                // These assignments fire the combo box handlers; suspendNotifications keeps them
                // from reaching the owner.
                this.cboFontNames.Text = font.Name;
                this.cboFontSize.Text = font.Size.ToString();
                this.fontStyle = font.Style;
                // Each test reads one flag bit by dividing by its value and taking the remainder.
                // For Bold|Underline (5): 5/1%2 is 1, so bold; 5/2%2 is 0, so not italic; 5/4%2 is
                // 1, so underline; 5/8%2 is 0, so not strikeout.
                if ((int)font.Style / 1 % 2 == 1)	// BOLD
                {
                    this.cmdBold.BackColor = System.Drawing.SystemColors.ControlDark;
                    this.cmdBold.Tag = true;
                }
                if ((int)font.Style / 2 % 2 == 1)	// ITALIC
                {
                    this.cmdItalic.BackColor = System.Drawing.SystemColors.ControlDark;
                    this.cmdItalic.Tag = true;
                }
                if ((int)font.Style / 4 % 2 == 1)	// UNDERLINE
                {
                    this.cmdUnderline.BackColor = System.Drawing.SystemColors.ControlDark;
                    this.cmdUnderline.Tag = true;
                }
                if ((int)font.Style / 8 % 2 == 1)	// STRIKEOUT
                {
                    this.cmdStrikeout.BackColor = System.Drawing.SystemColors.ControlDark;
                    this.cmdStrikeout.Tag = true;
                }
            }
            finally
            {
                // The finally block clears the flag even when reading the font throws, so later
                // changes are not silenced.
                this.suspendNotifications = false;
            }
        }

        #endregion Initialization

        #region Private helpers

        private void PopulateFontNamesDropdown()
        {
            // Pull through the fonts for updating later.
			cboFontNames.Items.Clear();

            InstalledFontCollection installedFonts = new InstalledFontCollection();
            // Families is an array, and GetLength(0) gives its number of entries, which is also
            // used to size the list.
            int numFonts = installedFonts.Families.GetLength(0);

            ArrayList fontNames = new ArrayList(numFonts);

			for (int k = 0; k < numFonts; k++)
			{
                FontFamily family = installedFonts.Families.GetValue(k) as FontFamily;
                if (family != null)
                    {
					fontNames.Add(family.Name);
				}
			}

            // Sort alphabetically.
            fontNames.Sort();

			cboFontNames.Items.AddRange(fontNames.ToArray());
            // Selects the current fontName, so the SelectedIndexChanged handler already attached
            // in the constructor updates the style buttons for it.
            cboFontNames.Text = this.FontName;
        }

        private void PopulateFontSizeDropdown()
        {
			this.cboFontSize.Items.Clear();

			// Sizes are kept as strings, matching the text form used in the size box and in
			// lastFontSize.
			string[] fontSizes = new string[]{ "8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72" };

            this.cboFontSize.Items.AddRange(fontSizes);
        }

        private void VerifyFontStyle(string fontName)
        {
            // This method is used to adjust the enabling status of the buttons.  We need to 
            // determine what style is available for each font, and enabled/disable the buttons.
            FontFamily family = null;

            try
            {
                // Uses the fontName field rather than the parameter; its only caller passes that
                // same field. A family that cannot be built leaves the buttons as they were.
                family = new FontFamily(this.fontName);
            }
            catch
            {
                // eat the exception.
                return;
            }

            bool bold = family.IsStyleAvailable(System.Drawing.FontStyle.Bold);
            bool italic = family.IsStyleAvailable(System.Drawing.FontStyle.Italic);
            bool underline = family.IsStyleAvailable(System.Drawing.FontStyle.Underline);
            bool strikeout = family.IsStyleAvailable(System.Drawing.FontStyle.Strikeout);

            this.cmdBold.Enabled = bold;
            this.cmdItalic.Enabled = italic;
            this.cmdUnderline.Enabled = underline;
            this.cmdStrikeout.Enabled = strikeout;

            // Each disabled button is released, with its Tag set to false and the normal back
            // color restored, so a style the family lacks does not stay shown as pressed.
            for (int i = 0; i < this.Controls.Count; i++)
            {
                Button button = this.Controls[i] as Button;
                if (button != null)
                {
                    if (button.Enabled == false)
                    {
                        button.Tag = false;
                        button.BackColor = System.Drawing.SystemColors.Control;
                    }
                }
            }
        }
        #endregion Private helpers
    }
}
