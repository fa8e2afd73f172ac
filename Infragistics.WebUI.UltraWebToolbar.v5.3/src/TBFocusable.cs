namespace Infragistics.WebUI.UltraWebToolbar
{	
	using System;
	using System.ComponentModel;

	/// <summary>
	/// This class is the base class for ToolBar objects that are focusable
	/// Means that could have TabIndex and AccessKey properties in addition to 
	/// standard object's properties
	/// </summary>
	[Serializable()]
	public abstract class TBFocusable : TBObject
	{			
		#region Base Class Overrides
		#region TabIndex
		/// <summary>
		/// TabIndex property for the object
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[NotifyParentProperty( true )]
		[LocalizedDescription("LD_UltraWebToolbar_P_TabIndex")]		
		[DefaultValue( -2 )]
		public int TabIndex
		{
			get
			{
                object savedIndex = this.ViewState[TBObject.TabIndexID];
                // -2 means unset; any stored value that is not an int reads as -2.
                if ((savedIndex is int) == false)
                    return -2;
                return (int)savedIndex;
			}
			set           
			{                
                this.ViewState[TBObject.TabIndexID] = value;
			}
		} 
		#endregion //TabIndex

		#region AccessKey
		/// <summary>
		/// AccessKey property for the object
		/// </summary>
		[NotifyParentProperty( true )]
		[LocalizedCategory("LC_Behavior")]		
		[Localizable(true)]		
		[DefaultValue("")]
		[LocalizedDescription("LD_TBFocusable_AccessKey")]
		public string AccessKey
		{
			get
			{
                object savedKey = this.ViewState[TBObject.AccessKeyID];
                if (savedKey is string == false)
                    return String.Empty;
                return (string)savedKey;			    
			}
			set
			{				
				// At most one character is allowed, for example "F". Null and "" are both
				// accepted; null is stored and then reads back as "".
				if(value != null && value.Length > 1)
					throw new ArgumentException("Value should contain no more than 1 letter.");

                this.ViewState[TBObject.AccessKeyID] = value;
			}
        }
		#endregion //AccessKey

        #region TabIndex0

        internal int TabIndex0
        {
            get
            {
                int tabIndex = this.TabIndex;
                // An unset item takes the toolbar's TabIndex, so the whole toolbar shares one tab
                // position unless an item overrides it.
                if (tabIndex == -2 && this.ToolBar != null)
                    return this.ToolBar.TabIndex;
                return tabIndex;
            }
        }
        #endregion
        #endregion //Base Class Overrides
	}
}
