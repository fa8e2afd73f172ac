/*
 * Three-way setting: None, the zero default, or On or Off.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
	internal enum PostChange
	{
		None,
		On,
		Off
	}
}
