using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Security;

using Infragistics.Win.Design;
using Infragistics.Shared;
using Infragistics.Win.AppStyling;
using System.Diagnostics.CodeAnalysis;

namespace Infragistics.Win
{
	/// <summary>
	/// Base class for ultracomponents that function as managers for other controls. 
	/// The ultracomponents do not necessarily have any UI representations themselves and as such 
	/// it does not derive from UltraControlBase.
	/// </summary>
	[Designer( typeof( Infragistics.Win.Design.UltraComponentManagerDesigner), typeof(IDesigner) )]
	public abstract class UltraComponentControlManagerBase : UltraComponentBase,
														   IUltraControl
	{
		#region Member Variables

		/// <summary>
		/// Keys into the component's Events list, which keeps handler storage off instances that
		/// have no subscribers.
		/// </summary>
		private static readonly object EVENT_MOUSEENTERELEMENT		= new object();
		private static readonly object EVENT_MOUSELEAVEELEMENT		= new object();

		// draw/creation filter support at the component level
		private IUIElementDrawFilter		drawFilter		= null;
		private IUIElementCursorFilter		cursorFilter	= null;
		private IUIElementCreationFilter	creationFilter	= null;
		private bool flatMode = false;
    	private bool supportThemes = true;
		private bool updating = false;
		private bool alphaBlendEnabled = true;
		private bool visible = true;
		private Cursor cursor = Cursors.Default;
		private bool enabled = true;
		private Infragistics.Win.AlphaBlendMode alphaBlendMode = Infragistics.Win.AlphaBlendMode.Optimized;


		#endregion  // Member Variables
    
		#region Events
		#region MouseEnterElement

		/// <summary>
		/// Occurs when the mouse enters a UIElement
        /// </summary>
		[LocalizedCategory("LC_Mouse")]
		[LocalizedDescription("LD_UltraComponentControlManagerBase_E_MouseEnterElement")]
        public event UIElementEventHandler MouseEnterElement
        {
            add	{ this.Events.AddHandler( EVENT_MOUSEENTERELEMENT, value); }

            remove { this.Events.RemoveHandler( EVENT_MOUSEENTERELEMENT, value); }
		}

		#endregion
		#region MouseLeaveElement

		/// <summary>
		/// Occurs when the mouse leaves a UIElement
		/// </summary>
		[LocalizedCategory("LC_Mouse")]
		[LocalizedDescription("LD_UltraComponentControlManagerBase_E_MouseLeaveElement")]
		public event UIElementEventHandler MouseLeaveElement
		{
			add	{ this.Events.AddHandler( EVENT_MOUSELEAVEELEMENT, value); }

			remove { this.Events.RemoveHandler( EVENT_MOUSELEAVEELEMENT, value); }
		}

		#endregion
		#endregion // Events      
    
		#region Methods
		#region GetSelectionManager

		/// <summary>
		/// returns the selection manager of an object the implements ISelectionManager
		/// </summary>
		protected virtual  ISelectionManager GetSelectionManager()
		{
			// A subclass can act as its own selection manager by implementing ISelectionManager.
			// Otherwise there is none.
			if ( this is ISelectionManager )
				return (ISelectionManager)this;

			return null;
		}

		#endregion // GetSelectionManager

		#region OnMouseEnterElement

		/// <summary>
		/// Raises the MouseEnterElement event
		/// </summary>
		/// <param name="e">The event data for the MouseEnterElement event</param>
		protected virtual void OnMouseEnterElement( UIElementEventArgs e )
		{
			UIElementEventHandler eventDeleg = (UIElementEventHandler)Events[EVENT_MOUSEENTERELEMENT];
			if(eventDeleg != null)
			{
				eventDeleg( this, e );
			}
		}

		#endregion // OnMouseEnterElement

		#region OnMouseLeaveElement

		/// <summary>
		/// Raises the MouseLeaveElement event
		/// </summary>
		/// <param name="e">The event data for the MouseLeaveElement event</param>
		protected virtual void OnMouseLeaveElement( UIElementEventArgs e )
		{
			UIElementEventHandler eventDeleg = (UIElementEventHandler)Events[EVENT_MOUSELEAVEELEMENT];
			if(eventDeleg != null)
			{
				eventDeleg( this, e );
			}
		}

		#endregion // OnMouseLeaveElement

		#region InvalidateControls
		/// <summary>
		/// Invalidates the controls associated with the manager
		/// </summary>
		protected abstract void InvalidateControls();
		#endregion //InvalidateControls
	
		#region DirtyChildElements
		/// <summary>
		/// Causes the contained element graph to rebuild the next time it is drawn.
		/// </summary>
		protected abstract void DirtyChildElements();
		#endregion //DirtyChildElements

		#region BeginUpdate

		/// <summary>
		/// Suspends control updates.
		/// </summary>
		public virtual void BeginUpdate()
		{
			// BeginUpdate and EndUpdate are not counted, so a nested EndUpdate ends the update
			// even if an outer BeginUpdate is still open.
			this.updating = true;
		}

		#endregion //BeginUpdate

		#region EndUpdate

		/// <summary>
		/// Resumes control updates.  
		/// </summary>
		public void EndUpdate()
		{
			this.EndUpdate( true );
		}

		/// <summary>
		/// Resumes control updates.  
		/// </summary>		
		public virtual void EndUpdate( bool invalidate )
		{
			// Managed controls skip painting while updating is set, so the single invalidate here
			// repaints everything at once.
			this.updating = false;

			if ( invalidate )
			{
				this.InvalidateControls();
			}
		}

		#endregion //EndUpdate

		#region ManagedControlInitialized
		/// <summary>
		/// Notifies the owner that a developer assigned a control to the owner property of the managed control.
		/// </summary>
		/// <param name="control">The control that was assigned.</param>
		protected internal virtual void ManagedControlInitialized(Control control)
		{
		}
		#endregion //ManagedControlInitialized
	
		#region ChangeControlsVisibleState
		/// <summary>
		/// Notifies associated controls of a change to the VisibleState property.
		/// </summary>
		protected abstract void ChangeControlsVisibleState();
		#endregion //ChangeControlsVisibleState

		#region ChangeControlsEnabledState
		/// <summary>
		/// Notifies associated controls of a change to the Enabled property.
		/// </summary>
		protected abstract void ChangeControlsEnabledState();
		#endregion //ChangeControlsEnabledState
	
		#endregion  // Methods
    
		#region Properties
		#region IsUpdating

		/// <summary>
		/// Returns true if the control is being updated.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool IsUpdating
		{
			get{ return this.updating; }
		}

		#endregion //IsUpdating

		#region FlatMode

		/// <summary>
		/// Returns or sets a value indicating whether to display the element in flat mode.
		/// </summary>
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_FlatMode")]
		[DefaultValue(false)]
		[LocalizedCategory("LC_Appearance")]
		public bool FlatMode
		{
			get{ return this.flatMode; }
			set
			{ 
				// Work and notification happen only on a real change, and the same applies to the
				// setters below.
				if ( value != this.flatMode )
				{
					this.flatMode = value;

					// dirty our ui element tree
					this.DirtyChildElements();

					// notify property changed
					this.NotifyPropChange(UltraControlPropIds.FlatMode );
				}
			}
		}

		#endregion FlatMode

        #region SupportThemes

        /// <summary>
        /// Returns or sets a value indicating whether the themes are supported.
        /// </summary>
        [LocalizedCategory("LC_Appearance")]
        [LocalizedDescription("LD_UltraComponentControlManagerBase_P_SupportThemes")]
        [DefaultValue(true)]
        public bool SupportThemes
        {
            get { return this.supportThemes; }
            set
            {
                if (value == this.supportThemes)
                {
                    return;
                }

                this.supportThemes = value;

                // refresh the display
                this.InvalidateControls();

                // notify property changed
                this.NotifyPropChange(UltraControlPropIds.SupportThemes);
            }
        }

        #endregion SupportThemes

		#region Cursor

		/// <summary>
		/// The cursor that is displayed when the mouse pointer is over a managed control area.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_Cursor")]
		public Cursor Cursor
		{
			get
			{
				return this.cursor;
			}
			// Setting the cursor does not invalidate or notify. Managed controls read it only when
			// they resolve their cursor.
			set
			{
				this.cursor = value;
			}
		}

		/// <summary>
		/// Determines whether the cursor should be serialized.
		/// </summary>
		/// <returns>True if should be serialized.</returns>
		protected bool ShouldSerializeCursor()
		{
			// We don't want to serialize when the cursor is the default.
			return cursor != Cursors.Default;
		}

		/// <summary>
		/// Resets the cursor to the default.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetCursor()
		{
			this.Cursor = Cursors.Default;
		}

		#endregion //Cursor

		#region AlphaBlendEnabled

		/// <summary>
		/// Obsolete - this property has been deprecated. Please use AlphaBlendMode instead. Indicates whether the control uses optimized alpha-blending for control elements.
		/// </summary>
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_AlphaBlendEnabled")]
		[LocalizedCategory("LC_Appearance")]
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DefaultValue(true)]
		[Obsolete("The 'AlphaBlendEnabled' property has been deprecated. The 'AlphaBlendMode' property should be used instead.")]
		public virtual bool AlphaBlendEnabled
		{
			get{ return this.alphaBlendEnabled; }
			set
			{ 
				if (this.alphaBlendEnabled != value)
				{
					// This legacy flag is kept in step with AlphaBlendMode. True maps to Optimized
					// and false to Disabled. Setting AlphaBlendMode directly does not update this
					// flag.
					this.alphaBlendEnabled = value;

					// set the alpha blend mode based on a boolean value
					//
					if (value)
						this.alphaBlendMode = Infragistics.Win.AlphaBlendMode.Optimized;
					else
						this.alphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled;
					
					// refresh the display
					this.InvalidateControls();

					// notify property changed
					this.NotifyPropChange(UltraControlPropIds.AlphaBlendEnabled ); 
				}
			}
		}
		#endregion AlphaBlendEnabled

		#region AlphaBlendMode

		/// <summary>
		/// Indicates the alpha blend mode (Disabled/AlwaysOn/Optimized)
		/// </summary>		
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_AlphaBlendMode")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(Infragistics.Win.AlphaBlendMode.Optimized)]
		public AlphaBlendMode AlphaBlendMode
		{
			get { return this.alphaBlendMode; }
			set
			{				
				if (this.alphaBlendMode == value)
				{
					return;
				}

				this.alphaBlendMode = value;

				// refresh the display
				this.InvalidateControls();

				// notify property changed
				this.NotifyPropChange(UltraControlPropIds.AlphaBlendMode); 
			}
		}
		#endregion AlphaBlendMode

		#region Visible

		/// <summary>
		/// Returns or sets a value indicating whether the control and all its associated controls are visible.
		/// </summary>
		/// <remarks>
		/// <p class="body">When <b>Visible</b> is set to false, it also affects the <b>Visible</b> property of all the controls within the Controls collection of the control that is being hidden.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_Visible")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(true)]
		public virtual bool Visible
		{
			get{ return this.visible; }
			set
			{ 
				if (value == this.visible)
				{
					return;
				}

				// The field is stored before subclasses are notified, so they read the new value.
				this.visible = value;
				this.ChangeControlsVisibleState();
				
				// notify property changed
				this.NotifyPropChange(UltraComponentPropIds.Visible ); 
			}
		}

		#endregion Visible

		#region Enabled

        /// <summary>
        /// Returns or sets a value indicating whether the control and all its associated controls are enabled. 
        /// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraComponentControlManagerBase_P_Enabled")]
		[DefaultValue(true)]
		public bool Enabled
		{
			get{ return this.enabled; }
			set
			{ 
				if (value == this.enabled )
				{
					return;
				}

				// The field is stored before subclasses are notified, so they read the new value.
				this.enabled = value;
				this.ChangeControlsEnabledState();
				
				// notify property changed
				this.NotifyPropChange(UltraComponentPropIds.Enabled); 
			}
		}

		#endregion Enabled

		#region DrawFilter

		/// <summary>
		/// Controls aspects of drawing
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IUIElementDrawFilter DrawFilter
		{
			get{ return this.drawFilter; }
			set
			{ 
				if ( value != this.drawFilter )
				{
					this.drawFilter = value;

					this.InvalidateControls();

					this.NotifyPropChange(UltraControlPropIds.DrawFilter );
				}
			}
		}

		#endregion // DrawFilter

		#region CreationFilter

		/// <summary>
		/// Controls what Elements are created
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IUIElementCreationFilter CreationFilter
		{
			get{ return this.creationFilter; }
			set
			{ 
				if ( value != this.creationFilter )
				{
					this.creationFilter = value;

					this.InvalidateControls();
					
					this.NotifyPropChange(UltraControlPropIds.CreationFilter );
				}
			}
		}

		#endregion // CreationFilter

		#region CursorFilter

		/// <summary>
		/// Controls what Cursors are dispayed
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IUIElementCursorFilter CursorFilter
		{
			get{ return this.cursorFilter; }
			set
			{ 
				if ( value != this.cursorFilter )
				{
					this.cursorFilter = value;

					// currently there is no need to invalidate since CursorFilters have limited effect

					this.NotifyPropChange(UltraControlPropIds.CursorFilter );
				}
			}
		}

		#endregion // CursorFilter
		#endregion // Properties

		#region IUltraControl Implementation Methods
		/// <summary>
		/// Implements the IUltraControl.DrawFilter property
		/// </summary>
		IUIElementDrawFilter IUltraControl.DrawFilter
		{
			get { return this.DrawFilter; }
		}

		/// <summary>
		/// Implements the IUltraControl.CreationFilter property
		/// </summary>
		IUIElementCreationFilter IUltraControl.CreationFilter
		{
			get { return this.CreationFilter; }
		}

		/// <summary>
		/// Implements the IUltraControl.CursorFilter property
		/// </summary>
		IUIElementCursorFilter IUltraControl.CursorFilter
		{
			get { return this.CursorFilter; }
		}

		/// <summary>
		/// Implements the IUltraControl.SelectionManager property
		/// </summary>
		ISelectionManager IUltraControl.SelectionManager
		{
			get { return this.GetSelectionManager(); }
		}

		/// <summary>
		/// Implements the IUltraControl.IsFlatMode property
		/// </summary>
		bool IUltraControl.IsFlatMode
		{
			get { return this.FlatMode;  }
		}

        /// <summary>
        /// Implements the IUltraControl.SupportThemes property
        /// </summary>
        bool IUltraControl.SupportThemes
        {
            get { return this.SupportThemes; }
        }

		/// <summary>
		/// Implements the IUltraControl.DefaultCursor property
		/// </summary>
		Cursor IUltraControl.DefaultCursor
		{
			get
			{
				return this.Cursor;
			}
		}

		#region FireMouseEnterElement

		/// <summary>
		/// Element mouse enter and leave notifications from the managed controls come in here and
		/// are raised as this component's events.
		/// </summary>
		void IUltraControl.FireMouseEnterElement(UIElementEventArgs e)
		{
			this.OnMouseEnterElement( e );
		}

		#endregion	//FireMouseEnterElement

		#region FireMouseLeaveElement

		void IUltraControl.FireMouseLeaveElement(UIElementEventArgs e)
		{
			this.OnMouseLeaveElement( e );
		}

		#endregion	//FireMouseLeaveElement

		#endregion // IUltraControl Implementation Methods
	}
}
