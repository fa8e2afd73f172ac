/*
 * Resolves the tree's effective column behaviour from its UltraTreeColumnSettings by combining the
 * raw setting values with the control's view style and fixed fallbacks.
 */
namespace Infragistics.Win.UltraWinTree
{
	internal class ColumnSettingsSettingsResolved
	{
		private UltraTreeColumnSettings columnSettings = null;

		internal ColumnSettingsSettingsResolved( UltraTreeColumnSettings columnSettings )
		{
			this.columnSettings = columnSettings;
		}

		internal UltraTreeColumnSettings ColumnSettings { get { return this.columnSettings; } }

		internal bool AutoFitColumns 
		{ 
			// Outside the Outlook Express view style this is false whatever AutoFitColumns holds;
			// inside it, any value other than None counts as on.
			get 
			{ 
				// The only way auto fit can work is if we're in outlook express view style
				if ( !this.columnSettings.Control.IsViewStyleOutlookExpress )
					return false;

				return ( this.columnSettings.AutoFitColumns != Infragistics.Win.UltraWinTree.AutoFitColumns.None );
			}
		}

		internal bool HasSeparateHeaderAreaInOutlookExpressViewStyle
		{
			get
			{
				UltraTree ctrl = this.columnSettings.Control;
				// A missing control, or any view style other than Outlook Express, means there is
				// no separate header area.
				if ( ctrl == null || !ctrl.IsViewStyleOutlookExpress )
					return false;

				UltraTreeColumnSet relevantSet = this.columnSettings.OutlookExpressDisplayColumnSet;

				// All three conditions must hold: e.g. LabelStyle Separate with LabelPosition Top
				// gives true, while Separate with None, or no display column set at all, gives
				// false.
				return ( relevantSet != null &&
								 relevantSet.SettingsResolved.LabelStyle == NodeLayoutLabelStyle.Separate && 
								 relevantSet.SettingsResolved.LabelPosition != NodeLayoutLabelPosition.None );
			}
		}

		/// <summary>
		/// Property that returns a resolved value for TabNavigation
		/// </summary>
		internal TabNavigation TabNavigation
		{
			get
			{
				// Default is resolved to NextControl; any explicit value is returned unchanged.
				if (this.columnSettings.TabNavigation != TabNavigation.Default)
					return this.columnSettings.TabNavigation;

				return TabNavigation.NextControl;
			}
		}
	}
}
