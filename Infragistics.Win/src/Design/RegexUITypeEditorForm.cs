/*
 * Implements the modal dialog that RegexUITypeEditor shows to edit a regular expression string.
 * The constructor fills the pattern box, and each text change clears the match list and enables
 * Find Matches only while both boxes hold text. Find Matches runs the pattern over the test text
 * and lists each Match. Selecting a listed Match highlights its span in the test box. Clicking OK
 * copies the pattern into the field behind Regex, which the editor reads only when ShowDialog
 * returns OK.
 */
#region Using directives

using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Text.RegularExpressions;

#endregion Using directives

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Summary description for RegexUITypeEditorForm.
	/// </summary>
	public class RegexUITypeEditorForm : Form
	{
		#region Fields

		private System.Windows.Forms.TextBox	txtRegex;
		private System.Windows.Forms.Button		btnOK;
		private System.Windows.Forms.Button		btnCancel;
		private System.Windows.Forms.Label		lblRegex;
		private System.Windows.Forms.TextBox	txtTest;
		private System.Windows.Forms.Label		lblTest;
		private System.Windows.Forms.ListBox	lstMatches;
		private System.Windows.Forms.Label		lblMatches;
		private System.Windows.Forms.Button		btnFindMatches;
		private System.Windows.Forms.Label		lblSeparator;
		private System.Windows.Forms.Label		lblNote;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Stays null unless OK is clicked, so a cancelled dialog leaves Regex returning null.
		/// </summary>
		private string regex;

		#endregion Fields

		#region Constructor

		/// <summary>
		/// Class constructor
		/// </summary>
		/// <param name="regex">The regular expression to use</param>
		public RegexUITypeEditorForm( string regex)
		{
			//
			// Required for Windows Form Designer support
			//
			this.InitializeComponent();

			// Setting Text raises TextChanged, which runs OnTextBoxValueChanged. The test box is
			// still empty here, so Find Matches stays disabled.
			this.txtRegex.Text = regex == null ? string.Empty : regex;
		}

		#endregion Constructor

		#region Base Class Overrides

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				if ( this.components != null )
				{
					this.components.Dispose();
				}
			}

			base.Dispose( disposing );
		}

		#endregion Base Class Overrides

		#region Windows Generated Code 
		/// <summary>
		/// Required method for Designer support.
		/// </summary>
		private void InitializeComponent()
		{
			this.txtRegex = new System.Windows.Forms.TextBox();
			this.btnOK = new System.Windows.Forms.Button();
			this.btnCancel = new System.Windows.Forms.Button();
			this.lblRegex = new System.Windows.Forms.Label();
			this.txtTest = new System.Windows.Forms.TextBox();
			this.lblTest = new System.Windows.Forms.Label();
			this.lstMatches = new System.Windows.Forms.ListBox();
			this.lblMatches = new System.Windows.Forms.Label();
			this.btnFindMatches = new System.Windows.Forms.Button();
			this.lblNote = new System.Windows.Forms.Label();
			this.lblSeparator = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// txtRegex
			// 
			this.txtRegex.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.txtRegex.Font = new System.Drawing.Font("Courier New", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.txtRegex.Location = new System.Drawing.Point(16, 40);
			this.txtRegex.Name = "txtRegex";
			this.txtRegex.Size = new System.Drawing.Size(568, 21);
			this.txtRegex.TabIndex = 1;
			this.txtRegex.Text = "";
			this.txtRegex.TextChanged += new System.EventHandler(this.OnTextBoxValueChanged);
			// 
			// btnOK
			// 
			this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point(400, 415);
			this.btnOK.Name = "btnOK";
			this.btnOK.Size = new System.Drawing.Size(88, 24);
			this.btnOK.TabIndex = 9;
			this.btnOK.Text = "&OK";
			this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point(496, 415);
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.Size = new System.Drawing.Size(88, 24);
			this.btnCancel.TabIndex = 10;
			this.btnCancel.Text = "&Cancel";
			// 
			// lblRegex
			// 
			this.lblRegex.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.lblRegex.Location = new System.Drawing.Point(16, 24);
			this.lblRegex.Name = "lblRegex";
			this.lblRegex.Size = new System.Drawing.Size(232, 16);
			this.lblRegex.TabIndex = 0;
			this.lblRegex.Text = "Step 1:  Enter regular expression here";
			// 
			// txtTest
			// 
			this.txtTest.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.txtTest.Font = new System.Drawing.Font("Courier New", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.txtTest.HideSelection = false;
			this.txtTest.Location = new System.Drawing.Point(16, 96);
			this.txtTest.Name = "txtTest";
			this.txtTest.Size = new System.Drawing.Size(568, 21);
			this.txtTest.TabIndex = 3;
			this.txtTest.Text = "";
			this.txtTest.TextChanged += new System.EventHandler(this.OnTextBoxValueChanged);
			// 
			// lblTest
			// 
			this.lblTest.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.lblTest.Location = new System.Drawing.Point(16, 80);
			this.lblTest.Name = "lblTest";
			this.lblTest.Size = new System.Drawing.Size(224, 16);
			this.lblTest.TabIndex = 2;
			this.lblTest.Text = "Step 2:  Enter test data here";
			// 
			// lstMatches
			// 
			this.lstMatches.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.lstMatches.Font = new System.Drawing.Font("Courier New", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lstMatches.ItemHeight = 15;
			this.lstMatches.Location = new System.Drawing.Point(16, 168);
			this.lstMatches.Name = "lstMatches";
			this.lstMatches.Size = new System.Drawing.Size(568, 199);
			this.lstMatches.TabIndex = 6;
			this.lstMatches.SelectedIndexChanged += new System.EventHandler(this.lstMatches_SelectedIndexChanged);
			// 
			// lblMatches
			// 
			this.lblMatches.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.lblMatches.Location = new System.Drawing.Point(16, 133);
			this.lblMatches.Name = "lblMatches";
			this.lblMatches.Size = new System.Drawing.Size(440, 32);
			this.lblMatches.TabIndex = 4;
			this.lblMatches.Text = "Step 3:  Click \'Find Matches\' to test the expression and populate list with match" +
				"es";
			this.lblMatches.TextAlign = System.Drawing.ContentAlignment.BottomLeft;
			// 
			// btnFindMatches
			// 
			this.btnFindMatches.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnFindMatches.Enabled = false;
			this.btnFindMatches.Location = new System.Drawing.Point(462, 140);
			this.btnFindMatches.Name = "btnFindMatches";
			this.btnFindMatches.Size = new System.Drawing.Size(122, 24);
			this.btnFindMatches.TabIndex = 5;
			this.btnFindMatches.Text = "&Find Matches";
			this.btnFindMatches.Click += new System.EventHandler(this.btnFindMatches_Click);
			// 
			// lblNote
			// 
			this.lblNote.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.lblNote.Location = new System.Drawing.Point(16, 373);
			this.lblNote.Name = "lblNote";
			this.lblNote.Size = new System.Drawing.Size(568, 23);
			this.lblNote.TabIndex = 7;
			this.lblNote.Text = "Note:  Select an item in the list to highlight it in the test data.";
			// 
			// lblSeparator
			// 
			this.lblSeparator.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.lblSeparator.Location = new System.Drawing.Point(16, 406);
			this.lblSeparator.Name = "lblSeparator";
			this.lblSeparator.Size = new System.Drawing.Size(568, 2);
			this.lblSeparator.TabIndex = 8;
			// 
			// RegexUITypeEditorForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(600, 446);
			this.ControlBox = false;
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.lblSeparator,
																		  this.lblNote,
																		  this.btnFindMatches,
																		  this.lblMatches,
																		  this.lstMatches,
																		  this.lblTest,
																		  this.txtTest,
																		  this.lblRegex,
																		  this.btnCancel,
																		  this.btnOK,
																		  this.txtRegex});
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "RegexUITypeEditorForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Regular Expression Editor";
			this.Load += new System.EventHandler(this.RegexUITypeEditorForm_Load);
			this.ResumeLayout(false);

		}
		#endregion Windows Generated Code

		#region Properties

		/// <summary>
		/// Gets the regular expression set on the form
		/// </summary>
		public string Regex
		{
			get { return this.regex; }
		}

		#endregion Properties

		#region Event Hooks

		/// <summary>
		/// Called when the form is loaded
		/// </summary>
		private void RegexUITypeEditorForm_Load(object sender, System.EventArgs e)
		{
			// Set the minimum size to the current size (which is fixed in the designer)
			//
			this.MinimumSize = this.Size;

			// Set the text of controls
			//
			this.btnOK.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_btnOK");
			this.btnCancel.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_btnCancel");
			this.lblRegex.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_lblRegex");
			this.lblTest.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_lblTest");
			this.lblMatches.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_lblMatches");
			this.btnFindMatches.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_btnFindMatches"); 
			this.lblNote.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_lblNote");
			this.Text = Shared.SR.GetString("LS_RegexUITypeEditorForm_FormText"); 
		}
		
		/// <summary>
		/// Called when the OK button is clicked
		/// </summary>
		private void btnOK_Click(object sender, System.EventArgs e)
		{
			// Cancel has no Click handler, so this is the only place the pattern is captured.
			this.regex = this.txtRegex.Text;
		}

		/// <summary>
		/// Called when the Find Matches button is clicked
		/// </summary>
		private void btnFindMatches_Click(object sender, System.EventArgs e)
		{
			// Disable the button until they change something
			//
			this.btnFindMatches.Enabled = false;

			try
			{
				// An invalid pattern throws here, before the list is cleared, and goes to the
				// catch below.
				Regex regex = new Regex ( this.txtRegex.Text );

				MatchCollection matches = regex.Matches ( this.txtTest.Text );

				this.lstMatches.Items.Clear ( );
				foreach ( Match match in matches )
				{
					// The Match itself is stored rather than its text, so a later selection can
					// recover its Index and Length.
					this.lstMatches.Items.Add ( match );
				}

				
			}
			catch (Exception ex)
			{
				// Find Matches was disabled above and stays disabled until either text box
				// changes.
				MessageBox.Show( ex.Message, "Invalid Regular Expression", MessageBoxButtons.OK, MessageBoxIcon.Information );
			}
		}

		/// <summary>
		/// Called when the list box's selection changed
		/// </summary>
		private void lstMatches_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if ( this.lstMatches.SelectedIndex >= 0 )
			{
				Match match = this.lstMatches.SelectedItem as Match;
				if ( match != null )
				{
					// With test text "a1b22" and pattern \d+, the second item is "22" at Index 3,
					// Length 2, so characters 3–4 are selected. HideSelection is false, so the
					// highlight shows while the list has focus.
					this.txtTest.Select ( match.Index, match.Length );
				}
			}
		}

		/// <summary>
		/// Called when the the regex or test textboxes' text changed
		/// </summary>
		private void OnTextBoxValueChanged(object sender, System.EventArgs e)
		{
			bool regexSet = this.txtRegex.Text != null && this.txtRegex.Text.Length > 0;
			bool testSet = this.txtTest.Text != null && this.txtTest.Text.Length > 0;

			// Enable the 'Find Matches' button when both textboxes are populated
			//
			this.btnFindMatches.Enabled = regexSet && testSet;

			// Clear the list of matches
			//
			this.lstMatches.Items.Clear ( );
			// Existing matches no longer describe the new text, so any highlight left from a
			// previous selection is removed along with them.
			this.txtTest.SelectionLength = 0;
		}

		#endregion Event Hooks
	}
}
