#region Using directives

using System;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Drawing;
using Infragistics.Shared;
using System.Drawing.Design;
using Infragistics.Win;
using System.Security.Permissions;
using System.ComponentModel.Design;
using Infragistics.Win.UltraWinToolbars;

#endregion

namespace Infragistics.Win.Pager
{
    /// <summary>
    /// Event args that provide information about the current Control (e.g. align bottom) and available area.
    /// </summary>
    public class PagerControlResizeEventArgs : EventArgs
    {
        /// <summary>
        /// The available size is fixed when the args are created; only the requested control size
        /// can change afterwards.
        /// </summary>
        private Size availableSize;
        private Orientation orientation;
        /// <summary>
        /// Starts as whatever the caller passes, which per the constructor docs is the available
        /// size, so a handler that leaves it alone requests the full area.
        /// </summary>
        private Size controlSize;
        private Control control;

        /// <summary>
        /// Creates a new instance of the object.
        /// </summary>
        /// <param name="orientation">Whether the Control that caused the event is orienting Horizontally or Vertically</param>
        /// <param name="availableSize">Dimensions available to the control, based on Border styles</param>
        /// <param name="controlSize">Default Size for the control, initially equal to the availableSize</param>
        /// <param name="control">The actual control</param>		
        public PagerControlResizeEventArgs(Orientation orientation, Size availableSize, Size controlSize, Control control)
        {
            // Values are stored as given; a null control is not rejected here.
            this.orientation = orientation;
            this.availableSize = availableSize;
            this.controlSize = controlSize;
            this.control = control;
        }

        /// <summary>
        /// Gets a value that indicates whether the <see cref="T:Infragistics.Win.Pager.PagerControl"/> that requested the resize event was oriented vertically or horizontally.
        /// </summary>
        public Orientation Orientation
        {
            get { return this.orientation; }
        }

        /// <summary>
        /// Gets a reference to the <see cref="T:Infragistics.Win.Pager.PagerControl"/>'s <see cref="P:Infragistics.Win.Pager.PagerControl.Control"/>
        /// that requested or triggered the resize event.
        /// </summary>
        public Control Control
        {
            get { return this.control; }
        }

        /// <summary>
        /// Gets the available size of the <see cref="T:Infragistics.Win.Pager.PagerControl"/>'s <see cref="P:Infragistics.Win.Pager.PagerControl.Control"/> at the
        /// time the resize event was generated.
        /// </summary>
        public Size AvailableSize
        {
            get { return this.availableSize; }
        }

        /// <summary>
        /// Gets or sets a value that indicates the size the Control should be resized to.
        /// </summary>
        public Size NewControlSize
        {
            // Handlers read this back after the event to learn the size to apply, so the last
            // handler to set it wins.
            get { return this.controlSize; }
            set { this.controlSize = value; }
        }
    }
}
