using System;
using System.IO;
using System.Xml;


namespace Infragistics.WebUI.Util.Serialization
{
	/// <summary>
	/// Allows clients to get preset information without actually loading the preset.  This would typically be useful for returning the specific xml for a preset based on the current state of an object.
	/// </summary>
	public class PresetInfo
	{
		// *** instance members ***

		private FileInfo fileInfo = null;
		private string name = string.Empty;
		private string description = string.Empty;
		private PresetType presetType = PresetType.All;

		public PresetInfo(FileInfo fileInfo, string name, string description, PresetType presetType)
		{
			this.fileInfo = fileInfo;
			this.name = name;
			this.description = description;
			this.presetType = presetType;
		}

		// *** static methods ***

		/// <summary>
		/// Loads preset information from the specified <see cref="Stream"/>.
		/// </summary>
		/// <param name="stream">Stream containing a preset's xml.</param>
		/// <param name="target">Optionally specifies an object that needs have its version to be able to deserialize the preset.</param>
		/// <returns>PresetInfo instance containing the information for how the preset should be serialized or null if the preset hasn't been customized and doesn't have a default preset</returns>
		public static PresetInfo LoadFromXml(Stream stream, object target)
		{
			return PresetInfo.LoadFromXmlStreamOrReader(stream, target);
		}

		/// <summary>
		/// Both public overloads funnel here, so the parameter is an object that is either a Stream
		/// or a TextReader, and only a Stream gets rewound after parsing.
		/// </summary>
		private static PresetInfo LoadFromXmlStreamOrReader(object reader, object target)
		{
			PresetInfo presetInfo = null;
			try
			{
				// Created before parsing so that an XmlException part way through still returns a
				// PresetInfo with empty name and description and PresetType.All, rather than null.
				presetInfo = new PresetInfo(null, string.Empty, string.Empty, PresetType.All);

				Serializer serializer = new Serializer(target);

				// A null document means the preset hasn't been customized and has no default, and
				// that is the only case where this method returns null.
				XmlDocument xmlDoc = serializer.GetDocumentFromStream(reader);
				if (null == xmlDoc)
					return null; // return null if the preset hasn't been customized and doesn't have a default preset

				// Rewinds the stream so the caller can read the same xml again; a TextReader
				// cannot be rewound and is left where parsing stopped.
				if (reader is Stream)
					((Stream)reader).Seek(0, SeekOrigin.Begin);

				// we need to look for the comment on the root node because if there is more than one root node, the outermost will have the comment
				XmlNode n = xmlDoc.FirstChild;

				// Stops on the first comment, or on the last sibling if there is none, so n is
				// only used below after its type is checked again.
				while (null != n && n.NodeType != XmlNodeType.Comment && null != n.NextSibling)
				{
					n = n.NextSibling;
				}
				
				if (null != n && n.NodeType == XmlNodeType.Comment)
				{
					// preset info is serialized as a comment so extract the comment and load it as preset info xml
					XmlTextReader xtr = new XmlTextReader(n.InnerText.Trim(), XmlNodeType.Element, null);
					// With no resolver, a DTD or entity reference in the comment is never fetched
					// from outside.
					xtr.XmlResolver = null;
					
					XmlDocument presetXmlDoc = new XmlDocument();
					presetXmlDoc.Load(xtr);

					XmlNode presetNode = presetXmlDoc.DocumentElement;
					// The element name is compared without regard to case; any other root element
					// leaves the defaults in place.
					if (null != presetNode && string.Compare(presetNode.Name, "PresetInfo", true) == 0)
					{

						XmlAttribute attribute;
						XmlAttribute typeAttribute = presetNode.Attributes["PresetType"];
						attribute = typeAttribute;
						if (null != typeAttribute && attribute.Value != null && attribute.Value.Length > 0)
						{
							// Enum.Parse ignores case here, but an unknown name throws
							// ArgumentException, and that exception is not caught by this method.
							presetInfo.presetType = (PresetType)Enum.Parse(typeof(PresetType), attribute.Value, true);
						}

						// description
						XmlAttribute descriptionAttribute = presetNode.Attributes["PresetDescription"];
						attribute = descriptionAttribute;
						if (null != descriptionAttribute && attribute.Value != null && attribute.Value.Length > 0)
						{
							presetInfo.description = attribute.Value;
						}

						// name
						XmlAttribute nameAttribute = presetNode.Attributes["PresetName"];
						attribute = nameAttribute;
						if (null != nameAttribute && attribute.Value != null && attribute.Value.Length > 0)
						{
							presetInfo.name = attribute.Value;
						}
					}
				}
			}
			catch(XmlException)
			{
				
			}
			
			return presetInfo;
		}

		/// <summary>
		/// Loads preset information from the specified <see cref="TextReader"/>.
		/// </summary>
		/// <param name="stream">TextReader from which to retrieve the containing the preset's xml.</param>
		/// <returns>PresetInfo instance containing the information for how the preset should be serialized or null if the preset hasn't been customized and doesn't have a default preset.</returns>
		public static PresetInfo LoadFromXml(TextReader stream, object target)
		{
			return PresetInfo.LoadFromXmlStreamOrReader(stream, target);
		}

		/// <summary>
		/// Loads preset information from the specified file.
		/// </summary>
		/// <param name="fileInfo">File from which to retrieve the preset information.</param>
		/// <returns>PresetInfo instance containing the information for how the preset should be serialized or null if the file could not be loaded</returns>
		public static PresetInfo LoadFromXml(FileInfo fileInfo, object target)
		{
			// A missing file returns null without opening anything.
			if (null == fileInfo || !fileInfo.Exists)
				return null;

			PresetInfo presetInfo = null;

			Stream stream = null;
			try
			{
				stream = fileInfo.OpenRead();
				presetInfo = PresetInfo.LoadFromXmlStreamOrReader(stream, target);

				if (null != presetInfo)
				{
					// The file is attached only here, so presets loaded from a stream or reader
					// always have a null FileInfo.
					presetInfo.fileInfo = fileInfo;

					// If we could not retrieve a name then use the filename
					//
					if (null == presetInfo.name || presetInfo.name.Length == 0)
						presetInfo.name = fileInfo.Name;
				}
			}
			catch (FileLoadException)
			{
				// This exception can be thrown when getting the version from an xml file that references a schema
				// that's missing elements; assume the xml isn't the right version.
				presetInfo = null;
			}
			finally
			{
				// Closing in finally releases the file handle on every path, including exceptions
				// that propagate out.
				if (null != stream) stream.Close();
				stream = null;
			}

			return presetInfo;
		}

		// *** properties ***

		public FileInfo FileInfo
		{
			get { return this.fileInfo; }
		}

		public string Description
		{
			get { return this.description; }
		}

		public string Name
		{
			get { return this.name; }
		}

		public PresetType PresetType
		{
			get { return this.presetType; }
		}

		public override string ToString()
		{
			return this.Name;
		}
	}
}
