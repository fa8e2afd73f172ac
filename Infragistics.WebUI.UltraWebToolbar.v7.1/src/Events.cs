using System;
using System.Drawing;
using System.ComponentModel;

namespace Infragistics.WebUI.UltraWebToolbar
{
	#region EventFactories

	/// <summary>
	/// EventFactory base class that facilitates event creation 
	/// if the event type is generalized. 
	/// </summary>
	public abstract class EventFactory
	{
		private const int BUTTON_EVENT_IMPL = 0;

		/// <summary>
		/// One shared instance per supported event type, picked by the index constants.
		/// </summary>
		private static EventFactory[] factoryImpl = new EventFactory[] {
			(EventFactory)new ButtonEventFactory()
		};

		/// <summary>
		/// Abstract base method declaration
		/// </summary>
		/// <param name="typeOfEvent">The type of event to create</param>
		/// <param name="initParams">The arguments used to initialize the event</param>
		/// <returns>The created event, or null if the type is not supported</returns>
		public abstract EventArgs CreateEvent(Type typeOfEvent, object[] initParams);

		/// <summary>
		/// Only ButtonEvent has a factory; any other type returns null.
		/// </summary>
		public static EventFactory CreateFactory(Type typeOfEvent) 
		{
			if(typeof(ButtonEvent) == typeOfEvent) return factoryImpl[BUTTON_EVENT_IMPL];
			return null;
		}
	}

	/// <summary>
	/// EventFactory derived implementation for ButtonEvent
	/// </summary>
	internal class ButtonEventFactory : EventFactory
	{
		public override EventArgs CreateEvent(Type typeOfEvent, object[] initParams) 
		{
			// initParams must hold a TBarButton at 0 and the data at 1; the object overload is
			// chosen, so the state comes from the button's Selected.
			if(typeof(ButtonEvent) == typeOfEvent) return new ButtonEvent((TBarButton)initParams[0], initParams[1]);
			return null;
		}
	}
	#endregion

	#region Events
	/// <summary>
	/// Action event relating to changes in grouped button state.
	/// </summary>
	public class GroupButtonEvent : EventArgs
	{
		/// <summary>
		/// Creates an instance of GroupButtonEvent
		/// </summary>
		/// <param name="grp">The affected group</param>
		/// <param name="but">The affected button within the group</param>
		internal GroupButtonEvent(TBButtonGroup grp, TBarButton but)
		{
			button = but;
			group = grp;
		}
		
		internal GroupButtonEvent(TBButtonGroup grp, TBarButton but, object data) 
		{
			button = but;
			group = grp;
			this.data = data;
		}

		private TBarButton button;
		private object data;
		private TBButtonGroup group;


		public TBarButton Button
		{
			get { return button;}
		}

		public TBButtonGroup Group
		{
			get { return group; }
		}
		
		public object Data
		{
			get {return data;}
		}
	}
	/// <summary>
	/// Action event relating to changes in button state.
	/// </summary>
	public class ButtonEvent : EventArgs
	{
		/// <summary>
		/// Whether the newly affected selected state is depressed.
		/// </summary>
		public bool buttonDown;
		/// <summary>
		/// Creates an instance of ButtonEvent
		/// </summary>
		/// <param name="butt">Affected button</param>
		/// <param name="bDepressed">New state for the button</param>
		internal ButtonEvent(TBarButton butt, bool bDepressed)
		{
			this.butt = butt;
			this.buttonDown = bDepressed;
		}

		internal ButtonEvent(TBarButton butt, object data) 
		{
			this.butt = butt;
			this.data = data;
			// The down state is read from the button at creation time, not passed in.
			this.buttonDown = butt.Selected;
		}

		/// <summary>
		/// Button for which this event is occuring.
		/// </summary>
		public TBarButton Button
		{
			get { return butt; }
		}

		/// <summary>
		/// Additional data passed with the event
		/// </summary>
		public object Data 
		{
			get {return data;}
		}

		private TBarButton butt = null;
		private object data = null;
	}

	/// <summary>
	/// Event used when a toolbar has moved.
	/// </summary>
	public class LocationChangedEvent : EventArgs
	{
		/// <summary>
		/// New X and Y coordinates of the toolbar.
		/// </summary>
		public Point Location;
		/// <summary>
		/// Creates an instance of LocationChangedEvent
		/// </summary>
		/// <param name="location">The affected toolbar's new location</param>
		public LocationChangedEvent(Point location)
		{
			Location = location;
		}
	}

	/// <summary>
	/// Event used when an ItemBar's visible propert is about to change.
	/// This is a cancelable version of that event.
	/// </summary>
	public class VisibleChangingEvent : System.ComponentModel.CancelEventArgs
	{
		private TBarButton buttonRef;
		private bool visibility;
		/// <summary>
		/// Creates an instance of VisibleChangingEvent
		/// </summary>
		/// <param name="targetButton">The button whose visible property is being modified</param>
		/// <param name="newVisibility">The visible state the button will assume if the action isn't cancelled.</param>
		public VisibleChangingEvent(TBarButton targetButton, bool newVisibility)
		{
			this.buttonRef = targetButton;
			this.visibility = newVisibility;
		}

		/// <summary>
		/// Visibility state that will result if the event isn't cancelled
		/// </summary>
		public bool NewValue
		{
			get{return visibility;}
		}

		/// <summary>
		/// The visibility state that was set before this event happened
		/// </summary>
		public bool OldValue
		{
			// Derived by negation, which assumes the event is raised only when visibility actually
			// flips.
			get {return !visibility;}
		}

		/// <summary>
		/// Reference to the button whose visibility is changing
		/// </summary>
		public TBarButton Button
		{
			get {return buttonRef;}
		}
	}
	#endregion
}
