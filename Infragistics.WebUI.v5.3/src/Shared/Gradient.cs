namespace Infragistics.WebUI.Shared
{
	using System;
	using System.Web.UI;
	using System.Drawing;
	using System.Drawing.Imaging;
	using System.ComponentModel;
	using Infragistics.WebUI.WebControls;

	/// <summary>
	/// Represents the start and end color of a gradient and the gradient type and provides render functionality for this gradient
	/// </summary>
	[PersistenceMode(PersistenceMode.Attribute)]
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class Gradient : WebObjectBase
	{
		#region constants

		internal const string ColorStartID = "A";
		internal const string ColorEndID = "B";
		internal const string AlphaStartID = "C";
		internal const string AlphaEndID = "D";
		internal const string TypeID = "E";

		#endregion

		#region Constructor

		internal Gradient(bool trackViewState) : base(trackViewState) { }

		#endregion
		#region Properties

		/// <summary>
		/// Gets or sets the start gradient color
		/// </summary>
		[DefaultValue(typeof(Color), "")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Gradient_P_ColorStart")]
		public Color ColorStart
		{
			get
			{
				object v = ViewState[ColorStartID];
				if (v is Color)
					return (Color)v;
				return Color.Empty;
			}
			set { ViewState[ColorStartID] = value; }
		}

		/// <summary>
		/// Gets or sets the start gradient alpha
		/// </summary>
		[DefaultValue(typeof(int), "255")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Gradient_P_AlphaStart")]
		public int AlphaStart
		{
			get
			{
				object v = ViewState[AlphaStartID];
				if (v is int)
					return (int)v;
				return 255;
			}
			set { ViewState[AlphaStartID] = Math.Max(Math.Min(value, 255), 0); }
		}

		/// <summary>
		/// Gets or sets the end gradient color
		/// </summary>
		[DefaultValue(typeof(Color), "")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Gradient_P_ColorEnd")]
		public Color ColorEnd
		{
			get
			{
				object v = ViewState[ColorEndID];
				if (v is Color)
					return (Color)v;
				return Color.Empty;
			}
			set { ViewState[ColorEndID] = value; }
		}

		/// <summary>
		/// Gets or sets the end gradient alpha
		/// </summary>
		[DefaultValue(typeof(int), "255")]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Gradient_P_AlphaEnd")]
		public int AlphaEnd
		{
			get
			{
				object v = ViewState[AlphaEndID];
				if (v is int)
					return (int)v;
				return 255;
			}
			set { ViewState[AlphaEndID] = Math.Max(Math.Min(value, 255), 0); }
		}


		/// <summary>
		/// Gets or sets the gradient orientation or type
		/// </summary>
		[DefaultValue(GradientType.LeftToRight)]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Gradient_P_Type")]
		public GradientType Type
		{
			get
			{
				object v = ViewState[TypeID];
				if (v is GradientType)
					return (GradientType)v;
				return GradientType.LeftToRight;
			}
			set { ViewState[TypeID] = value; }
		}

		#endregion

		#region Render
		
		/// <summary>
		/// Generates gradient filters to be placed within a style rule.
		/// This method should be used primarily only for internal purposes.
		/// </summary>
		/// <param name="writer">HtmlTextWriter used to generate filters</param>
		public void Render(System.Web.UI.HtmlTextWriter writer)
		{
			writer.Write(Render());
		}

		/// <summary>
		/// Returns the gradient filters to be placed within a style rule.
		/// </summary>
		/// <returns>A string representing filters</returns>
		public string Render()
		{
			if (ColorStart == Color.Empty || ColorEnd == Color.Empty)
				return string.Empty;
			return string.Format(formatString, 
				Type == GradientType.LeftToRight ? "1" : "0",
				"#" + tohex(AlphaStart, 2) + tohex(ColorStart.ToArgb(), 6),
				"#" + tohex(AlphaEnd, 2) + tohex(ColorEnd.ToArgb(), 6));
		}

		// converts the lowest hex digits of a value to a string


		private string tohex(int val, int places)
		{
			int mask = 0xF;
			string ret = string.Empty;
			for (int p = 0; p < places; p++)
			{
				ret = HEX[((val & mask) >> (4 * p))] + ret;
				mask <<= 4;
			}
			return ret;
		}
		internal const string formatString = @"filter:progid:DXImageTransform.Microsoft.gradient(GradientType={0},StartColorStr='{1}',EndColorStr='{2}');";
		static readonly char[] HEX = new char[] { 
			'0', '1', '2', '3', '4', '5', '6', '7', 
			'8', '9', 'A', 'B', 'C', 'D', 'E', 'F' };

		#endregion
	}
}
