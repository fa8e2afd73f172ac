using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Design;
using Infragistics.Win.AppStyling;

namespace Infragistics.Win
{
	#region EditorRendererControl

	/// <summary>
	/// Hidden host control that draws one embeddable editor for an owner and context. It never
	/// takes focus, so the owner's in-place editor does not see a focus loss.
	/// </summary>
	internal class EmbeddableEditorRendererControl : UltraControlBase
	{
		#region Private Members

		private EmbeddableEditorBase editor = null;
		private EmbeddableEditorOwnerBase owner = null;
		private object ownerContext = null;
		private ControlUIElementBase controlElement = null; 
        
		// We should always dispose a font we 
		// have cloned.
		//
		private Font fontToDispose = null;


		#endregion Private Members

		#region Constructor

		internal EmbeddableEditorRendererControl()
		{
			// Not selectable, so keyboard focus never lands on this control.
			base.SetStyle( ControlStyles.Selectable, false );

			// The control handles mouse messages itself instead of through the default processing.
			base.SetStyle( ControlStyles.UserMouse, true );

			// Click events are not raised, so mouse input reaches only the element tree.
			base.SetStyle( ControlStyles.StandardClick, false );

			// Applies the style changes set above to the window that already exists.
			base.UpdateStyles();

			// move this here since Rect doesn't get set if it's not in the constructor
			ControlUIElement.Rect = this.ClientRectangle;
		}

		#endregion Constructor

		#region Initialize

		/// <summary>
		/// Both editor and owner are required, and the context may be null. Calling this again
		/// swaps in new values and rebuilds the element tree.
		/// </summary>
		internal void Initialize( 
			EmbeddableEditorBase editor,
			EmbeddableEditorOwnerBase owner,
			object ownerContext) 
		{
			if ( editor == null )
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_168"), SR.GetString("LE_ArgumentNullException_168"));

			if ( owner == null )
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_67"), SR.GetString("LE_ArgumentNullException_169"));      

			this.editor		= editor;
			this.owner		= owner;
			this.ownerContext = ownerContext;
            // The font comes from the owner's control for this context, so it must be set after
            // the owner and context fields are stored.
            this.ApplyOwnerFont();

			// When this method is called dirty the child elements so they get
			// regenerated based on the new values of the entries
			this.ControlUIElement.DirtyChildElements();
		}
		#endregion Initialize

		#region ApplyOwnerFont

		private void ApplyOwnerFont()
		{
			// Using a value type when it is Inherit also resets the
			// AmbientPropertiesChanged flag on the font property so when the
			// owner's font property changed, the combo control will not know
			// anything changed. So we clone it but we also need to dispose it
			// only when its no longer assigned to the control.
			//
			Control ownerCtl = this.Owner != null ? this.Owner.GetControl(this.OwnerContext) : null;

			if (ownerCtl != null)
			{
				Font ownerFont = ownerCtl.Font;

				// The clone is owned by this control and is released through fontToDispose.
				Font newFont = ownerFont != null ? (Font)ownerFont.Clone() : null;

				this.Font = newFont;

				// If the setter did not keep this instance, the clone is never used and is
				// disposed at once, so it does not leak.
				if (!object.ReferenceEquals(this.Font, newFont))
				{
					newFont.Dispose();
				}
				else
				{
					// The old clone is released only once the new one has replaced it as the
					// control's font, so the font in use is never disposed.
					if (this.fontToDispose != null)
						this.fontToDispose.Dispose();

					this.fontToDispose = newFont;
				}
			}
		}
		#endregion //ApplyOwnerFont

		#region OnFontChanged

		/// <summary>
		/// Re-applies the owner's font whenever the font changes, so the font always follows the
		/// owner. Re-entry is assumed to end once the setter sees no change.
		/// </summary>
		protected override void OnFontChanged(EventArgs e)
		{
			this.ApplyOwnerFont();
			base.OnFontChanged (e);
		}

		#endregion //OnFontChanged

		#region Properties

		#region Editor
		
		internal EmbeddableEditorBase Editor
		{
			get
			{
				return this.editor;	
			}
		}

		#endregion Editor

		#region Owner

		internal EmbeddableEditorOwnerBase Owner
		{
			get
			{
				return this.owner;	
			}
		}

		#endregion Owner

		// OwnerContext property returns the placeholder object
		// passed into the initialize method
		#region OwnerContext

		internal object OwnerContext
		{
			get
			{
				return this.ownerContext;	
			}
		}

		#endregion OwnerContext

		#region ControlUIElement

		/// <summary>
		/// Returns the primary element associated with this control (read-only)
		/// </summary>
		protected override ControlUIElementBase ControlUIElement
		{
			get 
			{
				// Created lazily on first use, which can happen from the constructor, before any
				// other field is set.
				if ( this.controlElement == null )
					this.controlElement = new MainUIElement( this );

				return this.controlElement; 
			}
		}

		#endregion ControlUIElement
    
		#endregion Properties Methods
  
		#region OnResize

		/// <summary>
		/// Overridden. Called when control is resized
		/// </summary>
		/// <param name="e"></param>
		protected override void OnResize(EventArgs e)
		{
			// The control has already been resized at this point so we
			// need to update our control element's rect before calling the
			// base so we force the resizing to happen
			this.ControlUIElement.DirtyChildElements();

			// The tree was dirtied before the base call, so anything the base raises sees stale
			// children. The rect is then synced to the new client area.
			base.OnResize (e);

			this.ControlUIElement.Rect = this.ClientRectangle;
		}

		#endregion OnResize

		#region OnSizeChanged

		/// <summary>
		/// overridden. Marks the child elements dirty and updates the main 
		/// element with the new rect
		/// </summary>
		/// <param name="e"></param>
		protected override void OnSizeChanged(EventArgs e)
		{
			// The control has already been resized at this point so we
			// need to update our control element's rect before calling the
			// base so we force the resizing to happen
			this.ControlUIElement.DirtyChildElements();

			base.OnSizeChanged (e);

			this.ControlUIElement.Rect = this.ClientRectangle;
		}

		#endregion OnSizeChanged

		#region Dispose

		/// <summary>
		/// Overridden. Releases the cloned font once the control is disposed.
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose(bool disposing)
		{
			// The font is disposed only after the base dispose, so the control no longer uses it
			// when it is released.
			base.Dispose( disposing );

			if ( this.fontToDispose != null )
			{
				this.fontToDispose.Dispose();
				this.fontToDispose = null;
			}
		}

		#endregion //Dispose

		
		#region Class MainUIElement

		/// <summary>
		/// Main UIElement of the control's element tree
		/// </summary>
		private class MainUIElement : ControlUIElementBase
		{
			#region Private Vars

			private EmbeddableEditorRendererControl rendererControl	   = null;
			private EmbeddableUIElementBase			embeddableElement  = null;

			#endregion Private Vars
    
			#region Constructor
			internal MainUIElement( EmbeddableEditorRendererControl control ) : base( control, control, false )
			{
				if ( control == null )
					throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_170"), SR.GetString("LE_ArgumentNullException_170"));

				this.rendererControl = control;
			}
			#endregion Constructor

			#region Rect
			public override System.Drawing.Rectangle Rect
			{
				get
				{
					return base.Rect;
				}
				set
				{
					// The child tree is rebuilt only when the rect really changes, so setting the
					// same rect again costs nothing.
					if ( this.rectValue != value )
					{
						base.Rect = value;

						// Call Verify child elements with positions set to true
						// to force the child elements to rebuild
						this.VerifyChildElements( true );
					}
				}
			}
			#endregion  Rect

			#region RendererControl

			private EmbeddableEditorRendererControl RendererControl
			{
				get
				{
					return this.rendererControl;
				}
			}
			#endregion // RendererControl

			#region PositionChildElements
			/// <summary>
			/// Overridden. Creates the child elements of this element (if any) and
			/// positions them within our rect.
			/// </summary>
			protected override void PositionChildElements()
			{
				// Without an editor and an owner there is nothing to draw, so the tree stays
				// empty.
				if ( this.RendererControl == null || this.RendererControl.Editor == null )
					return;

				// added check for control owner being null since we need
				// to use the control's owner for getting the embeddable element
				//
				if ( this.RendererControl.Owner == null )
					return;
      
				EmbeddableEditorBase	 editor		 = this.RendererControl.Editor;
				EmbeddableEditorOwnerBase  owner		 = this.RendererControl.Owner;
				object					 ownerContext = this.RendererControl.OwnerContext;
    
				// Set the parent element to ourselves and get a cached
				// element returned from the embedded editor or have it create a new
				// one if necessary
				this.embeddableElement = 
					editor.GetEmbeddableElement( this, 
												 owner, 
												 ownerContext,
											     false, 
												 false,
												 false,
												 true,  // allow new
												 this.embeddableElement );

				// clear the child elements collection
				this.ChildElements.Clear();

				// If it's not null then position it to the region inside of our
				// borders and add it.
				//
				if ( null != this.embeddableElement )
				{
					// The editor fills the area inside this element's borders.
					this.embeddableElement.Rect = this.RectInsideBorders;
					this.ChildElements.Add( this.embeddableElement );
				}
			}
			#endregion PositionChildElements

			#region OnPreMouseDown

			/// <summary>
			/// Overridden. Called before the OnMouseDown method.
			/// If it returns true no further processing will occur. Default is false.
			/// </summary>
			protected override bool OnPreMouseDown(ref MouseMessageInfo msgInfo)
			{
				// return true here to indicate to the control element framework
				// that the control is not to receive focus in response to
				// a mouse down message. This is becuase if we receive focus
				// ourselves when our parent control gets focus the 
				// in place editor will think that it lost focus and will hide
				// itself. By returning true from this method, we are ensuring 
				// that focus cannot not be moved to us, because mouse message 
				// processing is stopped when the preprocess method returns true.
				return true;
			}
			#endregion OnPreMouseDown
		}
		#endregion // Class MainUIElement
	}
	#endregion //EditorRendererControl

	#region EmbeddableEditorRendererControlEx
	/// <summary>
	/// Variant that returns -1 (HTTRANSPARENT) from WM_NCHITTEST, so mouse input falls through to
	/// the window underneath.
	/// </summary>
	internal class EmbeddableEditorRendererControlEx : EmbeddableEditorRendererControl
	{
		private const int WM_NCHITTEST = 0x0084;

		#region Constructor
		internal EmbeddableEditorRendererControlEx()
		{
		}
		#endregion //Constructor

		#region WndProc
		protected override void WndProc(ref Message m)
		{
			switch (m.Msg)
			{
				// The base handler is skipped, so no other hit-test result is ever returned.
				case WM_NCHITTEST:
					m.Result = new IntPtr(-1);
					return;
			}

			base.WndProc (ref m);
		}
		#endregion //WndProc
	}
	#endregion //EmbeddableEditorRendererControlEx
}
