/*
 * Bundles a pixel array with the edit state it belongs to and a modified flag. AdditionInfo
 * carries state-specific extras, such as the hot spot ChooseHotSpotState stores, and ChangeState
 * is set true by EditStateBase.PopulateEditInfo.
 */
namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for EditInfo.
	/// </summary>
	internal class EditInfo
	{
		private int[,]	image;
        private EditStateBase editState;
		private object	additionalInfo;
		private bool    changeState;
		private bool    modified;

		public EditInfo( int[,] image, EditStateBase editState, bool modified )
		{
			this.image = image;
			this.editState = editState;
			this.modified = modified;
		}

		public object AdditionInfo
		{
			get { return this.additionalInfo; }
			set { this.additionalInfo = value; }
		}

		public bool ChangeState
		{
			get { return this.changeState; }
			set { this.changeState = value; }
		}

		public EditStateBase EditState
		{
			get { return this.editState; }
		}

		public int[,] Image
		{
			get { return this.image; }
		}

		public bool Modified
		{
			get { return this.modified; }
		}
	}
}
