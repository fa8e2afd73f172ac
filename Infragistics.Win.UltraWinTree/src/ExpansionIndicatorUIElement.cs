#region Using directives

using System.Drawing;
using Infragistics.Shared;
using Infragistics.Win;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Plus/Minus uielement that triggers expansion/collapse of tree nodes
	/// </summary>
	/// <remarks><p class="body">An ExpansionIndicatorUIElement is provided for displaying.</p></remarks>
	public class ExpansionIndicatorUIElement : Infragistics.Win.ExpansionIndicatorUIElement
	{
		#region Constructor 

        /// <summary>
		/// Initializes a new <strong>ExpansionIndicatorUIElement</strong>.
		/// </summary>
		/// <param name="parent">The parent <see cref="UIElement"/> instance.</param>
		public ExpansionIndicatorUIElement(UIElement parent) :base(parent)
		{			
		}
		#endregion Constructor
		#region InitAppearance

        /// <summary>
		/// Invoked when it is necessary to initialize the appearance of the element.
		/// </summary>
		/// <param name="appearance">The appearance structure to be modified.</param>
		/// <param name="requestedProps">The properties that should be resolved.</param>
		protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{	
			// Outside an UltraTree host no appearance is set at all, and the base defaults remain.
			UltraTree tree = this.Control as UltraTree;
			if (tree == null)
				return;

			// The background is always transparent, so the row behind shows through the indicator.
			appearance.BackColor = Color.Transparent;

			// An explicit tree color skips all node and tree appearance resolution, including the
			// disabled color below.
			if (!tree.ExpansionIndicatorColor.IsEmpty)
				appearance.ForeColor = tree.ExpansionIndicatorColor;
			else
			{
				AppearancePropFlags flags;

                // Only foreground colors are requested; node values take priority, then the tree
                // appearance fills in what is still unset.
                flags = AppearancePropFlags.ForeColor | AppearancePropFlags.ForeColorDisabled;
                Node.ResolveNodeAppearance( ref appearance, ref flags);

                if ( tree.HasAppearance )
				    tree.Appearance.MergeData(ref appearance, ref flags);

				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
				{
					// A full-row-selected node uses highlight text so the indicator stays visible
					// on the highlight, but only while the selection is shown.
					if (tree.IsInFullRowSelectMode && this.Node.Selected && (tree.Focused || !tree.HideSelection))
						appearance.ForeColor = System.Drawing.SystemColors.HighlightText;
					else
						appearance.ForeColor	= System.Drawing.SystemColors.ControlText;
				}

				//Disabled color
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColorDisabled))
					appearance.ForeColorDisabled = System.Drawing.SystemColors.ControlDark;
			}

			// Connector color
			switch (tree.NodeConnectorStyle)
			{
				// Inset and Raised connectors ignore NodeConnectorColor and always use
				// ControlDark.
				case NodeConnectorStyle.Inset:
				case NodeConnectorStyle.Raised:
					appearance.BorderColor = System.Drawing.SystemColors.ControlDark;
					break;
				default:
					appearance.BorderColor = tree.NodeConnectorColor;
					break;
			}
		}
		#endregion InitAppearance
		#region Misc. Overridden methods

        /// <summary>
		/// Returns the <see cref="UltraTreeNode"/>
		/// </summary>
		public UltraTreeNode Node { 
			// Null if the element has no node context; Toggle and IsOpen would then throw.
			get	{ return (UltraTreeNode)this.GetContext(typeof(UltraTreeNode)); }			
		}

        /// <summary>
		/// Triggers the toggling of expanded/collapsed states of the node.
		/// </summary>
		protected override void Toggle()
		{
            // Disabled nodes do not toggle when clicked.
            if (this.Node.EnabledResolved)
                this.Node.Toggle();
		}

        /// <summary>
		/// Returns true if the node is expanded
		/// </summary>
		public override bool IsOpen
		{
			get{ return this.Node.Expanded;	}
		}
		#endregion  Misc. Overridden methods
	}
}
