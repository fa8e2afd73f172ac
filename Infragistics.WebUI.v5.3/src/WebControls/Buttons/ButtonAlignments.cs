using System;
using System.ComponentModel;
using System.Resources;
using System.Web.UI;
using System.Web.UI.WebControls;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls.Buttons
{
	/// <summary>
	/// A set of properties for controlling the alignment of the Button content.
	/// </summary>
	public class ButtonAlignments
	{
		#region Consts

		/// <summary>
		/// The key suffixes run from 0 to NumOfProps - 1, because Reset rebuilds each key as "A"
		/// plus an index, so a new key must follow the pattern and NumOfProps must grow with it.
		/// </summary>
		private const string HorizontalAlignID	=	"A0";
		private const string TextImageAlignID	=	"A1";
		private const string VerticalAlignID	=	"A2";
		private const string VerticalAlignOfImageID	=	"A3";
		
		/// <summary>
		/// This must equal the number of "A" keys above, or Reset will leave some values behind in
		/// the owner's bag.
		/// </summary>
		private const int NumOfProps = 4;

		#endregion Consts

		#region Internals

		WebButtonBase owner;

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="owner"></param>
		internal ButtonAlignments( WebButtonBase owner)
		{
			this.owner = owner;
		}
		
		/// <summary>
		/// Gets the ViewState
		/// </summary>
		private StateBag ViewState
		{
			get 
			{
				// Without an owner, every read gets a new empty bag, so getters return their
				// defaults and setter values are lost.
				return null != this.owner ? 
					this.owner.GetBag() : 
					new StateBag();
			}
		}

		#endregion Internals

		#region HorizontalAll

		/// <summary>
		/// Gets or sets the horizontal alignment of the Button content.
		/// The default value is <see cref="HorizontalAlign.Center"/>
		/// </summary>
		[DefaultValue(HorizontalAlign.Center)]
		[LocalizedDescription("LD_Button_HorizontalAlign")]
		public HorizontalAlign HorizontalAll
		{
			get
			{
				object val = this.ViewState[ButtonAlignments.HorizontalAlignID];
				// A missing key or a value of another type reads as the default, so a cleared bag
				// behaves like a new control.
				return val is HorizontalAlign ? ((HorizontalAlign)val) : HorizontalAlign.Center;
			}
			set
			{
				this.ViewState[ButtonAlignments.HorizontalAlignID] = value;
				this.Refresh();
			}
		}

		#endregion HorizontalAll 

		#region VerticalAll

		/// <summary>
		/// Gets or sets the vertical alignment of the Button content.
		/// The default value is <see cref="VerticalAlign.Middle"/>
		/// </summary>
		[LocalizedDescription("LD_Button_VerticalAlign")]
		[DefaultValue(VerticalAlign.Middle)]
		public VerticalAlign VerticalAll
		{
			get
			{
				object val = this.ViewState[ButtonAlignments.VerticalAlignID];
				return val is VerticalAlign ? ((VerticalAlign)val) : VerticalAlign.Middle;
			}
			set
			{
				this.ViewState[ButtonAlignments.VerticalAlignID] = value;
				this.Refresh();
			}
		}

		#endregion VerticalAll 

		#region VerticalImage

		/// <summary>
		/// Gets or sets the vertical alignment of the image of the Button content.
		/// The default value is <see cref="VerticalAlign.NotSet"/>
		/// </summary>
		[DefaultValue(VerticalAlign.NotSet)]
		[LocalizedDescription("LD_Button_VerticalAlignOfImage")]
		public VerticalAlign VerticalImage
		{
			get
			{
				object val = this.ViewState[ButtonAlignments.VerticalAlignOfImageID];
				return val is VerticalAlign ? ((VerticalAlign)val) : VerticalAlign.NotSet;
			}
			set
			{
				this.ViewState[ButtonAlignments.VerticalAlignOfImageID] = value;
				this.Refresh();
			}
		}		
		#endregion VerticalImage 

		#region TextImage

		/// <summary>
		/// Gets or sets the alignment of image and text of the Button content.
		/// The default value is <see cref="ButtonTextImageAlign.ImageLeft"/>
		/// </summary>
		[DefaultValue(ButtonTextImageAlign.ImageLeft)]
		[LocalizedDescription("LD_Button_TextImageAlign")]
		public ButtonTextImageAlign TextImage
		{
			get
			{
				object val = this.ViewState[ButtonAlignments.TextImageAlignID];
				return val is ButtonTextImageAlign ? ((ButtonTextImageAlign)val) : ButtonTextImageAlign.ImageLeft;
			}
			set
			{
				this.ViewState[ButtonAlignments.TextImageAlignID] = value;
				this.Refresh();
			}
		}
		#endregion TextImage 

		#region Refresh

		private void Refresh()
		{
			if( null != this.owner )
			{
				// All four alignment properties report one designer property name, so the designer
				// refreshes the whole group.
				this.owner.UpdateDesigner( "Alignments");
			}
		}
		#endregion Refresh

		#region ToString

		/// <summary>
		/// Returns a string that represents the current object.
		/// </summary>
		/// <returns></returns>
		public override string ToString( )
		{
			string text = String.Empty;

			if ( this.HasData() )
			{
				try
				{
					// A missing resource yields an empty string, so the display text is the same
					// as for an object with no data.
					text = SR.GetString("Button_ToString_HasData");
				}
				catch(MissingManifestResourceException)
				{
				}
			}
			return text;
		}
		#endregion ToString

		#region Internal methods

		internal bool HasData()
		{
			// Data means a value that differs from the default. Storing the default value
			// explicitly still counts as no data.
			return this.HorizontalAll != HorizontalAlign.Center 
				|| this.VerticalAll != VerticalAlign.Middle 
				|| this.VerticalImage != VerticalAlign.NotSet 
				|| this.TextImage != ButtonTextImageAlign.ImageLeft;
		}
		#endregion Internal methods

		#region Reset

		/// <summary>
		/// Resets the state of the button appearance.
		/// </summary>
		public void Reset()
		{
			for ( int i = 0; i < ButtonAlignments.NumOfProps; i ++ )
			{
				// Only the keys of this class are removed, because the bag belongs to the owner
				// and other objects may keep their own entries in it.
				this.ViewState.Remove("A" + i.ToString());
			}
		}
		#endregion Reset
	}
}
