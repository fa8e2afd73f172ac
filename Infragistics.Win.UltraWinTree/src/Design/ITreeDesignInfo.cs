using System;

namespace Infragistics.Win.UltraWinTree.Design
{
	/// <summary>
	/// ITreeDesignInfo
	/// </summary>
	public interface ITreeDesignInfo
	{
		/// <summary>
		/// BeforeDataSourceChanged
		/// </summary>
		event EventHandler BeforeDataSourceChanged;

		/// <summary>
		/// ForceSpanResizeMode
		/// </summary>
		bool ForceSpanResizeMode {
			// Both accessors are required, so implementers must let this flag be written as well
			// as read.
			get;
			set;
		}

		/// <summary>
		/// PreventColumnOverlap
		/// </summary>
		bool PreventColumnOverlap {
			// Like ForceSpanResizeMode, this must also be settable.
			get;
			set;
		}
	}
}
