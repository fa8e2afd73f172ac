/*
 * License attribute for classes that passes the component name to its base and reports a fixed
 * product list built once in the static constructor.
 */
using System;
using System.Security.Permissions;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.Shared
{
	[AttributeUsage(AttributeTargets.Class)]
	sealed class UltraLicenseAttribute : UltraLicenseAttributeBase
	{
		internal UltraLicenseAttribute( string componentName) : base(componentName)
		{
		}

		public override UltraProductInfoBase[] LicensedWithProducts
		{
			get
			{
				return products;
			}
		}
		/// <summary>
		/// Shared by all instances; LicensedWithProducts returns this same one-element array on
		/// every call rather than a copy.
		/// </summary>
		private static UltraProductInfoBase[] products;
		
		static UltraLicenseAttribute()
		{
			products = new UltraProductInfoBase[]
			{
				new UltraProductInfo("NetAdvantage Suite", "Infragistics.NET.Advantage", "8414", new Guid("{2353EDA0-6995-4113-807F-9EB2D7E31649}"), true, ProductType.WebControls, 5, 3)
			};
		}
	}
}
