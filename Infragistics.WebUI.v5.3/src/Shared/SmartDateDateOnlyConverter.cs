namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// The SmartDateDateOnlyConverter handles date only
	/// conversions.
	/// </summary>
	public class SmartDateDateOnlyConverter : SmartDateConverter
	{
		/// <summary>
		/// Determines the type of smart date conversion to
		/// be performed.
		/// </summary>
		/// <returns>A converter type of date.</returns>
		protected override int TypeOfFormat()
		{
			return Date;
		}
	}
}
