using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Windows.Forms.Design;
using System.Windows.Forms.ComponentModel;
using System.Windows.Forms.ComponentModel.Com2Interop;
using Infragistics.Shared;
using Infragistics.Win.Misc;
using System.Diagnostics.CodeAnalysis;

namespace Infragistics.Win.Misc.Design
{
	/// <summary>
	/// <see cref="UltraControlBase"/> designer class that modifies editor regions for a better design time experience.
	/// </summary>
	public class UltraGroupBoxDesigner : UltraParentControlDesigner
	{
		/// <summary>
		/// Called during the paint of design-time adornments for the control.
		/// </summary>
		/// <param name="pe">PaintEventArgs.</param>
		protected override void OnPaintAdornments(System.Windows.Forms.PaintEventArgs pe)
		{
			UltraGroupBox ultraGroupBox = this.Control as UltraGroupBox;

			if (ultraGroupBox != null && ultraGroupBox.UIElement != null && ultraGroupBox.UIElement.Header != null)
			{
				GroupBoxHeaderUIElement header = ultraGroupBox.UIElement.Header;

				// The Clip region is a copy, so excluding from it and assigning it back is what
				// narrows the clip; disposing it afterwards leaves the assigned clip intact.
				using (Region headerBoundsRegion = pe.Graphics.Clip)
				{
					// Adornments are kept off the header so the caption is not painted over by the
					// design-time grid or outline.
					headerBoundsRegion.Exclude(header.Rect);
					
					if (ultraGroupBox.UIElement.ContentArea != null && ultraGroupBox.UIElement.ContentArea.BorderElem != null)
					{
						// We are excluding the client area rectangle, not the bounds of the region
						using (Region contentAreaRegion = ultraGroupBox.UIElement.ContentArea.BorderElem.Region)
						{
							// Removing the display rectangle from the border region leaves only
							// the border ring, so only the border is excluded and the client area
							// still gets adornments.
							contentAreaRegion.Exclude(ultraGroupBox.DisplayRectangle);
							headerBoundsRegion.Exclude(contentAreaRegion);
						}
					}

					pe.Graphics.Clip = headerBoundsRegion;
				}
			}

			// The base adornments are drawn with the narrowed clip, so the clip must be set before
			// this call.
			base.OnPaintAdornments(pe);
		}

		/// <summary>
		/// Gets the location where controls should be added by default if not specified by a mouse click.
		/// </summary>
		protected override Point DefaultControlLocation
		{
			get
			{
				UltraGroupBox ultraGroupBox = this.Control as UltraGroupBox;

				if (ultraGroupBox == null)
					return base.DefaultControlLocation;

				// New controls land at the top-left of the area below or beside the header rather
				// than over it.
				return ultraGroupBox.DisplayRectangle.Location;
			}
		}
	}

	/// <summary>
	/// <see cref="UltraControlBase"/> designer class that modifies editor regions for a better design time experience.
	/// </summary>
	public class UltraExpandableGroupBoxDesigner : UltraGroupBoxDesigner
	{
		private IComponentChangeService componentChangeService = null;
		private ComponentEventHandler componentRemovingHandler = null;

		/// <summary>
		/// Determines whether the specified control can be parented to this designer's control.
		/// </summary>
		/// <param name="control">The control to test.</param>
		/// <returns>Returns true if the control is an <see cref="UltraExpandableGroupBoxPanel"/>, false otherwise.</returns>
		public override bool CanParent(System.Windows.Forms.Control control)
		{
			// Only the inner panel may be parented here; other controls dropped on the group box
			// are meant to go into the panel.
			return control is UltraExpandableGroupBoxPanel;
		}

		/// <summary>
		/// Gets the location where controls should be added by default if not specified by a mouse click.
		/// </summary>
		protected override Point DefaultControlLocation
		{
			get
			{
				UltraExpandableGroupBox expandableGroupBox = this.Control as UltraExpandableGroupBox;

				if (expandableGroupBox == null || expandableGroupBox.Panel == null)
					return base.DefaultControlLocation;

				// Uses the panel's own display rectangle because dropped controls are parented to
				// the panel, not to the group box.
				return expandableGroupBox.Panel.DisplayRectangle.Location;
			}
		}

		/// <summary>
		/// Initializes the designer with the specified component.
		/// </summary>
		/// <param name="component">The component associated with the designer.</param>
		public override void Initialize(IComponent component)
		{
			// The handler is hooked before base initialization; without the change service the
			// method returns early and the base initialization is skipped.
			this.componentChangeService = component.Site.GetService(typeof(IComponentChangeService)) as IComponentChangeService;

			if (this.componentChangeService == null)
				return;

			this.componentRemovingHandler = new ComponentEventHandler(this.OnComponentRemoving);
			this.componentChangeService.ComponentRemoving += this.componentRemovingHandler;

			base.Initialize(component);
		}

		/// <summary>
		/// Releases the resources used by the designer.
		/// </summary>
		/// <param name="disposing">True to release managed resources.</param>
		protected override void Dispose(bool disposing)
		{
			// Unhooks only what Initialize hooked, so a designer that never subscribed disposes
			// without touching the service.
			if (disposing && this.componentChangeService != null && this.componentRemovingHandler != null)
				this.componentChangeService.ComponentRemoving -= this.componentRemovingHandler;

			base.Dispose(disposing);
		}

        /// <summary>
        /// Gets a value that determines if and how a control can be moved and/or resized at design time.
        /// </summary>
        public override SelectionRules SelectionRules
        {
            get
            {
                UltraExpandableGroupBox expandableGroupBox = this.Control as UltraExpandableGroupBox;

                // An expanded group box keeps the normal rules; only the collapsed state restricts
                // sizing.
                if (expandableGroupBox == null || expandableGroupBox.Expanded)
                    return base.SelectionRules;

                // A collapsed group box can only be resized along its header.
                SelectionRules rules = SelectionRules.Visible | SelectionRules.Moveable;

                // With a horizontal header the collapsed height is fixed by the header, so only
                // width may change; a vertical header fixes the width instead.
                if (expandableGroupBox.HeaderIsHorizontal)
                    rules |= SelectionRules.LeftSizeable | SelectionRules.RightSizeable;
                else
                    rules |= SelectionRules.TopSizeable | SelectionRules.BottomSizeable;

                return rules;
            }
        }

		private void OnComponentRemoving(object sender, ComponentEventArgs e)
		{
			// Deleting the panel that belongs to this group box is refused by throwing, which
			// cancels the removal. The disposing checks let the panel go when the group box itself
			// is being removed.
			if (e.Component is UltraExpandableGroupBoxPanel &&
				this.Control != null &&
				!this.Control.IsDisposed &&
				!this.Control.Disposing &&
				e.Component == ((UltraExpandableGroupBox)this.Control).Panel)
			{
				throw new Exception(SR.GetString("LE_UltraExpandableGroupBox_1"));
			}
		}
	}
} // Infragistics.Win.Misc.Design
