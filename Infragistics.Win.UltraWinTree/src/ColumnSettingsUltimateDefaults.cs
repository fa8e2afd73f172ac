/*
 * Fixed values for the tree's column layout, sizing, sorting, header and cell settings, each kept
 * as a constant of its setting's own type.
 */
using System.Drawing;

namespace Infragistics.Win.UltraWinTree
{
	internal class ColumnSettingsUltimateDefaults
	{
		internal const Infragistics.Win.Layout.GridBagLayoutAllowMoving			AllowColMoving			= Infragistics.Win.Layout.GridBagLayoutAllowMoving.Both;
		/// <summary>
		/// Labels can be resized only horizontally and cells not at all, while span sizing below is
		/// allowed in both directions for labels and cells alike.
		/// </summary>
		internal const LayoutSizing																					AllowLabelSizing		= LayoutSizing.Horizontal;
		internal const LayoutSizing																					AllowCellSizing			= LayoutSizing.None;

		internal const Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing AllowLabelSpanSizing	= Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.Both;
		internal const Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing AllowCellSpanSizing		= Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing.Both;

		internal const bool																													AllowSorting				= true;
		internal const bool																													ColumnHeaderWrapText		= false;
		internal const bool																													CellWrapText				= false;
		/// <summary>
		/// Separate with Top is a pairing that
		/// ColumnSettingsSettingsResolved.HasSeparateHeaderAreaInOutlookExpressViewStyle counts as
		/// a separate header area, since that check needs Separate and any position other than
		/// None.
		/// </summary>
		internal const NodeLayoutLabelStyle																					LabelStyle					= NodeLayoutLabelStyle.Separate;
		internal const NodeLayoutLabelPosition																			LabelPosition				= NodeLayoutLabelPosition.Top;
		internal const ShowBandNodes																								ShowBandNodes				= ShowBandNodes.OnlyForSiblingBands;
		internal const bool																													ShowSortIndicators			= true;

		/// <summary>
		/// None is the one value that ColumnSettingsSettingsResolved.AutoFitColumns treats as off,
		/// even in the Outlook Express view style.
		/// </summary>
		internal const AutoFitColumns                                                       AutoFitColumns              = AutoFitColumns.None;
		internal const UIElementBorderStyle																					BorderStyleCell				= UIElementBorderStyle.Solid;
		/// <summary>
		/// Cells get a Solid border and column headers a RaisedSoft border, alongside the XPThemed
		/// header style.
		/// </summary>
		internal const UIElementBorderStyle																					BorderStyleColumnHeader		= UIElementBorderStyle.RaisedSoft;
		internal const HeaderStyle																									HeaderStyle					= HeaderStyle.XPThemed;

		/// <summary>
		/// Size is a struct, which C# does not allow as a const, so this one value is static
		/// readonly instead; it is 16 by 16 pixels.
		/// </summary>
		internal static readonly Size																								ColumnHeaderImageSize		= new Size( 16, 16 );
        internal const ColumnAutoSizeMode                                                   ColumnAutoSizeMode          = ColumnAutoSizeMode.VisibleNodes;
		internal const CellClickAction																							CellClickAction				= CellClickAction.SelectNodeOnly;
		internal const AllowCellEdit																								AllowCellEdit				= AllowCellEdit.ActivateOnly;
		internal const TipStyleCell																									TipStyleCell				= TipStyleCell.Hide;
	}
}
