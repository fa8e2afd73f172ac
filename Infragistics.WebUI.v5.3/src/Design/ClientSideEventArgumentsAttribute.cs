using System;

namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// Attribute for design-time Intellisense support on the client-side
	/// events argument list.
	/// </summary>
    [AttributeUsage(AttributeTargets.All, AllowMultiple=false)] 
	public class ClientSideEventArgumentsAttribute : Attribute
	{
		private string arguments;
		/// <summary>
		/// Holds the argument list shown by Intellisense for a client-side event.
		/// </summary>
		public ClientSideEventArgumentsAttribute(String args)
		{
			arguments = args;
		}

		public string Arguments
		{
			get { return arguments; }
		}

	}
}
