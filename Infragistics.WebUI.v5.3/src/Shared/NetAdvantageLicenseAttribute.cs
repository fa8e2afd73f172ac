using System;
using Infragistics.Licensing;

namespace Infragistics.WebUI.Shared
{
    /// <summary>
    /// A class attribute which canapply to any single component specifying on
    /// which product(s) and/or which serial key the class's license is valid.
    /// </summary>
    /// <seealso cref="M:Infragistics.WebUI.Shared.ILicensedControl.LicensedWithProducts" />
    [AttributeUsage(AttributeTargets.Class)]
	public sealed class NetAdvantageLicenseAttribute:UltraLicenseAttributeBase
	{
	    /// <summary>
	    /// Constructs a license attribute to attach to the component
	    /// </summary>
	    public NetAdvantageLicenseAttribute() : base("NetAdvantage")
	    {

	    }
		
		/// <summary>
		/// Returns the products and/or specific serial licenses for which the container's license is valid.
		/// </summary>
		public override UltraProductInfoBase[] LicensedWithProducts
		{
			get
			{
				// Returns the shared array itself rather than a copy, so any element a caller
				// replaces is seen by every other instance and every later check.
				return products;
			}
		}
		
		/// <summary>
		/// Static and shared by every instance of this attribute, so every class marked with it
		/// reports the same single-entry product list. The array is built once, when the type is
		/// first initialized.
		/// </summary>
		private static UltraProductInfoBase[] products = new UltraProductInfoBase[] { 
                                                                                         new UltraProductInfo( 
			                                                                                                   "NetAdvantage Suite", "Infragistics.NET.Advantage", "8413",
			                                                                                                    new System.Guid("{2353EDA0-6995-4113-807F-9EB2D7E31649}"),
			                                                                                                    true, ProductType.WebFormsComponent,
            			                                                                                        (byte)5, 
                                                                                                                  (byte)3)};
	}
}
