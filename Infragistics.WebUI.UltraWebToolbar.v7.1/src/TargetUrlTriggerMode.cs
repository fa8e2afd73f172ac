/*
 * Bit flags; OnToggleSelectEither (3) equals Off (1) plus On (2).
 */
using System;

namespace Infragistics.WebUI.UltraWebToolbar {
	[Flags]
	public enum TargetUrlTriggerMode {
		OnToggleSelectOff = 0x01,
		OnToggleSelectOn = 0x02,
		OnToggleSelectEither = 0x03
	};
}
