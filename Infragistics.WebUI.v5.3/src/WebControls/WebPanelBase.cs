#region Using directives

using System;
using System.IO;
using System.Text;
using System.Web;
using System.Drawing;
using System.ComponentModel;
using System.Xml.Serialization;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;

using System.Drawing.Design;
using System.Web.UI.WebControls;
using System.Web.UI;
using System.Web.UI.Design;
using System.Web.UI.Design.WebControls;

using Infragistics.WebUI.Shared;
using Infragistics.WebUI.WebControls;
using Infragistics.WebUI.Util.Serialization;


#endregion //Using directives

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// A control responsible for displaying rich content and a caption (title bar). It also allows the display content to be collapsed and/or expanded with or without animation.
	/// </summary>		
	[Designer("Infragistics.WebUI.Design.WebPanelDesigner, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb")]
	public abstract class WebPanelBase : WebControlBase, ISupportEnhancedTemplates, INamingContainer
	{
		/// <summary>
		/// String id which is used by the designer user interface
		/// </summary>
		public const string EditableContentString = "_panelContent";

		#region private data members

		private ITemplate template;
		private string WatermarkText = SR.GetString( "LS_WebPanelBase_WatermarkText" );

		#endregion // private data members

		#region constructors / init
		/// <summary>
        /// Initializes a new <see cref="WebPanelBase"/> control.
		/// </summary>
		/// <param name="tag"></param>
		protected WebPanelBase(HtmlTextWriterTag tag) : base(tag)
		{
		}

		/// <summary>
        /// Initializes a new <see cref="WebPanelBase"/> control.
		/// </summary>
		protected WebPanelBase() : this(HtmlTextWriterTag.Span)
		{
		}

		/// <summary>
		/// Raises the Init event.
		/// </summary>
		/// <param name="e"></param>
		protected override void OnInit( EventArgs e )
		{
			// The base Init runs first; the template's controls are then added as children once
			// per request, before later lifecycle stages see the Controls collection.
			base.OnInit( e );

			if ( this.Template != null )
			{
				this.Template.InstantiateIn( this );
			}
		}

		#endregion // constructors / init

		#region Template	

		/// <summary>
		/// Specifies the template used to display the control's content.
		/// </summary>
		[
		LocalizedDescription("LD_WebPanelBase_P_Template")
		,Browsable( false )
		,PersistenceMode( PersistenceMode.InnerProperty )
		,EditorBrowsable( EditorBrowsableState.Never )
		,TemplateContainer( typeof( WebPanelBase ) )
		]
		public ITemplate Template
		{
			get
			{
				return this.template;
			}
			set
			{
				this.template = value;
			}
		}

		#endregion // Template	

		#region ISupportEnhancedTemplates Members

		string ISupportEnhancedTemplates.EditableContentID
		{
			get
			{
				return this.GetEditableContentID();
			}
		}

		#endregion // ISupportEnhancedTemplates Members

		#region GetEditableContentID

		/// <summary>
		/// Returns the unique id for the control's editable contents. 
		/// Default implemenation is the UniqueID and the value of EditableContentString.
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetEditableContentID()
		{
			string id = this.UniqueID + WebPanelBase.EditableContentString;
			return id;
		}

		#endregion // GetEditableContentID

		#region Render and rendering related methods

		/// <summary>
		/// Renders the control.
		/// </summary>
		/// <param name="writer"></param>
		protected override void Render(HtmlTextWriter writer)
		{
			RenderBeginTag( writer );

			this.EnsureChildControls();

			RenderContents( writer );

			RenderEndTag( writer );
		}

		/// <summary>
		/// Renders the control's contents.
		/// </summary>
		/// <param name="writer"></param>
		protected override void RenderContents(HtmlTextWriter writer)
		{
			// The editable-content id is written only in design mode, so the designer can locate
			// the editable region; at run time the wrapper div carries no id.
			writer.Write( "<div style=\"height:100%;width:100%\" {0} >", this.IsDesignMode ? "id=\"" + this.GetEditableContentID() + "\"" : string.Empty );

			if ( this.IsDesignMode )
				this.RenderDesignTimeContents( writer );
			else
				base.RenderContents( writer );

			writer.WriteEndTag( "div" );
		}

		/// <summary>
		/// Renders the control's contents when inside the designer.
		/// </summary>
		/// <param name="writer"></param>
		protected virtual void RenderDesignTimeContents(HtmlTextWriter writer)
		{
			// The watermark is drawn only when there are no child controls and no template; child
			// controls are still rendered after it.
			if ( !this.HasContentToRender )
			{
				this.RenderWatermark( writer );
			}

			// The panel may not be sited yet
			// so look for the closest parent that has a site
			Control parent = this;

			// Walks up the parent chain to the first sited control; if none is sited, host stays
			// null and every child falls back to plain rendering.
			while (parent != null && parent.Site == null)
				parent = parent.Parent;

			IDesignerHost host = null;

			if ( parent != null )
			{
				host = parent.Site.GetService( typeof( IDesignerHost ) ) as IDesignerHost;
			}

			foreach (Control c in this.Controls )
			{
				bool rendered = false;
				try
				{
					// User controls get a fixed label instead of their markup, showing only the
					// ID.
					if (c is System.Web.UI.UserControl)
					{
						string borderStyle = string.Format("border-top:{0};border-left:{0};border-right:{1};border-bottom:{1};", "buttonhighlight 1px solid", "buttonShadow 1px solid");
						writer.Write("<span nowrap nobreak style=\"background-color:"+System.Drawing.ColorTranslator.ToHtml(SystemColors.Control)+";font-size:8pt;padding:4px;" + borderStyle + "\"><b>UserControl</b> - " + ((UserControl)c).ID + "</span>");
					}
					else
					{
						if (host != null)
						{
							IComponent component = c as IComponent;
							if (component != null )
							{
								System.Web.UI.Design.ControlDesigner dmgr = host.GetDesigner( component ) as System.Web.UI.Design.ControlDesigner;
								if (dmgr != null)
								{
									writer.Write( dmgr.GetDesignTimeHtml() );
                                    rendered = true;
								}
							}
						}
					}
					
					// Used when no designer host, component or ControlDesigner is available, so
					// every child still produces output.
					if (!rendered)
					{
						// Rendered into a separate buffer so that a child throwing part way
						// through leaves no half-written markup in the page writer.
						StringWriter sw = new StringWriter();
						HtmlTextWriter htw = new HtmlTextWriter(sw);
						
						c.RenderControl( htw );

                        htw.Flush();

						writer.Write(sw.ToString());
					}
				}
				catch (Exception ex)
				{
					// Any failure of a single child is shown inline with its ID and message, and
					// the loop moves on to the next child.
					string html = "<div style=\"background-color:buttonFace;border-style:outset;border-width:1px;padding:4px;\"><div style=\"font-weight:bold;color:red;\">{0} : Error Encountered</div><BR>" +
						"<div style=\"font-weight:bold\">Exception Details:</div><div style=\"font-size:smaller\">{1}</div></div>";
					writer.Write( string.Format(html, c.ID, ex.Message) );
				}
			}
		}

		#endregion // Render and rendering related methods

		#region Rendering helper members

		private bool HasContentToRender
		{
			get
			{
				// True when the template is set even if it has not added any controls yet.
				return ( this.Controls != null && this.Controls.Count > 0 ) || this.Template != null;
			}
		}

		#endregion // Rendering helper members

		#region Watermark related

		/// <summary>
		/// Returns the text to be shown by the designer (uses <see cref=" WebPanelBase.WatermarkText"/>)
		/// </summary>
		protected virtual string DesignTimeWatermark
		{
			get
			{
				return WatermarkText;
			}
		}

		/// <summary>
		/// Produces a full-size span holding a centred paragraph; attributes must be added before
		/// each RenderBeginTag, because they apply to the next tag opened.
		/// </summary>
		private void RenderWatermark(HtmlTextWriter writer)
		{
			writer.AddStyleAttribute( "width", "100%" );
			writer.AddStyleAttribute( "height", "100%" );
			writer.AddStyleAttribute( "background-color", "cornsilk" );
			writer.AddStyleAttribute( "padding", "5px" );
			writer.RenderBeginTag( HtmlTextWriterTag.Span );

			// nested middle content paragraph
			writer.AddAttribute( "align", "center" );
			writer.AddStyleAttribute( "font-size", "10pt" );
			writer.AddStyleAttribute( "color", "silver" );
			writer.RenderBeginTag( HtmlTextWriterTag.P );

			writer.Write( this.DesignTimeWatermark );
			writer.RenderEndTag ();

			// end outer element
			writer.RenderEndTag();
		}

		#endregion // Watermark related
	}
}
