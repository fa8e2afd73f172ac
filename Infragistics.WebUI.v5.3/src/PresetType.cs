using System;

namespace Infragistics.WebUI
{
	/// <summary>
	/// Determines the type of properties are allowed to be serialized and restored through the serialization/persistence mechanism.
	/// </summary>
	[Flags]
	public enum PresetType
	{
		/// <summary>
		/// Includes appearance type attributes.
		/// </summary>
		Appearance		=	0x01,
        /// <summary>
		/// Includes behavior type properties.
		/// </summary>
		Behavior		=	0x02,
        /// <summary>
		/// Includes all properties.
		/// </summary>
		All				=	-1
	}

}
