/*
 * Description attribute that treats its constructor text as a resource key and swaps in the
 * looked-up string the first time Description is read. Later reads return the cached value, and a
 * missing key yields an empty description because SR.GetString returns string.Empty.
 */
using System;

namespace Infragistics.WebUI.Shared
{
	[AttributeUsage(AttributeTargets.All)]
	sealed class LocalizedDescriptionAttribute : System.ComponentModel.DescriptionAttribute
	{
		bool loaded = false;

		public LocalizedDescriptionAttribute(string description) : base(description)
		{   
		}

		public override string Description 
		{
			get 
			{
				if (!loaded) 
				{
					loaded = true;
					DescriptionValue = SR.GetString(base.Description);
				}
				return base.Description;
			}
		}
	}
}
