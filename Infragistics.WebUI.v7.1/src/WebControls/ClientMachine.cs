#region Using directives
using System;
using System.Web;
using System.Web.UI;
#endregion //Using directives

namespace Infragistics.WebUI.WebControls
{
	public class ClientMachine
	{
		// Client machine - use to optmize script rendering
		public bool IsUpLevel = true;

		// Browser type
		public bool IsIE = true;
		public bool IsIE6 = false;
		public bool IsIE7 = false;
		public bool IsNetscape = false;
		public bool IsFirefox = false;
		public bool IsFirefox15 = false;
		public bool IsFirefox20 = false;
		public bool IsMac = false;
		public bool IsXP = false;
		public bool IsSafari = false;
		public bool IsIE4 = false;

		// Netscape version as two digits (e.g. 71 for 7.1)
		public int NetscapeVersion = 0;

		// Browser version
		public int MajorVersion = 6;
		public int MinorVersion = 0;

		// Opera is not supported. But we want to know in case it is.
		public bool IsOpera = false;

		// True when the client capabilities have been looked at.
		public bool IsReady = false;

		// Called from the render methods of the controls prior
		// to rendering themselves.
		public void FillValues(System.Web.UI.Control control)
		{
			Page page = control.Page;

			// if page is null return
			if ( page == null )
				return;

			try
			{
				// Get version and availability of javascript
				HttpBrowserCapabilities browser = page.Request == null ? null : page.Request.Browser;
				if(browser==null)
					return;

				bool handled = false;

				// IE is assumed by default until capabilities are read, then cleared here so only
				// the detection below sets it.
				IsIE = false;

				MajorVersion = browser.MajorVersion;
				MinorVersion = (int)browser.MinorVersion;

				// Opera overrides browser type
				string browserText = browser.Browser;

				if (browserText.IndexOf("Opera") >= 0)
				{
					IsOpera = true;
				}
				else if (browserText.IndexOf("IE") >= 0)
				{
					IsIE = true;

					IsIE6 = (browser.MajorVersion == 6);
					IsIE7 = (browser.MajorVersion == 7);
				}
				else if (browserText.IndexOf("Netscape") >= 0)
				{
					IsNetscape = true;
				}
				else if (browserText.IndexOf("Gecko") >= 0 ||
						 browserText.IndexOf("Firefox") >= 0)
				{
					IsFirefox = true;
					IsFirefox20 = browser.MajorVersion == 2 && browser.MinorVersion >= 0.0;
					IsFirefox15 = IsFirefox20 || (browser.MajorVersion == 1 && browser.MinorVersion >= 0.5);
				}
				else
				{
					// Set for unrecognized browsers, so the user agent is checked for Safari
					// without the Windows NT test.
					handled = true;
				}

				IsUpLevel	 = browser.W3CDomVersion.Major >= 1 && browser.JavaScript;

				// Falls back to the browser family and version when DOM or script support is not
				// reported.
				if (IsUpLevel == false)
					IsUpLevel = IsOpera || IsFirefox || (((IsIE || IsNetscape) && MajorVersion > 4));

				// Platform
				string platform = browser.Platform;

				if (platform != null)
				{
					platform = platform.ToLower(System.Globalization.CultureInfo.InvariantCulture);

					if (platform.IndexOf("mac") >= 0)
					{
						IsMac			= handled = true;
					}
					else if (false == this.IsOpera)
					{
						if (platform.IndexOf("winxp") >= 0)		// XP (overrides NT4)
						{
							IsXP = true;
						}
						else if (platform.IndexOf("winnt") >= 0)
						{
							// nothing..
							platform = null;
						}
					}
				}
				

				string text = page.Request.UserAgent;

				if (text == null)
				{
					return;
				}

				if (IsFirefox == false && text.IndexOf("Firefox") >= 0)
				{
					IsUpLevel = IsFirefox = true;
				}
				if (platform == null || handled)
				{
					//check safari
					IsSafari = text.IndexOf("Safari") >= 0;

					// Special case for WinXP and Win2K3
					int pos = handled ? -1 : text.IndexOf("Windows NT");
					// Reads the version after "Windows NT " (11 characters): 6 or above, or 5.1
					// and above, set IsXP.
					if (pos > 0 && text.Length > pos + 13)
					{
						char c = text[pos + 11];
						if (c >= '5' && c <= '9')
						{
							if (c > '5')
							{
								// greater than 5 is XP
								IsXP = true;
							}
							else if (text[pos + 12] == '.')
							{
								// if equal to 5 then must be 5.1
								c = text[pos + 13];
								if (c >= '1' && c <= '9')
								{
									IsXP = true;
								}
							}
						}
					}
				}

				// Netscape 7.x special cases
				if ( this.IsNetscape )
				{
					// "Netscape6/" followed by a minor digit 12 characters in gives, for example,
					// 62 for 6.2.
					int pos = text.IndexOf("Netscape6/");
					if (pos > 0)
					{
						this.NetscapeVersion = 60;
						if (text.Length > pos + 12)
						{
							char c = text[pos + 12];
							if (c > '0' && c <= '9')
							{
								this.NetscapeVersion += (int)(c - '0');
							}
						}
					}
					else
					{
						pos = text.IndexOf("Netscape/");
						if (pos > 0 && text.Length > pos + 9)
						{
							char c = text[pos + 9];
							if (c > '0' && c <= '9')
							{
								// "Netscape/7.1" gives 71: the major digit times ten plus the
								// digit two places further on.
								this.NetscapeVersion = 10 * (int)(c - '0');

								if (text.Length > pos + 11)
								{
									c = text[pos + 11];
									if (c > '0' && c <= '9')
									{
										this.NetscapeVersion += (int)(c - '0');
									}
								}
							}
						}
					}

					// For Netscape, XP is kept only for version 7.1 and above.
					if (this.IsXP && false == this.IsFirefox && this.NetscapeVersion < 71)
						this.IsXP = false;
				}
				
				this.IsReady = true;
			}
			catch (HttpException)
			{
				// eat exception so we do not break Render in those places where we are called from
			}
		
			// Runs even after a caught HttpException, so Safari is always treated as up-level.
			if ( this.IsSafari )
				this.IsUpLevel = true;

		}
	}
}
