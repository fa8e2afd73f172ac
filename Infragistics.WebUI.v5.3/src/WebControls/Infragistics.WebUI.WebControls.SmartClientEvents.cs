using System.Text;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Exposes a <see cref="WebObjectBase"/>-derived class
	/// interface whose storage is comprised of named client events
	/// that cannot be serialized using <see cref="WebObjectBase"/>'s internal
	/// dynamic properties support.
	/// </summary>
	public abstract class SmartClientEvents : WebObjectBase
	{
		/// <summary>
		/// constructor
		/// </summary>
		protected SmartClientEvents(object owner, bool trackViewState) : base(owner,trackViewState) {}


		/// <summary>
		/// customize this method to indicate which (if any) events
		/// require reentrant postback
		/// <para></para>
		/// note: events which specify this should also ascertain that they
		/// are not empty prior to issuing a postback
		/// </summary>
		protected virtual bool IsAutoPostBack(int indexOfClientEventName)
		{
			return false;
		}


		public virtual void Render(StringBuilder buffer)
		{
			// A null list renders nothing, so no separator or brackets appear.
			string[] events = GetClientEventNameList();
			if(events == null)
			{
				return;
			}
			for(int i = 0; i < events.Length; i ++)
			{
				if(i > 0)
				{
					buffer.Append(",");
				}
				// Each entry renders as ["name","script",true|false]; names and scripts are
				// appended without escaping, so a quote in either breaks the output.
				buffer.Append("[\"").Append(events[i]).Append("\",");
				buffer.Append("\"").Append(GetValue(events[i],string.Empty)).Append("\",");
				// The index passed is the event's position in the name list, so overrides must use
				// the same ordering.
				buffer.Append(IsAutoPostBack(i) ? "true" : "false");
				buffer.Append("]");
			}
		
		}

		#region Value Property overrides

		/// <summary>
		/// customize this property to indicate that the object is empty if all
		/// it contains is a delimited list of empty client event declarations
		/// </summary>
		public override bool IsEmpty
		{
			get{			
				if (base.IsEmpty)
				{
					return true;
				}
				string[] clientEvents	= GetClientEventNameList();
				if (clientEvents == null)  
				{
					return true;
				}

				int i = clientEvents.Length;
				// Empty only when no named event has a script; a single non-empty script makes the
				// object non-empty.
				while(i-- > 0)
				{
					string script = GetValue(clientEvents[i],string.Empty);
					if(script.Length > 0)
					{
						return false;
					}
				}
				return true;
			}
		}
		#endregion

		#region abstract members
		/// <summary>
		/// note: this assumes the delimited value contains no whitespace
		/// </summary>
		protected abstract string[] GetClientEventNameList();
		#endregion
	}
}
