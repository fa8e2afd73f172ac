using System;
using System.IO;
using System.Xml;

namespace Infragistics.WebUI.Util.Serialization 
{
	/// <summary>
	/// A structure to have information about presets
	/// </summary>
	public class PresetInfo
	{
		private FileInfo fileInfo = null;
		private string name = string.Empty;
		private string description = string.Empty;
		private PresetType presetType = PresetType.All;
		private string link = string.Empty;
		private string cssImageDir = string.Empty;

		/// <summary>
		/// Creates a PresetInfo object
		/// </summary>
		/// <param name="fileInfo">Preset FileInfo</param>
		/// <param name="name">Preset Name</param>
		/// <param name="description">The description of this preset</param>
		/// <param name="presetType">The type of preset this preset is</param>
		/// <param name="cssLink">The CSS file it links to</param>
		/// <param name="cssImageDir">The CSS image direcory path</param>
		public PresetInfo(FileInfo fileInfo, string name, string description, PresetType presetType, string cssLink, string cssImageDir)
		{
			this.fileInfo = fileInfo;
			this.name = name;
			this.description = description;
			this.presetType = presetType;
			this.link = cssLink;
			this.cssImageDir = cssImageDir;
		}

		/// <summary>
		/// Returns a string representation of this PresetInfo object
		/// </summary>
		/// <returns>the preset name</returns>
		public override string ToString()
		{
			return this.Name;
		}

        /// <summary>
        /// Load the PresetInfo
        /// </summary>
        /// <param name="stream">The stream of xml to read</param>
        /// <param name="target">The target object we are presetting</param>
        /// <returns>A PresetInfo or null if info could not be found</returns>
        public static PresetInfo LoadFromXml(System.IO.Stream stream, object target)
		{
			return PresetInfo.LoadFromXmlStreamOrReader(stream, target);
		}

		/// <summary>
		/// Load the PresetInfo
		/// </summary>
        /// <remarks>Use the stream and target version.</remarks>
        /// <param name="reader">The text reader that contains XML to be loaded</param>
        /// <param name="target">The target</param>
        /// <returns>A PresetInfo or null if info could not be found</returns>
		private static PresetInfo LoadFromXmlStreamOrReader(object reader, object target)
		{
			PresetInfo info = null;
			Serializer ser;
			XmlDocument doc;
			XmlNode node;
			XmlAttribute att;

			// XmlException from a malformed document or embedded comment is swallowed, so the
			// caller gets the partly filled default info rather than null or an exception.
			try
			{
				// Created before parsing so any attribute missing from the embedded element keeps
				// its empty or PresetType.All default.
				info = new PresetInfo(null, string.Empty, string.Empty, 
									  PresetType.All, string.Empty, string.Empty);

				ser = new Serializer(target);

				doc = ser.GetDocumentFromStream(reader);

				// Null from the serializer is the only case that makes this method return null.
				if (doc == null)
				{
					return null;
				}

				// The stream is rewound after being read so the caller can read the same preset
				// file again; a TextReader cannot be rewound and is left at its end.
				if (reader is Stream)
				{
					((Stream)reader).Seek(0, System.IO.SeekOrigin.Begin);
				}

				node = doc.FirstChild;

                // Stops on the first comment node or on the last sibling, so node is never null
                // after the loop unless the document has no children.
                while (node != null && node.NodeType != XmlNodeType.Comment && node.NextSibling != null)
                    node = node.NextSibling;

                if( node != null && node.NodeType == XmlNodeType.Comment )
                {
                    // The preset metadata lives as XML markup inside the first top-level comment;
                    // its trimmed text is parsed as an element fragment.
                    XmlTextReader xmlReader = new XmlTextReader( node.InnerText.Trim(), XmlNodeType.Element, null );
                    XmlDocument dataDoc = new XmlDocument();
                    dataDoc.Load( xmlReader );
                    node = dataDoc.DocumentElement;

                    // The element name is matched case-insensitively; any other root element
                    // leaves the defaults untouched.
                    if( node != null && string.Compare( node.Name, "PresetInfo", true ) == 0 )
                    {
                        // Each attribute overwrites its default only when present and non-empty,
                        // so an empty attribute never clears a value.
                        att = node.Attributes["PresetType"];
                        if (att != null && att.Value != null && att.Value.Length > 0)
                        {
                            // Enum.Parse ignores case here but throws ArgumentException for an
                            // unknown name, which the XmlException handler does not catch.
                            info.presetType = (PresetType)Enum.Parse(typeof(PresetType), att.Value, true);
                        }
                            
                        att = node.Attributes["PresetDescription"];
                        if (att != null && att.Value != null && att.Value.Length > 0)
                        {
                            info.description = att.Value;
                        }

                        att = node.Attributes["PresetName"];
                        if (att != null && att.Value != null && att.Value.Length > 0)
                        {
                            info.name = att.Value;
                        }

                        att = node.Attributes["PresetImageDirectory"];
                        if (att != null && att.Value != null && att.Value.Length > 0)
                        {
                            info.cssImageDir = att.Value;
                        }

                        att = node.Attributes["PresetLink"];
                        if (att != null && att.Value != null && att.Value.Length > 0)
                        {
                            info.link = att.Value;
                        }
                    }
                }
			}
			catch (XmlException)
			{
			}

			return info;
		}

		/// <summary>
		/// Load the PresetInfo
		/// </summary>
        /// <param name="stream">The text reader that contains XML to be loaded</param>
        /// <param name="target">The target</param>
		/// <returns>A PresetInfo or null if info could not be found</returns>
		public static PresetInfo LoadFromXml(System.IO.TextReader stream, object target)
		{
			return PresetInfo.LoadFromXmlStreamOrReader(stream, target);
		}

		/// <summary>
		/// Load the PresetInfo
		/// </summary>
		/// <param name="fileInfo">The file version</param>
		/// <param name="target">The target object we are presetting</param>
		/// <returns>A PresetInfo or null if info could not be found</returns>
        public static PresetInfo LoadFromXml(FileInfo fileInfo, object target)
		{
			PresetInfo info = null;
			
			Stream stream = null;

			// A missing or nonexistent file returns null before any stream is opened.
			if (fileInfo == null || fileInfo.Exists == false)
			{
				return null;
			}

			try
			{
				try
				{
					// An access failure leaves stream null, so the method returns null instead of
					// throwing.
					stream = fileInfo.OpenRead();
				}
				catch (UnauthorizedAccessException)
				{
					// Intentionally discarded.
				}

				if (stream != null)
				{
					info = PresetInfo.LoadFromXmlStreamOrReader(stream, target);
					if (info != null)
					{
						info.fileInfo = fileInfo;
						// When the XML gives no PresetName, the file name including its extension
						// becomes the name.
						if (info.name == null || info.name.Length == 0)
						{
							info.name = fileInfo.Name;
						}
					}
				}
			}
			catch (System.IO.FileLoadException)
			{
				info = null;
			}
			finally
			{
				// The stream is closed on every path, including when parsing throws.
				if (stream != null)
				{
					stream.Close();
				}
				
				stream = null;
			}

			return info;
		}

		/// <summary>
		/// Gets the description of the preset
		/// </summary>
		public string Description
		{
			get
			{
				return this.description;
			}
		}

		/// <summary>
		/// Gets the Name of this preset
		/// </summary>
		public string Name
		{
			get
			{
				return this.name;
			}
		}

		/// <summary>
		/// Gets the PresetType of this preset
		/// </summary>
		public PresetType PresetType
		{
			get
			{
				return this.presetType;
			}
		}

		/// <summary>
		/// Gets the CSS file that it links to
		/// </summary>
		public string CssLink
		{
			get
			{
				return this.link;
			}
		}

        /// <summary>
        /// Gets the FileInfo object for this preset
        /// </summary>
        public FileInfo FileInfo
        {
            get { return this.fileInfo; }
        }

		/// <summary>
		/// Gets the CSS image dir these CSS preset use
		/// </summary>
		public string CssImageDirectory
		{
			get
			{
				return this.cssImageDir;
			}
		}
    }
}
