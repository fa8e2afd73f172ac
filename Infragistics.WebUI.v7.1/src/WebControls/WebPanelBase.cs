/*
 * Base for panel controls that render their child controls inside a full-size div within their own
 * tag. Children come from an optional ITemplate, instantiated into the panel during OnInit. At run
 * time the div holds the normal child rendering. In design mode the div gets an ID built from the
 * UniqueID, exposed as EditableContentID for template editing, and each child is drawn through its
 * designer when one is found, with a watermark when the panel is empty. Protected helpers let
 * derived classes read and write a Style's internal class-name fields.
 */
using System;
using System.IO;
using System.Text;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Resources;
using System.Web;
using System.Web.UI;
using System.Web.UI.Design;
using System.Web.UI.WebControls;
using Infragistics.WebUI.WebControls;

using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls
{
	[Designer("Infragistics.WebUI.Design.WebPanelDesigner, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb")]
	public abstract class WebPanelBase : Infragistics.WebUI.WebControls.WebControlBase, Infragistics.WebUI.Shared.ISupportEnhancedTemplates, INamingContainer
	{
		public const string EditableContentString = "_panelContent";
		private ITemplate template = null;
		private string WatermarkText = SR.GetString("LS_WebPanelBase_WatermarkText");
		protected WebPanelBase(HtmlTextWriterTag tag) : base(tag)
		{}

		protected WebPanelBase() : base(HtmlTextWriterTag.Span)
		{ }

		#region Overrides
		protected override void OnInit(EventArgs e)
		{
			base.OnInit(e);

			// If there is a template defined, build the template
			if (Template != null)
			{
				// Instantiating in OnInit adds the template's controls as children early enough
				// that later page phases see them.
				Template.InstantiateIn(this);
			}
		}
		#endregion Overrides

		#region Properties

		#region Template
		/// <summary>
		/// Gets or sets the template used in WebPanel.
		/// </summary>
		/// <remarks>
		///	<seealso cref="ITemplate"/>
		///	<seealso cref="WebPanel.Template"/>
		///	<seealso cref="TemplateContainerAttribute"/>
		/// </remarks>
		[TemplateContainer(typeof(WebPanelBase))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[Browsable(false)]
		[LocalizedDescription("LD_WebPanelBase_P_Template")]
		[EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public ITemplate Template
		{
			get { return template; }
			set
			{
				template = value;
			}
		}
		#endregion Template

		#region EditableContentID Property
		string ISupportEnhancedTemplates.EditableContentID
		{
			get { return this.GetEditableContentID(); }
		}
		#endregion // EditableContentID Property

		#endregion //Properties

		#region Methods

		protected internal virtual string GetEditableContentID()
		{
			// The suffix "_panelContent" after the UniqueID gives the id that RenderContents puts
			// on the inner div in design mode.
			string editableContentID = this.UniqueID + WebPanelBase.EditableContentString;
			return editableContentID;
		}

		#region Rendering
		protected override void Render(HtmlTextWriter writer)
		{
			this.RenderBeginTag(writer);

			// Ensures child controls exist before the contents are rendered.
			this.EnsureChildControls();

			this.RenderContents(writer);
			
			this.RenderEndTag(writer);
		}

		protected override void RenderContents(HtmlTextWriter writer)
		{
			// The id attribute is written only in design mode; at run time the placeholder is
			// filled with an empty string.
			writer.Write("<div style=\"height:100%;width:100%\" {0} >", IsDesignMode ? "id=\"" + this.GetEditableContentID() + "\"" : string.Empty);

			if(IsDesignMode)
			{
				RenderDesignTimeContents(writer);
			}
			else
			{
				base.RenderContents(writer);
			}

			writer.WriteEndTag("div");
		}

		protected virtual void RenderDesignTimeContents(HtmlTextWriter writer)
		{
			// The watermark shows only when there are no child controls and no template.
			if (!HasContentToRender)
			{
				RenderWatermark(writer);
			}

			// render its children
			System.Web.UI.Control owner = this;
			// Walks up to the nearest sited ancestor, since the designer host is only reached
			// through a Site.
			while (owner != null && owner.Site == null)
			{
				owner = owner.Parent;
			}

			IDesignerHost host = null;

			if (owner != null)
			{
				host = owner.Site.GetService(typeof(IDesignerHost)) as IDesignerHost;
			}

			foreach (System.Web.UI.Control child in this.Controls)
			{
				try
				{
					bool rendered = false;

					// User controls are shown as a grey labelled box with their ID, not rendered.
					if (child is System.Web.UI.UserControl)
					{
						string border = string.Format("border-top:{0};border-left:{0};border-right:{1};border-bottom:{1};", "buttonhighlight 1px solid", "buttonShadow 1px solid");
						writer.Write("<span nowrap nobreak style=\"background-color:" + ColorTranslator.ToHtml(SystemColors.Control) + ";font-size:8pt;padding:4px;" + border + "\"><b>UserControl</b> - " + ((System.Web.UI.UserControl) child).ID + "</span>");
					}
					else if (host != null)
					{
						IComponent component = child as IComponent;

						if (component != null)
						{
							ControlDesigner designer = host.GetDesigner(component) as ControlDesigner;

							if (designer != null)
							{
								writer.Write(designer.GetDesignTimeHtml());
								rendered = true;
							}
						}
					}

					if (!rendered)
					{
						// Buffering the child's output means that if it throws while rendering,
						// its partial markup is not written and the error box is written instead.
						StringWriter tempWriter = new StringWriter();
						HtmlTextWriter htmlTextWriter = new HtmlTextWriter(tempWriter);
						child.RenderControl(htmlTextWriter);
						htmlTextWriter.Flush();
						writer.Write(tempWriter.ToString());
					}
				}
				catch (Exception e)
				{
					string htmlErrorString = "<div style=\"background-color:buttonFace;border-style:outset;border-width:1px;padding:4px;\"><div style=\"font-weight:bold;color:red;\">{0} : Error Encountered</div><BR><div style=\"font-weight:bold\">Exception Details:</div><div style=\"font-size:smaller\">{1}</div></div>";
					// One failing child leaves the other children still rendered.
					writer.Write(string.Format(htmlErrorString, child.ID, e.Message));
				}
			}
		}

		private bool HasContentToRender
		{
			get { return (this.Controls != null && this.Controls.Count > 0) || 
						Template != null; }
		}

		protected virtual string DesignTimeWatermark
		{
			// Text from the resource string, shown inside the watermark; derived classes may
			// override it.
			get { return WatermarkText; }
		}

		private void RenderWatermark(HtmlTextWriter writer)
		{
			// if there are no controls we need to render a watermark...
			writer.AddStyleAttribute(HtmlTextWriterStyle.Width, "100%");
			writer.AddStyleAttribute(HtmlTextWriterStyle.Height, "100%");
			writer.AddStyleAttribute(HtmlTextWriterStyle.BackgroundColor, "cornsilk");
			writer.AddStyleAttribute(HtmlTextWriterStyle.Padding, "5px");
			// A cornsilk span filling the panel holds a centred silver paragraph with the
			// watermark text.
			writer.RenderBeginTag(HtmlTextWriterTag.Span);

			// create the label			
			writer.AddAttribute(HtmlTextWriterAttribute.Align, "center");
			writer.AddStyleAttribute(HtmlTextWriterStyle.FontSize, "10pt");
			writer.AddStyleAttribute(HtmlTextWriterStyle.Color, "silver");
			writer.RenderBeginTag(HtmlTextWriterTag.P);

			writer.Write(this.DesignTimeWatermark);

			writer.RenderEndTag();
			writer.RenderEndTag();
		}
		#endregion Rendering

		#region WebControlBase
		#region Protected Methods
		/// <summary>
		/// These helpers let derived panels read or set the internal class-name fields on a Style.
		/// </summary>
		protected string GetInternalDefaultClassName(Style style)
		{
			return style.internalClassDefault;
		}

		protected string GetInternalClassName(Style style)
		{
			return style.internalClass;
		}

		protected void SetInternalDefaultClassName(Style style, string className)
		{
			style.internalClassDefault = className;
		}
		#endregion Protected Methods
		#endregion WebControlBase

		#endregion //Methods

	}
}
