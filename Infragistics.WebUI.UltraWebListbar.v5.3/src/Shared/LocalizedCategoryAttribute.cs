/*
 * Category attribute whose category text is looked up by key through SR.GetString when the
 * framework asks for the localized string.
 */
using System;

namespace Infragistics.WebUI.Shared
{
	[AttributeUsage(AttributeTargets.All)]
	sealed class LocalizedCategoryAttribute : System.ComponentModel.CategoryAttribute
	{

		public LocalizedCategoryAttribute(string category) : base(category)
		{
		}

		protected override string GetLocalizedString(string value)
		{
			return SR.GetString(value);
		}

	}
}
