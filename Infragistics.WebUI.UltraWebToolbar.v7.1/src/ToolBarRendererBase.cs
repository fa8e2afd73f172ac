using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Shared.Util;

namespace Infragistics.WebUI.UltraWebToolbar
{
    using System;
    using System.CodeDom ;
    using System.Drawing;
    using System.IO;
    using System.Text;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    
	/// <summary>
	/// This class is used as the root for all rendering of the <b>UltraWebToolbar</b> WebControl.
	/// </summary>
	/// <remarks>Each kind of rendering must extend this class and implement the required methods.</remarks>
    public abstract class ToolBarRendererBase : RendererBase
    {
		/// <summary>
		/// IsMac calls IndexOf on this value, so a null here would throw.
		/// </summary>
		private string userAgent = ""; // must default to empty
		private bool isRenderingButton = false ;

		public ToolBarRendererBase()
		{
		}

		internal bool IsRenderingButton
		{
			set
			{
				this.isRenderingButton = value ;
			}
		}

		internal static string resolveImage (RenderProps rp, string image, bool relaxedPathRefusal)
		{			
			string imageDir = rp.ImageDirectory;
			// Any colon, as in a URL scheme or a drive letter, makes the path absolute, and it is
			// returned unchanged.
			if (image != null && image.Length > 0 && image.IndexOf(':') >= 0) {
				return image;
			}
			string imageDirectory = ClientScript.ResolveImageDirectory(imageDir, rp.tbar, (null != image) && (-1 != image.IndexOf("$res")));

			if (image == null || image.Length == 0)
			{
				return string.Empty;
			}
			
			// App-relative "~" paths are resolved against the application, not against the image
			// directory.
			if (image.Length > 0 && image[0] == '~') 
			{
				return ClientScript.ResolveUrl(image, rp.tbar);
			}

			// Prepend only if the image was specified by file name.
			// If it has a path specified, then something has already been done
			// to qualify it for use in the toolbar.
			if (imageDirectory != null && imageDirectory.Length > 0) 
			{
				// search for backslash or slash which will be an indication that the path has been resolved already
				int pathIdx = image.IndexOf(System.IO.Path.DirectorySeparatorChar);
				bool useSlashes = false;
				if (-1 == pathIdx)
				{
					pathIdx = image.IndexOf("/");
					useSlashes = true;
				}
		
				// In strict mode "a/b.gif" turns into "./a/b.gif" and the directory is left off.
				// Relaxed mode prefixes the directory unless the path starts with "./" or ".\", so
				// "a/b.gif" becomes dir + "a/b.gif".
				if (!relaxedPathRefusal)
				{
					if( -1 == pathIdx ) // no local path located in image string
					{
						// If no path found, then include default path
						image = imageDirectory + image ;
					}
					else if( pathIdx != 0 ) // pathIdx is in middle of string
					{
						if (image[0] != '.') // and its not a relative path
						{
							// use local path
							image = image.Insert(0, useSlashes ? @"./" : @".\") ;
						}
					}
				}
				else if (pathIdx != 0)
				{
					if (image[0] != '.' || 1 != pathIdx)
					{
						image = imageDirectory + image;
					}
				}
			}
			return image;
		}

		internal string resolveImage (string image)
		{
			return this.resolveImage(image, false);
		}

        internal string resolveImage (string image, bool relaxedPath)
        {
			return resolveImage(this.rp, image, relaxedPath);
        }

		public ToolBarRendererBase (RenderProps rp)
		{
			this.rp = rp;
		}

		/// <summary>
		/// <b>virtual</b> the string that will represent UserAgent in this environment
		/// </summary>
		public string UserAgent
		{
			get 
			{ 
				return this.userAgent;	
			}	
			set
			{
				this.userAgent = value ;
			}
		}

		/// <summary>
		/// Returns a boolean value signifying if the client is on a Mac platform
		/// </summary>
		public bool IsMac
		{
			get
			{
				return !(-1 == this.userAgent.IndexOf("Mac"));
			}
		}
		
		internal RenderProps rp = null;

		internal void ShowTrial()
		{
		}
    
		/// <summary>
		/// gets a boolean indicating if this is design mode
		/// </summary>
		protected bool IsDesignMode 
		{
			get
			{
				if (null == this.rp)
				{
					return false;
				}
				else
				{
					UltraWebToolbar tb = this.rp.tbar;
					if (null == tb)
					{
						return false;
					}
					else
					{
						// The toolbar's own site is used first, then the page's site; with
						// neither, the control isn't treated as in design mode.
						System.ComponentModel.ISite site = (null != tb.Site) ? tb.Site : (null != tb.Page) ? tb.Page.Site : null;
						if (null == site)
						{
							return false;
						}
						else
						{
							return site.DesignMode;
						}
					}
				}
			}
		}
		
		internal string writeStyles (Style style, string newLine, string imageDirectory)
		{
			System.Text.StringBuilder  output = new StringBuilder();
			if (null == style)
			{
				return output.ToString(); ;
			}

			Style tbStyle = new Style();
			tbStyle.defaultTextAlign = style.defaultTextAlign;
			tbStyle.CopyFrom(style);

			if   (style.BackgroundImage != null 
				&& style.BackgroundImage.Length > 0 )
			{
				if  (style.BackgroundImage[0] == '~') 
				{
					tbStyle.BackgroundImage = ClientScript.ResolveUrl(style.BackgroundImage, rp.tbar);
				}
				else if (imageDirectory != null && imageDirectory.Length > 0
					&& (style.BackgroundImage.IndexOf(System.IO.Path.DirectorySeparatorChar) == -1) 
					&& (style.BackgroundImage.IndexOf("/") == -1)) 
				{
					tbStyle.BackgroundImage =  imageDirectory 
						+ tbStyle.BackgroundImage ;
				}
				// While a button is rendering, an explicit back color overrides the background
				// image.
				if  (this.isRenderingButton && Color.Empty != tbStyle.BackColor)
				{
					tbStyle.BackgroundImage = null;
				}
			}

			output = new StringBuilder(base.writeStyles(tbStyle, newLine));
			tbStyle = null;

			if (style.TextAlign == TextAlign.Center)
			{
				output.Append(" text-align:center;");
			}
			else if (style.TextAlign == TextAlign.Right)
			{
				output.Append(" text-align:right;");
			}
			else if (style.TextAlign == TextAlign.Justify)
			{
				output.Append(" text-align:justify;");
			}
			else if (style.TextAlign == TextAlign.Left)
			{
				output.Append(" text-align:left;");
			}
			output.Append(newLine);

			return output.ToString();
		}

		/// <summary>
		/// inherited method overridden to insert Toolbar specific rendering behavior.
		/// </summary>
		/// <param name="output">The <b>HtmlTextWriter</b> in which toolbar markup will be rendered.</param>
		/// <remarks>inherited method overridden to insert Toolbar specific rendering behavior.
		/// </remarks>
		public void Render(HtmlTextWriter output)
		{
			if (null == this.rp || null == this.rp.tbar)
			{
				return;
			}
			UltraWebToolbar tbar = this.rp.tbar;
			bool isDesignMode  = ((null != tbar.Site) && tbar.Site.DesignMode)
				|| ((null != tbar.Page) && (null != tbar.Page.Site) && tbar.Page.Site.DesignMode);
			if (!isDesignMode)
			{

				// The hidden and location fields are written at runtime only, ahead of the toolbar
				// markup.
				if(tbar.hiddenField != null)
					output.WriteLine(tbar.hiddenField);
				if(tbar.locationField != null)
					output.WriteLine(tbar.locationField);
			}
			// Only in design mode with app styling does the agent wrap the writer, and then
			// HandlePostRender has to close it after the items are rendered.
			bool handlerRender = (isDesignMode && tbar.IsAppStyling);
			if (handlerRender)
			{
				output = tbar.Agent.HandleInitRender(output);
			}
			tbar.Agent.HandleAppStylingRender(output);
			base.Render(output);
			this.RenderItems() ;

			if (handlerRender)
			{
				tbar.Agent.HandlePostRender();
			}
		}
		/// <summary>
		/// child of RenderItems that renders out all the elements contained in the Items collection
		/// </summary>
		public abstract void RenderItems() ;
		/// <summary>
		/// Method call to create General JavaScript and ItemCollection definitions
		/// </summary>
		public abstract string RenderGeneralJavaScript() ;
		
		/// <summary>
		/// Scans the child objects for style and appearance data appropriate for general
		/// outbound rendering.
		/// </summary>
		/// <param name="output">A reference to the HtmlTextWriter that contains the browser output.</param>
		public override void VisitObjects(System.Web.UI.HtmlTextWriter output)
		{
		}
		/// <summary>
		/// Width from the in-scope style if it is set, otherwise from the fallback. If both are
		/// null or empty, Unit.Empty is returned.
		/// </summary>
		protected System.Web.UI.WebControls.Unit GetCollapsableWidth (Style inScopeStyle,
			Style fallbackStyle)
		{
			System.Web.UI.WebControls.Unit currentLength;
			if (inScopeStyle == null)
			{
				currentLength = (fallbackStyle == null) ? 
					System.Web.UI.WebControls.Unit.Empty : fallbackStyle.Width;
			}
			else
			{
				currentLength = inScopeStyle.Width;
				if (currentLength.IsEmpty)
				{
					currentLength = (fallbackStyle == null) ? 
						System.Web.UI.WebControls.Unit.Empty : fallbackStyle.Width;
				}
			}
			return currentLength;
		}

    }
}
