/*
 * Two designer attributes that treat their constructor argument as a resource key and show the
 * matching SR text instead. The category attribute uses the base class's localization hook, while
 * the description attribute looks the text up once, on first read, and keeps the result.
 */
namespace Infragistics.WebUI.Shared
{
	using System;
	using System.ComponentModel;

	[AttributeUsage(System.AttributeTargets.All)]
	internal sealed class LocalizedCategoryAttribute : CategoryAttribute
	{
		public LocalizedCategoryAttribute( string category )
			: base( category )
		{
		}

		protected override string GetLocalizedString( string value )
		{
			return SR.GetString( value );
		}
	}

	[AttributeUsage(System.AttributeTargets.All)]
	internal sealed class LocalizedDescriptionAttribute : DescriptionAttribute
	{
		public override string Description
		{
			get
			{
				if ( !this.loaded )
				{
					this.loaded = true;

					// Overwrites the stored key with the looked-up text. The flag is set before
					// the lookup, so the lookup runs only once, even when a missing key yields an
					// empty string.
					DescriptionValue = SR.GetString( base.Description );
				}

				return base.Description;
			}
		}

		public LocalizedDescriptionAttribute( string description )
			: base( description )
		{
		}

		private bool loaded = false;
	}
}
