using System;
using System.Web.UI;
using System.IO;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// This class provides Design Time html wiring.
	/// </summary>
	public class DesignTimeHtmlProvider : IProvideDesignTimeHtml
	{
		#region Instance members

		private UltraWebToolbar me;
		private string designCssPath;
		private IProvideStyleSheet styleSheetProvider;
	
		#endregion

		#region Constructor


		/// <summary>
		/// Creates an instance of the DesignTimeHtmlProvide.
		/// </summary>
		/// <param name="ctrl">The UltraWebToolbar being rendered</param>
		public DesignTimeHtmlProvider(UltraWebToolbar ctrl)
		{
			me = ctrl;
			if (ctrl.IsAppStyling)
			{
				styleSheetProvider = ctrl;
				InitializeDesignCssPath(styleSheetProvider);
			}
		}

		#endregion

		#region helpers
		
		internal string GetName()
		{
			// Prefers the designer site name, then the parent's ID, then the control's own ID.
			string toolbarName = null;
			if (null != me.Site)
				toolbarName = me.Site.Name;
			else if (null != me.Parent)
				toolbarName = me.Parent.ID;
			else
				toolbarName = me.ID;
			return toolbarName;
		}

		private ISite EscalateToSite(Control control)
		{
			if (null == control.Site && null != control.Parent)
				return EscalateToSite(control.Parent);
			else
				return control.Site;
		}

		#endregion

		#region DesignTimeHtml creation

		public string GetDesignTimeHtml()
		{
			string toolbarName = GetName();
			
			string markupAtDesigntime;

			ToolBarRendererBase barRenderer = null;
			UltraWebToolbar tBar = me;

			// We need to render the toolbar, if there were items.
			if (tBar != null && tBar.Items.Count > 0)
			{
				// we need a stream to render it to
				Stream designtimeToolbarStream = null;
				StreamWriter designtimeToolbarOut  = null;
				StreamReader designtimeToolbarstreamReader = null;
				HtmlTextWriter designtimeToolbarHtmlWriter = null;


				try
				{

					designtimeToolbarStream = new MemoryStream();
					designtimeToolbarOut = new StreamWriter(designtimeToolbarStream);
					designtimeToolbarHtmlWriter = new HtmlTextWriter(designtimeToolbarOut);

					// We need to select the toolbar renderer and
					if (tBar.BrowserTarget == BrowserTarget.DownLevel)
					{
						// Down-level preview forces the browser string to Nav4 so the renderer
						// emits the down-level markup.
						tBar.rp.Browser = "Nav4";
						barRenderer = new RenderDownLevelToolbar(tBar.rp);
					}
					else if (tBar.BrowserTarget == BrowserTarget.UpLevel || tBar.BrowserTarget == BrowserTarget.Automatic )
					{
						barRenderer = new RenderUpLevelToolBar(tBar.rp);
					}
			
					// The renderer style is reset before copying, so settings left from an earlier
					// render do not carry into this preview.
					tBar.rp.toolbarStyle.Reset();
					tBar.rp.toolbarStyle.CopyFrom(tBar.ControlStyle);
				
					barRenderer.Render(designtimeToolbarHtmlWriter); 
					designtimeToolbarHtmlWriter.Flush();
					designtimeToolbarStream.Flush();

				}
				catch (Exception ex)
				{
					string s = ex.Message;
				}
			
				// At the end we need to retreive the markup from the stream.
				designtimeToolbarStream.Seek(0,SeekOrigin.Begin);
				designtimeToolbarstreamReader = new StreamReader(designtimeToolbarStream);
				markupAtDesigntime = designtimeToolbarstreamReader.ReadToEnd();

				// Don't forget to close all your streams and file handles.
				designtimeToolbarHtmlWriter.Close();
				designtimeToolbarStream.Close();
			}
			else
			{
				// The markup to use when the toolbar doesn't have any items.
				string width =  ((tBar == null || tBar.Width.IsEmpty))? "350px" : tBar.Width.ToString();
				string height = ((tBar == null || tBar.Height.IsEmpty))? "22" :  tBar.Height.ToString();


				// Placeholders: {0} width, {1} height, {2} toolbar name.
				markupAtDesigntime = string.Format(initDesignTimeToolbarHTML, width, height, toolbarName);
			}


			return markupAtDesigntime;

		}

		/// <summary>
		/// Html that's displayed if the control has no items.
		/// </summary>
		private const string initDesignTimeToolbarHTML =
		"<div Style=\"padding-left:5px; \r\n\t\t\t\toverflow:auto; font-family:Tahoma;font-size:8pt;color:buttontext;\r\n\t\t\t\tbackground-color:buttonface;border: solid 1px;\r\n\t\t\t\tborder-top-color:buttonhighlight;border-left-color:buttonhighlight;\r\n\t\t\t\tborder-bottom-color:buttonshadow;border-right-color:buttonshadow; \r\n\t\t\t\twidth:{0}; height:{1}; cursor:hand;\"><nobr>\r\n\t\t\t\t<div style=\"font-weight:bold;text-align:center;\">{2}</div>\r\n\t\t\t\t</nobr>\r\n\t\t\t\t</div>";

		private string DesignCssPath
		{
			get { return designCssPath; }
		}

		/// <summary>
		/// Initializes the design time css path from the directory
		/// of the style sheet provider's style sheet file.
		/// </summary>
		private void InitializeDesignCssPath(IProvideStyleSheet styleSheetProvider)
		{
			// Keeps only the folder part with a trailing slash, e.g. "a\\b\\c.css" becomes "a/b/";
			// a bare file name gives an empty string.
			designCssPath = styleSheetProvider.StyleSheetFileName;
			if (designCssPath.IndexOf("\\") >= 0) 
				designCssPath = designCssPath.Replace("\\", "/");
			int n = designCssPath.LastIndexOf('/');
			designCssPath = (n >= 0? designCssPath.Substring(0, n+1): string.Empty);
		}
	
		#endregion
	}
}
