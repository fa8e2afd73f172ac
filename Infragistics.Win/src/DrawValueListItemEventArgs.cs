#region Using directives
using System;
using Infragistics.Shared;
using System.Windows.Forms;
#endregion

namespace Infragistics.Win
{


	#region DrawValueListItemEventArgs

	/// <summary>
	/// Event arguments for drawing a <see cref="ValueListItem"/>.
	/// </summary>
	public class DrawValueListItemEventArgs : EventArgs
	{
		/// <summary>
		/// Initializes a new instance of the DrawValueListItemEventArgs class.
		/// </summary>
		public DrawValueListItemEventArgs(DrawItemEventArgs	drawItemEventArgs,
			ValueListItem valueListItem,
			AppearanceData resolvedAppearance )
		{
			// The arguments are stored as given, with no null checks, so handlers must allow for
			// any of them being null.
			this.drawItemEventArgs = drawItemEventArgs;
			this.valueListItem = valueListItem;
			this.resolvedAppearance = resolvedAppearance;
		}

		#region Properties

		#region DoDefaultDrawing

		private AppearanceData	resolvedAppearance;
		private DrawItemEventArgs drawItemEventArgs;
		/// <summary>
		/// Defaults to true so the item is drawn normally unless a handler clears it.
		/// </summary>
		private bool doDefaultDrawing = true;
		private ValueListItem valueListItem = null;

		/// <summary>
		/// Gets or sets whether to perform default drawing of the item. The default value is True.
		/// </summary>
		public bool DoDefaultDrawing
		{
			get { return this.doDefaultDrawing; }
			set { this.doDefaultDrawing = value;}
		}

		#endregion DoDefaultDrawing

		#region ResolvedAppearance


		/// <summary>
		/// Gets the appearance that would be applied
		/// </summary>
		public AppearanceData ResolvedAppearance
		{
			// Read-only, so a handler sees the resolved appearance but cannot swap in another
			// object.
			get { return this.resolvedAppearance; }
		}

		#endregion ResolvedAppearance

		#region DrawItemEventArgs

		/// <summary>
		/// Gets the DrawItemEventArgs
		/// </summary>
		public DrawItemEventArgs DrawItemEventArgs
		{
			get { return this.drawItemEventArgs; }
		}
		#endregion DrawItemEventArgs

		#region ValueListItem

		/// <summary>
		/// Gets the ValueListItem being drawn.
		/// </summary>
		public ValueListItem ValueListItem
		{
			get { return this.valueListItem; }
		}

		#endregion ValueListItem

		#endregion Properties
    }
	#endregion DrawValueListItemEventArgs
}
