using System.Web;
using System.Web.UI;

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// A class that encapsulates the properties of the page browser requesting the information. 
	/// Only one instance is used per page request.
	/// </summary>
	public class ClientMachine
	{
		/// <summary>
		/// If set to true, the page browser requesting the information is upLevel.
		/// </summary>
		public bool IsUpLevel = true;

		/// <summary>
		/// If set to true, the page browser requesting the information is IE
		/// </summary>
		public bool IsIE = true;

		/// <summary>
		/// If set to true, the page browser requesting the information is Netscape.
		/// </summary>
		public bool IsNetscape = false;

		/// <summary>
		/// If set to true, the page browser is Firefox.
		/// </summary>
		public bool IsFirefox = false;

		/// <summary>
		/// If set to true, the page browser requesting the information is running on the Macintosh.
		/// </summary>
		public bool IsMac = false;

		/// <summary>
		/// If set to true, the page browser requesting the information is running on Windows XP.
		/// </summary>
		public bool IsXP = false;

		/// <summary>
		/// If set to true, the page browser is Apple's Safari.
		/// </summary>
		public bool IsSafari = false;

		/// <summary>
		/// If set to true, the page browser requesting the information is running under Version 4 of IE or Netscape.
		/// </summary>
		public bool IsIE4 = false;

		/// <summary>
		/// An integer indicating the verison of Netscape.
		/// </summary>
		public int NetscapeVersion = 0;

		/// <summary>
		/// An integer indicating the version of the browser.
		/// </summary>
		public int MajorVersion = 6;

		/// <summary>
		/// An integer indicating the minor version of the browser.
		/// </summary>
		public int MinorVersion = 0;

		/// <summary>
		/// If set to true, the page browser requesting the information is running under Opera.
		/// </summary>
		public bool IsOpera = false;

		/// <summary>
		/// If set to true, all browser properties are filled in.
		/// </summary>
		public bool IsReady = false;

		/// <summary>
		/// Initializes the various browser properties.
		/// </summary>
		/// <param name="control">The control that is reqesting the properties.</param>
		public void FillValues(Control control)
		{
			Page page = control.Page;
			if (page == null)
			{
				return;
			}

			try
			{
				// Without a page, request or browser caps, the defaults stay in place (IE,
				// up-level, major version 6) and IsReady stays false.
				HttpBrowserCapabilities caps = page.Request == null ? null : page.Request.Browser;
				if ( caps == null )
					return;
				
				bool bothFail = false;

				// IsIE defaults to true, so it is cleared here and set again only when the browser
				// name contains "IE".
				this.IsIE				= false;
				this.MajorVersion		= caps.MajorVersion;
				this.MinorVersion		= (int)caps.MinorVersion;

				// set the browser type
				string browser			= caps.Browser;
				// Opera is tested first, so a browser string matching Opera is never treated as IE
				// or Netscape.
				if ( -1 != browser.IndexOf("Opera") )
				{
					this.IsOpera		= true;
				}
				else if (-1!=browser.IndexOf("IE"))
				{
					this.IsIE			= true;
				}
				else if (-1!=browser.IndexOf("Netscape"))
				{
					this.IsNetscape 	= true;
				}
				else
				{
					bothFail			= true;
				}

				// A DOM version of 1 or above together with JavaScript counts as up-level;
				// otherwise a version above 4 of IE or Netscape, or any Opera, still counts.
				this.IsUpLevel			= caps.W3CDomVersion.Major >= 1 && caps.JavaScript;

				// fall back on the browser type and version
				if ( !this.IsUpLevel )
					this.IsUpLevel		= this.IsOpera || ((this.IsIE || this.IsNetscape) && this.MajorVersion>4);

				// set the platform type
				string platform			=	caps.Platform;

				if ( platform != null )
				{
					platform			=	platform.ToLower( System.Globalization.CultureInfo.InvariantCulture );

					if ( -1 != platform.IndexOf( "mac" ) )
					{
						// A Mac platform also sets bothFail, which forces the user-agent scan
						// below to start from index 0.
						this.IsMac		= bothFail = true;
					}
					else if ( !this.IsOpera )
					{
						if ( -1 != platform.IndexOf( "winxp" ) )
						{
							this.IsXP		= true;
						}
						else if ( -1 != platform.IndexOf( "winnt" ) )
						{
							// A plain "winnt" platform is cleared so that the user agent is
							// scanned for the Windows NT version.
							platform		=	null;
						}
					}
				}


				string userAgent			=	page.Request.UserAgent;

				if ( userAgent == null )
					return;

				if ( platform == null || bothFail )
				{
					this.IsSafari			=	-1 != userAgent.IndexOf( "Safari" );

					// When bothFail is set the start is 0, and the check "> 0" that follows then
					// skips the version scan, so only Safari is detected.
					int startOfPlatform		=	bothFail ? 0 :userAgent.IndexOf( "Windows NT" );

					// Index +11 is the character after "Windows NT " (11 characters); for "Windows
					// NT 5.1", +11 is '5', +12 is '.', +13 is '1'. Versions 6 to 9, or 5.1 to 5.9,
					// count as XP; 5.0 does not.
					if ( startOfPlatform > 0 && userAgent.Length > startOfPlatform + 13 )
					{
						char versionDigit	=	userAgent[startOfPlatform+11];

						if ( versionDigit >= '5' && versionDigit <= '9' )
						{
							if ( versionDigit > '5' )
								this.IsXP	=	true;
							else
							{
								// We know we have a 5 so we need to check the digit after the period - which should follow
								if ( userAgent[startOfPlatform+12] == '.' )
								{
									versionDigit	=	userAgent[startOfPlatform+13];

									if ( versionDigit >= '1' && versionDigit <= '9' )
										this.IsXP		=	true;
								}
							}
						}
					}

				}

				if ( this.IsNetscape )
				{
					this.IsFirefox			=	userAgent.IndexOf( "Firefox" ) > 0;

					int beginningOfVersion	=	userAgent.IndexOf( "Netscape6/" );

					if ( beginningOfVersion > 0 )
					{
						// For "Netscape6/6.2", +10 is '6', +11 is '.', +12 is '2', giving 62; a
						// '0' or a non-digit leaves 60.
						this.NetscapeVersion		=	60;	// assume 6x 

						if ( userAgent.Length > beginningOfVersion + 12 )
						{
							char versionDigit	=	userAgent[beginningOfVersion+12];

							if ( versionDigit > '0' && versionDigit <= '9' )
								this.NetscapeVersion += versionDigit - '0';

						}
					}
					else
					{
						int beginningOfVersion2	=	userAgent.IndexOf( "Netscape/" );

						if ( beginningOfVersion2 > 0 && userAgent.Length > beginningOfVersion2 + 9)
						{
							char versionDigit	=	userAgent[beginningOfVersion2+9];

							if ( versionDigit > '0' && versionDigit <= '9' )
							{
								// For "Netscape/7.1", +9 is '7' and +11 is '1', giving 71; a zero
								// in either place does not count.
								this.NetscapeVersion	=	10 * (versionDigit - '0');

								if ( userAgent.Length > beginningOfVersion2 + 11)
								{
									versionDigit	=	userAgent[beginningOfVersion2+11];

									if ( versionDigit > '0' && versionDigit <= '9' )
										this.NetscapeVersion += versionDigit - '0';
								}

							}
						}

					}

					// Under Netscape, XP is kept only for Firefox or Netscape 7.1 and later.
					if ( this.IsXP && !this.IsFirefox && NetscapeVersion < 71 )
						this.IsXP					=	false;
				}
		
				this.IsReady				= true;
			}
			catch (HttpException)
			{
				// thrown when a request property cannot be accessed
			}

			// Runs even after an HttpException, so Safari is always treated as up-level.
			if ( this.IsSafari )
				this.IsUpLevel = true;
		}
	}
}
