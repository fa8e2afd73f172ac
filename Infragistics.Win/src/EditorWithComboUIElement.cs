using System.Drawing.Design;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win
{
	/// <summary>
	/// An editor element that includes a combo drop down button when in edit mode
	/// </summary>
	public class EditorWithComboUIElement : EditorWithTextAndDropDownUIElementBase
	{
		private EditorWithCombo editorWithCombo	= null;

		/// <summary>
		/// Initializes a new <see cref="EditorWithComboUIElement"/>
		/// </summary>
		/// <param name="parentElement">The parent element</param>
		/// <param name="owner">The owner of the editor</param>
		/// <param name="editor">The editor to be represented</param>
		/// <param name="ownerContext">A context relevant to the owner</param>
		/// <param name="includeEditElements">Flag indicating whether element elements will be included</param>
		/// <param name="reserveSpaceForEditElements">Flag indicating whether space is reserved by edit elements that are hidden</param>
		/// <param name="drawOuterBorders">Flag indicating whether to draw the outer element borders</param>
		public EditorWithComboUIElement(UIElement parentElement, EmbeddableEditorOwnerBase owner, EditorWithCombo editor, object ownerContext, bool includeEditElements, bool reserveSpaceForEditElements, bool drawOuterBorders, bool isToolTip) : base(parentElement, owner, editor, ownerContext, includeEditElements, reserveSpaceForEditElements, drawOuterBorders, isToolTip)
		{
			// This field is read by ButtonAlignment and IncludeDropDownButton without a null
			// check, so the editor passed in must not be null.
			this.editorWithCombo = editor;			
		}

        public override void Initialize(EmbeddableEditorOwnerBase owner, EmbeddableEditorBase editor, object ownerContext, bool includeEditElements, bool reserveSpaceForEditElements, bool drawOuterBorders, bool isToolTip)
        {
            base.Initialize(owner, editor, ownerContext, includeEditElements, reserveSpaceForEditElements, drawOuterBorders, isToolTip);
            // The editor is cast to EditorWithCombo, so passing any other editor type throws an
            // InvalidCastException here.
            this.editorWithCombo = (EditorWithCombo)editor;
        }

        /// <summary>
        /// Returns a <see cref="EditorWithTextBaseDropDownButtonUIElement"/> associated with the editor
        /// </summary>
        /// <param name="oldElements">Collection of pre-existing child elements</param>
        /// <returns>A <see cref="EditorWithTextBaseDropDownButtonUIElement"/></returns>
        protected override EditorWithTextBaseDropDownButtonUIElement CreateDropDownButton(UIElementsCollection oldElements)
        {
            // A drop-down button left from the previous layout is reused when one exists, so a new
            // button is only created on the first pass.
            EditorWithComboDropDownButtonUIElement button = (EditorWithComboDropDownButtonUIElement)UIElement.ExtractExistingElement(oldElements, typeof(EditorWithComboDropDownButtonUIElement), true);

            if (button == null)
                button = new EditorWithComboDropDownButtonUIElement(this);

            return button;
        }

        /// <summary>
        /// Returns the editor button alignment
        /// </summary>
        protected internal override ButtonAlignment ButtonAlignment
        {
            // The button alignment always comes from the editor, not from the owner.
            get { return this.editorWithCombo.ButtonAlignment; }
        }

        /// <summary>
        /// Override the default button appearance to provide one based upon the editor
        /// </summary>
        /// <param name="appData">Reference to a copy of the current appearance</param>
        /// <param name="requestedProps">The requested appearance properties</param>
        protected override void ApplyDefaultButtonAppearance(ref AppearanceData appData, ref AppearancePropFlags requestedProps)
        {
            // With no editor assigned, the appearance passed in is left unchanged.
            if (this.editorWithCombo != null)
                this.editorWithCombo.ApplyDefaultButtonAppearance(ref appData, ref requestedProps);
        }

		/// <summary>
		/// Determines whether the drop down button is visible (regardless of control size)
		/// </summary>
		/// <returns>True if the button is visible, otherwise false</returns>
		protected override bool IncludeDropDownButton
		{
			get
			{
                if (this.editorWithCombo.ButtonDisplayStyle == ButtonDisplayStyle.Never)
                    return false;
                else if (this.editorWithCombo.ButtonDisplayStyle == ButtonDisplayStyle.Always)
                    return true;

                // Past the Never and Always styles, the owner's DrawAsActive answer decides first;
                // only a Default answer falls through to the hot-tracking checks below.
                DefaultableBoolean drawAsActive = this.Owner.DrawAsActive(this.OwnerContext);

                if (drawAsActive == DefaultableBoolean.True)
                    return true;
                if (drawAsActive == DefaultableBoolean.False)
                    return false;

                bool isHotTrackingEnabled = this.Owner.IsHotTrackingEnabled(this.OwnerContext );

                // When hot tracking is disabled and the owner gave no active state, the button
                // shows only while the editor is in edit mode.
                if (!isHotTrackingEnabled)
                    return this.IsInEditMode;

                // With hot tracking enabled, the button shows only while the mouse is over the
                // element or the editor is in edit mode.
                if (!this.IsMouseOver && !this.IsInEditMode)
                    return false;

                return true;
            }
		}
	}
}
