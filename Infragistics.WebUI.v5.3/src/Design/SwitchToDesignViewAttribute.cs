using System;

namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// AttributeClass for a property that needs to switch to Designview.
	/// </summary>
	[AttributeUsage(AttributeTargets.Property,Inherited = true,AllowMultiple=false)] 
	public class SwitchToDesignViewAttribute:System.Attribute
	{
		// default should be set to true
		//
		private bool allow = true;
		/// <summary>
		/// Passing false stops the property from switching to design view automatically.
		/// </summary>
		public SwitchToDesignViewAttribute(bool automatically)
		{
			allow = automatically;
		}

		//Access property methods
		public bool IsAllowed
		{
			get { return allow;}
			set {allow = value;}
		}
	}
}
