using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics.CodeAnalysis;
using System.Windows.Forms.Design;
using Infragistics.Win.Misc;

namespace Infragistics.Win.Misc.Design
{
    /// <summary>
	/// Class which designs the inner panel that provides the actual panel like functionality for the <c>UltraExpandableGroupBox</c>
	/// </summary>
    public class UltraExpandableGroupBoxPanelDesigner
        : UltraParentControlDesigner
	{
        /// <summary>
        /// Determines whether the <see cref="UltraExpandableGroupBoxPanel"/> can be parented to the component of the specified designer.
        /// </summary>
        /// <param name="parentDesigner">The parent designer instance.</param>
        /// <returns>Returns true if this instance can be parented to the parentDesigner instance, false otherwise.</returns>
        public override bool CanBeParentedTo(System.ComponentModel.Design.IDesigner parentDesigner)
        {
            // The panel can only sit directly inside an UltraExpandableGroupBox; a null designer
            // is rejected.
            if (parentDesigner == null ||
                parentDesigner.Component is UltraExpandableGroupBox == false)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Gets a value that determines if and how a control can be moved and/or resized at design time.
        /// </summary>
        public override SelectionRules SelectionRules
        {
            // The panel's bounds follow the group box, so the user may select it but never drag or
            // size it.
            get
            {
                // remove the field moveable and sizeable flags from the base class so our panel will not be sizable or movable
                return (base.SelectionRules
                    & ~SelectionRules.AllSizeable
                    & ~SelectionRules.Moveable);
            }
        }
	}
}
