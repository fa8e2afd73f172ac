using System;
using System.ComponentModel;
using System.Resources;
using System.Web.UI;
using System.Web.UI.WebControls;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls.Buttons
{
	/// <summary>
	/// An object with client side events and client scripts.
	/// </summary>
	public class ButtonClientSideEvents : IStateManager
	{
		#region Const

		/// <summary>
		/// These single-letter keys must stay distinct and must not change, because they are saved
		/// in view state. The letters skip "I" and "J", and they are out of alphabetical order for
		/// Focus and MouseDown.
		/// </summary>
		private const string InitializeID = "A";		
		private const string ClickID = "B";		
		private const string PaintID = "C";		
		private const string KeyDownID = "D";		
		private const string KeyUpID = "E";		
		private const string BlurID = "F";		
		private const string FocusID = "H";		
		private const string MouseDownID = "G";		
		private const string MouseUpID = "K";		
		private const string MouseMoveID = "L";		
		private const string MouseOutID = "M";		
		private const string MouseOverID = "N";	
	
		private const string ClientSideEventEditor = "Infragistics.WebUI.Design.ClientSideEventEditor, " + AssemblyRef.InfragisticsDesign;

		#endregion Const
		#region Constructors
		/// <summary>
		/// constructor
		/// </summary>
		public ButtonClientSideEvents()
		{
			
		}
		/// <summary>
		/// constructor with the parameter
		/// </summary>
		/// <param name="isTrack">
		/// <b>true</b> if the properties of the object should be tracked in the viewstate, else <b>false</b>
		/// </param>
		internal ButtonClientSideEvents( bool isTrack )
		{
			if( isTrack )
			{
				((IStateManager)this).TrackViewState();
			}
		}

		#endregion Constructors
		#region Initialize

		/// <summary>
		/// Gets or sets a function that will be invoked after the control has loaded all its child controls and client-side event listeners 
		/// have been registered. This function can be called anything you want, but should take the GUID 
		/// ID of the button as a parameter. This function can be used, for example, to set up mouse event 
		/// listeners on the button, or to initialize the content of the button.
		/// </summary>
		/// <remarks>
		/// <seealso cref="ClickID"/>
		/// <seealso cref="KeyDownID"/>
		/// <seealso cref="KeyUpID"/>
		/// <seealso cref="BlurID"/>
		/// <seealso cref="FocusID"/>
		/// <seealso cref="MouseDownID"/>
		/// <seealso cref="MouseMoveID"/>
		/// <seealso cref="MouseOutID"/>
		/// <seealso cref="MouseOverID"/>
		/// <seealso cref="MouseUpID"/>
		/// <seealso cref="PaintID"/>
		/// <seealso cref="InitializeID"/>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. Initialize = ButtonInitialize</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks>
		[DefaultValue("")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_Initialize")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton")]
		public string Initialize 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.InitializeID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.InitializeID, value);
			}
		}
		
		#endregion Initialize
        
		#region Click

		/// <summary>
		/// Gets or sets a function that will be invoked when an internal button is clicked. This function 
		/// can be called anything you want, but should take for its two arguments the GUID ID of the button, 
		/// and the current event.
		/// </summary>
		/// <remarks>
		/// <seealso cref="ClickID"/>
		/// <seealso cref="KeyDownID"/>
		/// <seealso cref="KeyUpID"/>
		/// <seealso cref="BlurID"/>
		/// <seealso cref="FocusID"/>
		/// <seealso cref="MouseDownID"/>
		/// <seealso cref="MouseMoveID"/>
		/// <seealso cref="MouseOutID"/>
		/// <seealso cref="MouseOverID"/>
		/// <seealso cref="MouseUpID"/>
		/// <seealso cref="PaintID"/>
		/// <seealso cref="InitializeID"/>
		/// <para>You may provide a function name only or a function call with parameters.</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks>
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_Click")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string Click 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.ClickID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.ClickID, value);
			}
		}
		
		#endregion Click
        
		#region Paint
		
		/// <summary>
		/// Gets or sets a function that will be called when the button gets painted.
		/// </summary>
		/// <remarks>
		/// <seealso cref="ClickID"/>
		/// <seealso cref="KeyDownID"/>
		/// <seealso cref="KeyUpID"/>
		/// <seealso cref="BlurID"/>
		/// <seealso cref="FocusID"/>
		/// <seealso cref="MouseDownID"/>
		/// <seealso cref="MouseMoveID"/>
		/// <seealso cref="MouseOutID"/>
		/// <seealso cref="MouseOverID"/>
		/// <seealso cref="MouseUpID"/>
		/// <seealso cref="PaintID"/>
		/// <seealso cref="InitializeID"/>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. Paint = ButtonPaint</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_Paint")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string Paint 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.PaintID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.PaintID, value);
			}
		}
		
		#endregion Paint

		#region KeyDown

		/// <summary>
		/// Gets or sets a function that will be called when a key is pressed down.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <seealso cref="ClickID"/>
		/// <seealso cref="KeyDownID"/>
		/// <seealso cref="KeyUpID"/>
		/// <seealso cref="BlurID"/>
		/// <seealso cref="FocusID"/>
		/// <seealso cref="MouseDownID"/>
		/// <seealso cref="MouseMoveID"/>
		/// <seealso cref="MouseOutID"/>
		/// <seealso cref="MouseOverID"/>
		/// <seealso cref="MouseUpID"/>
		/// <seealso cref="PaintID"/>
		/// <seealso cref="InitializeID"/>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. KeyDown = ButtonKeyDown</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_KeyDown")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string KeyDown 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.KeyDownID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.KeyDownID, value);
			}
		}
		
		#endregion KeyDown
        
		#region KeyUp

		/// <summary>
		/// Gets or sets a function that will be called when a key is released.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. KeyUp = ButtonKeyUp</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_KeyUp")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string KeyUp 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.KeyUpID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.KeyUpID, value);
			}
		}
		
		#endregion KeyUp
        
		#region Focus

		/// <summary>
		/// Gets or sets a function that will be called when button gets focus.
		/// This function can be called anything you want, but should
		/// take for its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. Focus = ButtonFocus</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_Focus")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string Focus 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.FocusID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.FocusID, value);
			}
		}
		
		#endregion Focus
        
		#region Blur

		/// <summary>
		/// Gets or sets a function that will be called when button
		/// loses focus. This function can be called anything you want,
		/// but should take for its two arguments the GUID ID of the button,
		/// and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. Blur = ButtonBlur</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_Blur")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string Blur 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.BlurID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.BlurID, value);
			}
		}
		
		#endregion Blur
        
		#region MouseDown

		/// <summary>
		/// Gets or sets a function that will be called when the mouse button is down over a button.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. MouseDown = ButtonMouseDown</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_MouseDown")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string MouseDown 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.MouseDownID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.MouseDownID, value);
			}
		}
		
		#endregion MouseDown

		#region MouseUp

		/// <summary>
		/// Gets or sets a function that will be called when the mouse button is released over a button.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. MouseUp = ButtonMouseUp</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_MouseUp")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string MouseUp 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.MouseUpID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.MouseUpID, value);
			}
		}
		
		#endregion MouseUp
        
		#region MouseMove

		/// <summary>
		/// Gets or sets a function that will be called when the mouse is moved over a button.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. MouseMove = ButtonMouseMove</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_MouseMove")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string MouseMove 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.MouseMoveID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.MouseMoveID, value);
			}
		}
		
		#endregion MouseMove
        
		#region MouseOut

		/// <summary>
		/// Gets or sets a function that will be called when the mouse cursor is moved away from a button.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. MouseOut= ButtonMouseOut</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_MouseOut")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string MouseOut 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.MouseOutID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.MouseOutID, value);
			}
		}
		
		#endregion MouseOut
        
		#region MouseOver

		/// <summary>
		/// Gets or sets a function that will be called when the mouse cursor is moved over a button.
		/// This function can be called anything you want, but should take for
		/// its two arguments the GUID ID of the button, and the current event.
		/// </summary>
		/// <remarks>
		/// <para>Note: You may provide a function name only or a function call with parameters.</para>
		/// <para>If you provide a function name only, then internally parameters will be added automatically. </para>
		/// <para>E.g. MouseOver= ButtonMouseOver</para>
		/// <para>To get the button object call function GetControlFromGuid($1) or its alias $C($1)</para>
		/// <para>E.g. ButtonObject = GetControlFromGuid($1) </para>
		/// <para>Or ButtonObject = $C($1)</para>
		/// <para>where $1 means the first parameter of the envet.</para>
		/// </remarks> 
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ClientSideEvents_MouseOver")]
		[Infragistics.WebUI.Design.ClientSideEventArguments("oButton, oEvent")]
		[Editor(ButtonClientSideEvents.ClientSideEventEditor, typeof(System.Drawing.Design.UITypeEditor))]
		public string MouseOver 
		{
			get 
			{
				object obj = this.ViewState[ButtonClientSideEvents.MouseOverID];
				return (obj is string) ? (string)obj : String.Empty;
			}
			set 
			{ 
				this.SetVal(ButtonClientSideEvents.MouseOverID, value);
			}
		}
		
		#endregion MouseOver
        
		#region SetVal

		private void SetVal(string id, string val)
		{
			if (null != val)
			{
				// The value is trimmed, then trailing commas and spaces are removed. For example,
				// "f(a), ," becomes "f(a)". A null value is stored as it is.
				val = val.Trim();
				int i = val.Length - 1;
				// Eliminate any trailing commas
				while ( i >= 0 && ( ',' == val[i] || ' ' == val[i] ) )
				{
					val = val.Substring(0, i);
					i--;
				}
			}
			
			// A null value is still stored, and the getter then reads it as an empty string.
			this.ViewState[id] = val;
		}

		#endregion setVal

		#region ToString

		/// <summary>
		/// Returns a string that represents the current object.
		/// </summary>
		/// <returns>System.String</returns>
		public override string ToString( )
		{
			string text = String.Empty;

			if ( HasData() )
			{
				try
				{
					text = SR.GetString("Button_ToString_HasData");
				}
				catch(MissingManifestResourceException)
				{
				}
			}
			return text;
		}

		#endregion ToString
        
		#region Reset

		/// <summary>
		/// Resets the state of the button content type.
		/// </summary>
		public void Reset( )
		{
			if ( null != this.viewState )
			{
				this.viewState.Clear( );
			}
		}

		#endregion Reset

		#region Internal business methods
		internal bool HasData()
		{
			// Without a bag, or with an empty one, this returns early and does not create a bag
			// through the getters.
			if( !ButtonClientSideEvents.IsDataPossible( this ) )
				return false;
			// Only lengths are checked, so a stored empty string still counts as no data.
			return	this.Initialize.Length > 0 ||
				this.Click.Length > 0 ||
				this.Blur.Length > 0 ||
				this.Focus.Length > 0 ||
				this.KeyDown.Length > 0 ||
				this.KeyUp.Length > 0 ||
				this.MouseDown.Length > 0 ||
				this.MouseMove.Length > 0 ||
				this.MouseOut.Length > 0 ||
				this.MouseUp.Length > 0 ||
				this.MouseOver.Length > 0 ||
				this.Paint.Length > 0;
		}
		#endregion Internal business methods

		#region Copy
		/// <summary>
		/// Copies the client side events to the current events object.
		/// </summary>
		public void Copy( ButtonClientSideEvents evts )
		{
			// A source with no data leaves this object unchanged. It does not clear it, which is
			// unlike ButtonAppearance.CopyFrom.
			if( !ButtonClientSideEvents.IsDataPossible( evts ) )
				return;
			// Each value goes through SetVal, so copied values are trimmed again and stored even
			// when empty.
			this.Initialize = evts.Initialize;			
			this.Click = evts.Click;			
			this.KeyUp = evts.KeyUp;		
			this.KeyDown = evts.KeyDown;		
			this.Blur = evts.Blur;		
			this.Focus = evts.Focus;		
			this.MouseDown = evts.MouseDown;		
			this.MouseMove = evts.MouseMove;		
			this.MouseOut = evts.MouseOut;		
			this.MouseUp = evts.MouseUp;		
			this.MouseOver = evts.MouseOver;		
			this.Paint = evts.Paint;		
		}
		/// <summary>
		/// Returns true if the ViewState of the given events is not null and has items.
		/// </summary>
		internal static bool IsDataPossible( ButtonClientSideEvents evts )
		{
			return ( null != evts &&
				null != evts.viewState &&
				evts.viewState.Count > 0 );
		}
		#endregion Copy

		#region IStateManager

		internal StateBag ViewState
		{
			get
			{
				if (this.viewState == null)
				{
					this.viewState = new StateBag(false);
					if (this.isTrackingViewState)
					{
						((IStateManager)this.viewState).TrackViewState();
					}
				}
				return this.viewState;
			}
		}

		bool IStateManager.IsTrackingViewState
		{
			get { return this.isTrackingViewState; }
		}

		void IStateManager.LoadViewState(object savedState)
		{
			((IStateManager)this.ViewState).LoadViewState( savedState );
		}

		object IStateManager.SaveViewState()
		{
			return null != this.viewState ? ((IStateManager)this.viewState).SaveViewState() : null;
		}

		void IStateManager.TrackViewState()
		{
			// A second call does nothing, so the constructor and the parent can both call this
			// without side effects.
			if ( this.isTrackingViewState )
				return;

			this.isTrackingViewState = true;
			
			if (this.viewState != null)
			{
				((IStateManager)this.viewState).TrackViewState();
			}
		}

		#endregion IStateManager

		#region Private fields
		
		private StateBag viewState;
		private bool isTrackingViewState = false;

		#endregion Private Fields
	}
}
