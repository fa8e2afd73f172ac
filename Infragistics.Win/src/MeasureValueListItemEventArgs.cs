#region Using directives

using System;
using Infragistics.Shared;
using System.Windows.Forms;

#endregion

namespace Infragistics.Win
{
	#region MeasureValueListItemEventArgs

	/// <summary>
	/// <see cref="MeasureValueListItemEventArgs"/> are passed to the <see cref="MeasureValueListItemEventHandler"/> delegate of the <see cref="ValueList.MeasureValueListItem"/> event.
	/// </summary>
	public class MeasureValueListItemEventArgs : EventArgs
	{
		/// <summary>
		/// Initializes a new <see cref="MeasureValueListItemEventArgs"/> instance.
		/// </summary>
		/// <param name="measureItemEventArgs">Standard Windows Forms <see cref="MeasureItemEventArgs"/> that specify such item information as the graphics context (hdc) and the height and width of the item being drawn.</param>
		/// <param name="valueListItem">The <see cref="ValueListItem"/> whose size is to be calculated.</param>
		/// <param name="resolvedAppearance">The <see cref="Infragistics.Win.AppearanceData"/> that will be used to measure the item.</param>
        /// <seealso cref="MeasureValueListItemEventArgs"/>
		public MeasureValueListItemEventArgs( MeasureItemEventArgs measureItemEventArgs, 
			ValueListItem				valueListItem,
			AppearanceData				resolvedAppearance )
		{
			// Stored as given without null checks; the properties return these same references.
			this.measureItemEventArgs	= measureItemEventArgs;
			this.valueListItem			= valueListItem;
			this.resolvedAppearance		= resolvedAppearance;
		}

		#region Private Members

		private MeasureItemEventArgs measureItemEventArgs;
		/// <summary>
		/// Defaults to true so the standard measurement runs unless a handler opts out.
		/// </summary>
		private bool doDefaultMeasuring = true;
		private ValueListItem valueListItem = null;

		#endregion
		
		#region Public Methods/Properties

		#region DoDefaultMeasuring

		/// <summary>
		/// Set only by the constructor; there is no setter, so the appearance passed in is the one
		/// reported to handlers.
		/// </summary>
		private AppearanceData resolvedAppearance;

		/// <summary>
		/// Gets or sets whether to perform default measuring of the item.
		/// </summary>
		public bool DoDefaultMeasuring
		{
			get	{ return this.doDefaultMeasuring; }
			set { this.doDefaultMeasuring = value; }
		}

		#endregion DoDefaultMeasuring

		#region DrawItemEventArgs	

		/// <summary>
		/// Returns the <see cref="MeasureItemEventArgs"/> instance specified for this object
		/// </summary>
		public MeasureItemEventArgs MeasureItemEventArgs
		{
			// Handlers that set DoDefaultMeasuring to false change the size through this object.
			get { return this.measureItemEventArgs; }
		}
		#endregion DrawItemEventArgs

		#region ValueListItem

		/// <summary>
		/// Gets the value of the <see cref="ValueListItem"/> whose size is to be calculated.
		/// </summary>
		public ValueListItem ValueListItem
		{
			get { return this.valueListItem; }
		}

		#endregion ValueListItem

		#region Appearance

		/// <summary>
		/// Returns all the appearance info
		/// </summary>
		public AppearanceData ResolvedAppearance
		{
			get { return this.resolvedAppearance;}
		}

		#endregion Appearance
		#endregion Public Methods 
	}
	#endregion MeasureValueListItemEventArgs
}
