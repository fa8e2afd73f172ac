using System;
using System.Drawing;
using System.Security.Permissions;
using System.Windows.Forms;
using System.ComponentModel;

using Infragistics.Shared;
using System.Diagnostics.CodeAnalysis;

namespace Infragistics.Win
{
	/// <summary>
	/// Base class for controls that are managed by the UltraComponentControlManagerBase.
	/// </summary>
	public abstract class ManagedControlBase : System.Windows.Forms.Control,
											   IUltraControlElement
	{
        #region Variables

		private UltraComponentControlManagerBase owner = null;
		private SubObjectPropChangeEventHandler subObjectPropChangeHandler = null;
		#endregion Variables

		#region Properties
		/// <summary>
		/// Returns the primary element associated with this control (read-only)
		/// </summary>
		protected abstract ControlUIElementBase ControlUIElement
		{
			get;
		}

		#region Cursor
		/// <summary>
		/// Returns or sets the current cursor
		/// </summary>
		public override Cursor Cursor
		{
			get
			{
				// First get the cursor from the control ui element, since the element's
				// cursor can change (e.g. to no drop if drop is not allowed at the element).
				// Only when the element has none is the owner's cursor used.
				//
				// ----------------------------------------------------------------------------------
				if ( null != this.ControlUIElement )
				{
					// An element-specific cursor, such as a no-drop cursor, wins over the owner's
					// cursor, which wins over the control's own cursor.
					Cursor cursor = this.ControlUIElement.CurrentCursor;

					if ( null != cursor )
						return cursor;
				}
				// ----------------------------------------------------------------------------------

				if ( null != this.owner )
					return this.owner.Cursor;

				return base.Cursor;
			}
			set
			{
				base.Cursor = value;
			}
		}
		#endregion //Cursor

		#region Owner
		/// <summary>
		/// This is usually the property that a user will want to use to assign a manager to a control
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Advanced), DefaultValue(null) ]
		public UltraComponentControlManagerBase Owner
		{
			get
			{
				return this.owner;
			}

			set
			{
				// The owner can be set once. Setting the same owner again does nothing, and any
				// change after that, including to null, throws.
				if ( this.owner != null && value != this.owner )
					throw new System.NotSupportedException( SR.GetString("LE_NotSupportedException_101") );

				if ( this.owner == value )
					return;
			
				this.owner = value;

				if(this.owner != null)
				{
					// The manager is told before OwnerChanged runs, so it can set up the control
					// first.
					this.owner.ManagedControlInitialized(this);
				}
				
				this.OwnerChanged();
			}
		}
		#endregion // Owner

		#region SubObjectPropChangeHandler

		/// <summary>
		/// Returns the SubObjectPropChange handler event delegate.
		/// </summary>
		protected SubObjectPropChangeEventHandler SubObjectPropChangeHandler
		{
			get
			{
				// Created once and cached, so the same delegate instance can later be used to
				// unsubscribe.
				if ( null == this.subObjectPropChangeHandler )
				{
					this.subObjectPropChangeHandler = new SubObjectPropChangeEventHandler(this.OnSubObjectPropChanged);
				}

				return this.subObjectPropChangeHandler;
			}
		}

		#endregion //SubObjectPropChangeHandler

		#endregion // Properties

		#region Constructor
		/// <summary>
		/// Initializes a new instance of the ManagedControlBase class.
		/// </summary>
		protected ManagedControlBase() :  base()
		{
			// All painting happens in OnPaint over the whole client area, and the background is
			// never erased, which avoids flicker.
			this.SetStyle(ControlStyles.UserPaint, true );
			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true );
			this.SetStyle(ControlStyles.Opaque, true );
			// Transparent back colors are not supported, so the alpha check in UseDoubleBuffer is
			// false unless a subclass turns this on.
			this.SetStyle(ControlStyles.SupportsTransparentBackColor, false );

			this.UpdateStyles( );

            // Hook into the theme notifications so we can sync with the theme
            // of the desktop.
            //
            XPThemes.ThemeChanged += new EventHandler(this.OnThemeChanged);
		}

		#endregion Constructor

        #region OwnerChanged
        /// <summary>
		/// Called after the developer has assigned this control to a manager
		/// </summary>
		protected virtual void OwnerChanged()
		{
            // There are conditions where we optimize drawing based on the
            // DoubleBuffer style.
            //
			this.VerifyDoubleBufferState();
		}
		#endregion // OwnerChanged

		#region OnPaint

		/// <summary>
		/// Paints the control
		/// </summary>
		/// <param name="pe">A PaintEventArgs that contains data about the paint event</param>
		protected override void OnPaint( PaintEventArgs pe )
		{
			// Delegate the paint to our control element instance
			// 
			if ( null != this.ControlUIElement && null != this.owner && !this.owner.IsUpdating )
				this.ControlUIElement.Draw( pe.Graphics, pe.ClipRectangle, !this.GetStyle(ControlStyles.DoubleBuffer), this.owner.AlphaBlendMode );

			base.OnPaint( pe );
		}
		#endregion // OnPaint

		#region OnKeyDown
		/// <summary>
		/// called when the user presses a key while the control hass focus
		/// </summary>
		/// <param name="e"></param>
		protected override void OnKeyDown( KeyEventArgs e )
		{

			base.OnKeyDown( e );

			// Keys already handled by KeyDown subscribers are not passed on to the element tree.
			if (e.Handled)
			{
				return;
			}

			// check first to make sure the control element isn't null,
			// because the key stroke may be unprocessed by the
			// element tree
			if ( null != this.ControlUIElement )
				this.ControlUIElement.ProcessKeyDown( this, e );
		}

		#endregion //OnKeyDown

		#region OnSubObjectPropChanged

		/// <summary>
		/// Called when one of the contained objects has changed an item and this
		/// need to update its own display.
		/// </summary>
		/// <param name="propChange"></param>
		protected virtual void OnSubObjectPropChanged( PropChangeInfo propChange )
		{
		}
		#endregion // OnSubObjectPropChanged

        #region OnThemeChanged

        private void OnThemeChanged(object sender, EventArgs e)
        {
            // Because the event is raised on another thread we have to
            // marshal back to this control's thread.
			//
			if (this.InvokeRequired)
			{
				// Invoke can throw if the handle is destroyed while the call is being marshaled.
				// The theme change is then dropped.
				try
				{
					this.Invoke(new EventHandler(this.OnThemeChanged));
				}
				catch
				{
				}
				return;
			}

			this.VerifyDoubleBufferState();
        }
        #endregion //OnThemeChanged

        #region UseDoubleBuffer

        private bool UseDoubleBuffer
        {
            get
            {
                // Without an owner the control is always double buffered.
                //
                if ( null == this.owner )
                    return true;
				return UltraControlBase.ShouldUseDoubleBuffer(this.owner.SupportThemes, this.owner.AlphaBlendMode, this.BackColor.A < 255 && this.GetStyle(ControlStyles.SupportsTransparentBackColor));
            }
        }

        #endregion //UseDoubleBuffer

        #region VerifyDoubleBufferState

        /// <summary>
        /// Determines whether we should use double buffering and updates the style accordingly
        /// </summary>
        private void VerifyDoubleBufferState()
        {
            // SetStyle needs a live, created control. OnCreateControl calls this again once the
            // handle exists.
            if (this.IsDisposed || this.Disposing || !this.Created)
                return;

			bool wantDoubleBuffer = this.UseDoubleBuffer;

			if (wantDoubleBuffer != this.GetStyle(ControlStyles.DoubleBuffer))
			{
				this.SetStyle(ControlStyles.DoubleBuffer, wantDoubleBuffer);
			}
        }
        #endregion //VerifyDoubleBufferState

        #region OnCreateControl

        /// <summary>
        /// Called when the control has been created.
        /// </summary>
        protected override void OnCreateControl()
        {
            base.OnCreateControl();

            // Verify whether we should use double buffering.
            //
            this.VerifyDoubleBufferState();
        }

        #endregion //OnCreateControl
	
		#region Dispose

		/// <summary>
		/// Called when the control is being disposed.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Detached only for an explicit dispose, because the finalizer thread should not touch
			// the shared event.
			if ( disposing )
			{
				// release our reference
				XPThemes.ThemeChanged -= new EventHandler(this.OnThemeChanged);
			}
		
			base.Dispose( disposing );
		}

		#endregion //Dispose

		#region IUltraControlElement implementation

		/// <summary>
		/// Returns the main UIElement associated with the control.
		/// </summary>
		ControlUIElementBase IUltraControlElement.MainUIElement 
		{
			get { return this.ControlUIElement; }
		}

		#endregion IUltraControlElement
	
	}
}
