using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Diagnostics;
using System.Globalization;
using System.Reflection;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win;


	#region PercentSetting

namespace Infragistics.Win.UltraWinProgressBar
{
	/// <summary>
	/// This class encapsulates a percent value and its associated appearance.
	/// </summary>	
	[TypeConverter(typeof(PercentSetting.PercentSettingTypeConverter))]
	public class PercentSetting : SubObjectBase, IComparable
	{
		#region Private Vars

		private decimal				percent				= 0;
		private AppearanceHolder	appearanceHolder	= null;
		private AppearanceHolder	fillAppearanceHolder	= null;
		private AppearancesCollection appearances		= null;

		#endregion Private Vars

		#region Constructors

		/// <summary>
		/// Initializes a new instance of the PercentSetting class
		/// </summary>
		/// <param name="percent">Percentage at which to show this PercentSetting</param>
		public PercentSetting( decimal percent )
		{
			this.percent = percent;
		}

		/// <summary>
		/// Initializes a new instance of the PercentSetting class using the default percent value of 0
		/// </summary>
		public PercentSetting() { }

		#endregion Constructors

		#region Percent

		/// <summary>
		/// The percentage value at which a page will be displayed. This value must be between 0 and 100. Specified as a decimal.
		/// </summary>		
		[LocalizedDescription("LD_PercentSetting_P_Percent")]
		[LocalizedCategory("LC_Behavior")]
		public decimal Percent
		{
			get
			{
				return this.percent;
			}
			set
			{
				if ( this.percent == value )
					return;

				this.percent = value;

				// Call NotifyPropChange to update the control's UI 
				this.NotifyPropChange( ProgressBarPropertyIds.Percent );
			}
		}

		#endregion Percent

		#region Appearance

		/// <summary>
		/// Determines the appearance of this PercentSetting instance.
		/// </summary>		
		[LocalizedDescription("LD_UltraProgressBar_P_Appearance")]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Visible)]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase Appearance
		{
			get
			{
				if ( null == this.appearanceHolder )
				{
					this.appearanceHolder = new AppearanceHolder();
					this.appearanceHolder.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
				}
                
				this.appearanceHolder.Collection		= this.appearances;

				return this.appearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.appearanceHolder || false == this.appearanceHolder.HasAppearance || value != this.appearanceHolder.Appearance )
				{
					if ( null == this.appearanceHolder )
					{
						this.appearanceHolder = new AppearanceHolder();
						this.appearanceHolder.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
					}

                    // The appearance collection needs to be set before the appearance is set, so that things like 
                    // style resolution work as expected
					this.appearanceHolder.Collection		= this.appearances;
					this.appearanceHolder.Appearance		= value;

					this.NotifyPropChange( ProgressBarPropertyIds.Appearance );
				}
			}
		}
		
		/// <summary>
		/// Determines if there is an appearance associated with this instance.
		/// </summary>
		/// <value>
		/// True if an Appearance has been set; otherwise false.
		/// </value>
		/// <remarks>
		/// <p class="body">This property is initially set to false; but is set to true if the <see cref="Appearance"/> property has been set in anyway.</p>
		/// <p class="body">This property returns false after a call to <see cref="ResetAppearance"/>.</p>
		/// </remarks>
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Hidden)]
		[Browsable( false )]
		public bool HasAppearance
		{			
			get{ return null != this.appearanceHolder && this.appearanceHolder.HasAppearance;}
		}

		/// <summary>
		/// Resets the Appearance back to its default (i.e. delegating its functionality to the parent control). This method also causes the HasAppearance method to return false.
		/// </summary>
		/// <remarks>
		/// <p class="body">This method resets the Appearance property back to its default which is no longer set or to zero all its property values and no longer inherit any properties from other appearance classes; however, HasAppearance will return true after a call to Appearance is made.</p>
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetAppearance()
		{
			if ( this.HasAppearance )
			{
				this.appearanceHolder.Reset();
				this.NotifyPropChange( ProgressBarPropertyIds.Appearance );
			}
		}

		/// <summary>
		/// Returns a boolean indicating if the appearance object of this percent setting should be serialized.
		/// </summary>
		/// <returns>True if the appearance object should be serialized. False otherwise</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeAppearance()
		{
			// We don't want our users to change this property thus the EditorBrowsable attribute		
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}

		#endregion Appearance

		#region FillAppearance

		/// <summary>
		/// Determines the appearance of fill portion of this Percent Setting instance.
		/// </summary>		
		[LocalizedDescription("LD_UltraProgressBar_P_FillAppearance")]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Visible)]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase FillAppearance
		{
			get
			{
				if ( null == this.fillAppearanceHolder )
				{
					this.fillAppearanceHolder = new AppearanceHolder();
					this.fillAppearanceHolder.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
				}
                
				this.fillAppearanceHolder.Collection		= this.appearances;

				return this.fillAppearanceHolder.Appearance;
			}
			set
			{
                if (this.fillAppearanceHolder == null || this.fillAppearanceHolder.HasAppearance == false || value != this.fillAppearanceHolder.Appearance)
				{
					if ( null == this.fillAppearanceHolder )
					{
						this.fillAppearanceHolder = new AppearanceHolder();
						this.fillAppearanceHolder.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
					}

					this.fillAppearanceHolder.Collection		= this.appearances;
					this.fillAppearanceHolder.Appearance		= value;
					this.NotifyPropChange( ProgressBarPropertyIds.FillAppearance );
				}
			}
		}
		
		/// <summary>
		/// Determines if there is an fill appearance associated with this instance.
		/// </summary>
		/// <value>
		/// True if a FillAppearance has been set; otherwise false.
		/// </value>
		/// <remarks>
		/// <p class="body">This property is initially set to false; but is set to true if the <see cref="FillAppearance"/> property has been set in anyway.</p>
		/// <p class="body">This property returns false after a call to <see cref="ResetFillAppearance"/>.</p>
		/// </remarks>
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Hidden)]
		[Browsable( false )]
		public bool HasFillAppearance
		{			
			get{ return null != this.fillAppearanceHolder && this.fillAppearanceHolder.HasAppearance;}
		}

		/// <summary>
		/// Resets the FillAppearance back to its default (i.e. delegating its functionality to the parent control). This method also causes the HasFillAppearance method to return false.
		/// </summary>
		/// <remarks>
		/// <p class="body">This method resets the FillAppearance property back to its default, which is no longer set or to zero all its property values and no longer inherit any properties from other appearance classes; however, HasAppearance will return true after a call to Appearance is made.</p>
		/// </remarks>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetFillAppearance()
		{
			if ( this.HasFillAppearance )
			{
				this.fillAppearanceHolder.Reset();
				this.NotifyPropChange( ProgressBarPropertyIds.FillAppearance );
			}
		}

		/// <summary>
		/// Returns a boolean indicating if the fill appearance object of this percent setting should be serialized.
		/// </summary>
		/// <returns>True if the fill appearance object should be serialized. False otherwise</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeFillAppearance()
		{
			// We don't want our users to change this property thus the EditorBrowsable attribute		
			return this.HasFillAppearance && this.fillAppearanceHolder.ShouldSerialize();
		}

		#endregion FillAppearance

		#region Appearances

		/// <summary>
		/// Contains the appearances that are associated with greater then pecentage
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public AppearancesCollection Appearances
		{
			get
			{
				return this.appearances;
			}
			set
			{
				this.appearances = value;

				if ( null != this.appearanceHolder )
					this.appearanceHolder.Collection				= value;

				if ( null != this.fillAppearanceHolder )
					this.fillAppearanceHolder.Collection				= value;
			}
		}
		#endregion Appearances

		#region Other

		/// <summary>
		/// Returns an integer identifying if the percent setting is greater ot smaller or equal to another percent setting.
		/// </summary>
		/// <param name="obj">Object to be compared with ptoerty Percent</param>
		/// <returns>Zero if Percent property is Equal to obj parameter. 1 if greater then obj parameter. -1 if smaller</returns>
		public virtual int CompareTo( object obj )
		{
			PercentSetting			p	= obj as PercentSetting;
    
			if ( null == p )
			{
				Debug.Assert( false, this.ToString() + " is trying to compare to a non-percentsetting object");
				return 1;
			}

			return this.Percent.CompareTo( p.Percent );
		}

		/// <summary>
		/// Called when a property of a sub object assigned to this object has changed
		/// </summary>
		/// <param name="propChange">A PropChangeInfo object identifying the change being made</param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChange)
		{
			if( this.HasAppearance && propChange.Source == appearanceHolder.RootAppearance )
				this.NotifyPropChange(ProgressBarPropertyIds.Appearance, propChange );

			else if ( this.HasFillAppearance && propChange.Source == this.fillAppearanceHolder.RootAppearance )
				this.NotifyPropChange(ProgressBarPropertyIds.FillAppearance, propChange );
		}
		
		/// <summary>
		/// Returns the string representation of the class
		/// </summary>
		/// <returns>String that identifies class</returns>
		public override string ToString()
		{
			return string.Format( "PercentSetting [Percent = {0}]", this.Percent );
		}
		#endregion Other

		#region PercentSettingTypeConverter
		/// <summary>
		/// TypeConverter for PercentSetting objects.
		/// </summary>
		public sealed class PercentSettingTypeConverter : ExpandableObjectConverter
		{			
			/// <summary>
			/// Returns whether this object can performs a conversion.
			/// </summary>
			/// <param name="context">An ITypeDescriptorContext that indicates the context in which the conversion is being done.</param>
			/// <param name="destinationType">A Type that represents the type you want to convert to</param>
			/// <returns>True if this converter can perform the conversion; otherwise, false.</returns>
			public override bool CanConvertTo ( ITypeDescriptorContext context, Type destinationType )
			{ 
				if ( destinationType == typeof(InstanceDescriptor) )
					return true;

				return base.CanConvertTo ( context, destinationType );
			}

			/// <summary>
			/// Converts the specified value object to the specified destination type.
			/// </summary>
			/// <param name="context">Type descriptor associated with value</param>
			/// <param name="culture">CultureInfo that value is in</param>
			/// <param name="value">>PercentSetting object that is to be converted</param>
			/// <param name="destinationType">Type that the destination object is to be converted to</param>
			/// <returns>Object of type @destinationType representing the converted PercentSetting object.</returns>
			public override object ConvertTo( ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType )
			{
				if (destinationType == null)
				{
					throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_173"));
				}
			
				if ( destinationType == typeof(InstanceDescriptor) && value is PercentSetting )
				{
					Type type = typeof( PercentSetting );
					ConstructorInfo ctor = null;
					Type[] argsTypes = new Type[]{ typeof( decimal ) };

					ctor = type.GetConstructor( argsTypes );


					if ( null != ctor )
					{
						return new InstanceDescriptor(ctor, new object[]{ ((PercentSetting)value).Percent }, false);
					}					
				}

				return base.ConvertTo (context, culture, value, destinationType);
			}
		}
		#endregion PercentSettingTypeConverter
	}
	#endregion PercentSetting
}
