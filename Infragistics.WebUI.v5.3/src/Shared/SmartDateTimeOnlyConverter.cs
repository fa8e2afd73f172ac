namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// SmartDateTimeOnlyConverter only handles time
	/// conversions for a SmartDate object.
	/// </summary>
	public class SmartDateTimeOnlyConverter : SmartDateConverter
	{
		/// <summary>
		/// Determines what type of conversion (time only) to use.
		/// </summary>
		/// <returns>An integer for the time only conversion type.</returns>
		protected override int TypeOfFormat()
		{
			return Time;
		}
	}
}
