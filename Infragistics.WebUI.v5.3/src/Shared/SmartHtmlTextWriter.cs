/*
 * Wraps the standard ASP.NET HtmlTextWriter and hands almost every call straight to the base
 * writer, so its output matches a plain HtmlTextWriter. Its one added behavior is the internal
 * designStyles buffer. When another class sets that buffer, each AddStyleAttribute(string, string)
 * call also records "name:value;" in it. Both RenderBeginTag overloads empty the buffer, so it
 * only holds styles added since the last begin tag. The design-time style renderer reads the
 * buffer when its sink is this writer and adds the text to the element's style attribute.
 */
using System.IO;
using System.Text;
using System.Web.UI;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// This is a subclass of System.Web.UI.HtmlTextWriter
	/// that allows access to the output from WebUI Rendering.
	/// </summary>
	public sealed class SmartHtmlTextWriter : System.Web.UI.HtmlTextWriter
	{
		/// <summary>
		/// Stays null unless other code assigns a StringBuilder, and while it is null every
		/// override behaves as a plain pass-through. When set, it collects string-named style
		/// pairs, for example "color:red;width:10px;" after two calls.
		/// </summary>
		internal StringBuilder designStyles = null;

		// CONSTRUCTOR

		public SmartHtmlTextWriter(TextWriter writer) : base(writer)
		{
		}

		/// <summary>
		/// The tab string goes to the base writer, which uses it for indented output in place of
		/// its default indent.
		/// </summary>
		public SmartHtmlTextWriter(TextWriter writer, string tabString) : base(writer, tabString)
		{
		}

		#region public overridable methods from HtmlTextWriter
		public override void AddAttribute(System.Web.UI.HtmlTextWriterAttribute key, string value)
		{
			base.AddAttribute(key, value);
		}
		public override void AddAttribute(string name, string value)
		{
			base.AddAttribute(name, value);
		}
		public override void AddAttribute(System.Web.UI.HtmlTextWriterAttribute key, string value, bool fEncode)
		{
			base.AddAttribute(key, value, fEncode);
		}
		public override void AddAttribute(string name, string value, bool fEncode)
		{
			base.AddAttribute(name, value, fEncode);
		}
		protected override void AddAttribute(string name, string value, System.Web.UI.HtmlTextWriterAttribute key)
		{
			base.AddAttribute(name, value, key);
		}
		/// <summary>
		/// Enum-keyed style attributes go only to the base writer and are never recorded in
		/// designStyles, unlike the string-named overload below.
		/// </summary>
		public override void AddStyleAttribute(System.Web.UI.HtmlTextWriterStyle key, string value)
		{
			base.AddStyleAttribute(key, value);
		}
		public override void AddStyleAttribute(string name, string value)
		{
			// The buffer check keeps this overload working as a normal pass-through when no buffer
			// has been assigned.
			if (this.designStyles != null)
			{
				// The pair is written as name, colon, value and a trailing semicolon, so
				// successive pairs can be joined into one CSS declaration string without extra
				// separators.
				this.designStyles.Append(name).Append(':').Append(value).Append(';');
			}
			// The base call still runs after recording, so the style is rendered on the element as
			// usual; the buffer holds only a copy.
			base.AddStyleAttribute(name, value);
		}
		protected override void AddStyleAttribute(string name, string value, System.Web.UI.HtmlTextWriterStyle key)
		{
			base.AddStyleAttribute(name, value, key);
		}
		protected override string EncodeAttributeValue(System.Web.UI.HtmlTextWriterAttribute attrKey, string value)
		{
			string b = base.EncodeAttributeValue(attrKey, value);
			return b;
		}
		protected override void FilterAttributes()
		{
			base.FilterAttributes();
		}
		protected override System.Web.UI.HtmlTextWriterTag GetTagKey(string tagName)
		{
			System.Web.UI.HtmlTextWriterTag b = base.GetTagKey(tagName);
			return b;
		}
		protected override string GetTagName(System.Web.UI.HtmlTextWriterTag tagKey)
		{
			string b = base.GetTagName(tagKey);
			return b;
		}
		protected override bool OnAttributeRender(string name, string value, System.Web.UI.HtmlTextWriterAttribute key)
		{
			bool b = base.OnAttributeRender(name, value, key);
			return b;
		}
		protected override bool OnStyleAttributeRender(string name, string value, System.Web.UI.HtmlTextWriterStyle key)
		{
			bool x = base.OnStyleAttributeRender(name, value, key);
			return x;
		}
		protected override bool OnTagRender(string name, System.Web.UI.HtmlTextWriterTag key)
		{
			bool b = base.OnTagRender(name, key);
			return b;
		}
		protected override string RenderAfterContent()
		{
			string s = base.RenderAfterContent();
			return s;
		}
		protected override string RenderAfterTag()
		{
			string s = base.RenderAfterTag();
			return s;
		}
		protected override string RenderBeforeContent()
		{
			string s = base.RenderBeforeContent();
			return s;
		}
		protected override string RenderBeforeTag()
		{
			string s = base.RenderBeforeTag();
			return s;
		}
		public override void RenderBeginTag(System.Web.UI.HtmlTextWriterTag tagKey)
		{
			// Setting Length to zero drops the styles gathered for the previous element, so one
			// tag's recorded styles do not carry over to the next.
			if (this.designStyles != null)
			{
				this.designStyles.Length = 0;
			}
			base.RenderBeginTag(tagKey);
		}
		public override void RenderBeginTag(string tagName)
		{
			// Same reset as the enum overload, so both ways of opening a tag clear the recorded
			// styles.
			if (this.designStyles != null)
			{
				this.designStyles.Length = 0;
			}
			base.RenderBeginTag(tagName);
		}
		public override void RenderEndTag()
		{
			base.RenderEndTag();
		}
		public override void Write(bool value)
		{
			base.Write(value);
		}
		public override void Write(char value)
		{
			base.Write(value);
		}
		public override void Write(char[] value)
		{
			base.Write(value);
		}
		public override void Write(double value)
		{
			base.Write(value);
		}
		public override void Write(int value)
		{
			base.Write(value);
		}
		public override void Write(long value)
		{
			base.Write(value);
		}
		public override void Write(object value)
		{
			base.Write(value);
		}
		public override void Write(float value)
		{
			base.Write(value);
		}
		public override void Write(string value)
		{
			base.Write(value);
		}
		public override void Write(string format, object arg)
		{
			base.Write(format, arg);
		}
		public override void Write(string format, object firstArg, object secondArg)
		{
			base.Write(format, firstArg, secondArg);
		}
		public override void Write(string format, params object[] args)
		{
			// The arguments are formatted here and the finished text is passed as a single string,
			// so the base writer never sees the format string. For example, format "{0}-{1}" with
			// args 3 and 4 writes "3-4".
			base.Write(string.Format(format, args));
		}
		public override void Write(char[] buffer, int index, int count)
		{
			base.Write(buffer, index, count);
		}
		public override void WriteAttribute(string name, string value)
		{
			base.WriteAttribute(name, value);
		}
		public override void WriteAttribute(string name, string value, bool fEncode)
		{
			base.WriteAttribute(name, value, fEncode);
		}
		public override void WriteBeginTag(string tagName)
		{
			base.WriteBeginTag(tagName);
		}
		public override void WriteEndTag(string tagName)
		{
			base.WriteEndTag(tagName);
		}
		public override void WriteFullBeginTag(string tagName)
		{
			base.WriteFullBeginTag(tagName);
		}
		public override void WriteLine()
		{
			base.WriteLine();
		}
		public override void WriteLine(bool value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(char value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(char[] value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(double value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(int value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(long value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(object value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(float value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(string value)
		{
			base.WriteLine(value);
		}
		public override void WriteLine(string format, object arg)
		{
			base.WriteLine(format, arg);
		}
		public override void WriteLine(string format, object firstArg, object secondArg)
		{
			base.WriteLine(format, firstArg, secondArg);
		}
		public override void WriteLine(string format, params object[] args)
		{
			// Like the params Write overload, the text is formatted first and then written through
			// the single-string WriteLine, which adds the line terminator after it.
			base.WriteLine(string.Format(format, args));
		}
		public override void WriteLine(char[] buffer, int index, int count)
		{
			base.WriteLine(buffer, index, count);
		}
		public override void WriteStyleAttribute(string name, string value)
		{
			base.WriteStyleAttribute(name, value);
		}
		public override void WriteStyleAttribute(string name, string value, bool fEncode)
		{
			base.WriteStyleAttribute(name, value, fEncode);
		}
		#endregion //#region public overridable methods from HtmlTextWriter
	}
}
