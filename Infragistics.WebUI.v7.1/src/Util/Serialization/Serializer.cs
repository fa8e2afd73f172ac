/*
 * Saves an object's properties to XML and loads them back, using TypeDescriptor property
 * descriptors and their type converters. Saving enters through SavePreset or SaveAsXml, which
 * create a Serializer and call WriteLayoutToXml; that writes a root element named prefix:TypeName,
 * and WriteProperties recurses through the object, writing simple values as attributes, Content
 * sub-properties as "Parent-Child" attributes, and InnerProperty values and collection items as
 * child elements. Loading enters through LoadPreset or LoadFromXml: PresetInfo reads the header to
 * set the preset type, GetXmlReader builds a prefix-aware reader, ReadLayoutFromXml finds the
 * control's element, and ProcessXmlData walks it. Both directions narrow the properties through
 * GetFilteredProperties, using the target's filter document and the preset type.
 */
using System;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Collections;
using System.Reflection;
using System.Reflection.Emit;
using System.DirectoryServices;
using System.Security;
using System.IO;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing;
using System.Drawing.Design;
using System.Web.UI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.Util.Serialization
{
	/// <summary>
	/// Every static entry point creates its own instance per call, so the fields below hold
	/// per-call settings that the write and read paths share.
	/// </summary>
	public class Serializer
	{
		/// <summary>
		/// The root object being written or read. Only the constructor checks it for null; the
		/// write and read paths dereference it.
		/// </summary>
		private object target;
		/// <summary>
		/// Starts as All. GetFilteredProperties switches on it. The save overloads set it from
		/// their parameter, and the preset load overloads set it from the parsed header.
		/// </summary>
		private PresetType presetType = PresetType.All;
		/// <summary>
		/// When true, WriteLayoutToXml leaves out the header comment, and WriteProperties no longer
		/// writes a collection-valued property just because it is a collection.
		/// </summary>
		internal bool forViewState = false;

		/// <summary>
		/// Reads PresetSerializationFlagsAttribute from the target's type, including inherited
		/// ones. Each attribute's Flags is compared for equality with a single value, so a setting
		/// is enabled only by an attribute that carries exactly that value.
		/// </summary>
		internal Serializer(object target)
		{
			this.target = target;

			if (target != null)
			{
				object[] attrs = target.GetType().GetCustomAttributes(typeof(PresetSerializationFlagsAttribute), true);

				if (attrs != null && attrs.Length > 0)
				{
					for (int i = 0; i < attrs.Length; i++)
					{
						PresetSerializationFlagsAttribute flagAttribute = attrs[i] as PresetSerializationFlagsAttribute;

						if (flagAttribute != null)
						{
							if (flagAttribute.Flags == PresetSerializationFlags.ResetReadOnlyProperties)
								this.ResetReadOnlyProperties = true;
							if (flagAttribute.Flags == PresetSerializationFlags.EncodeImages)
								this.EncodeImages = true;
						}
					}
				}
			}
		}

		private bool _ResetReadOnlyProperties = false;
		/// <summary>
		/// When set, CanResetValue also treats a read-only property as resettable if its declaring
		/// type has a public parameterless Reset method named after it.
		/// </summary>
		private bool ResetReadOnlyProperties
		{
			get
			{
				return this._ResetReadOnlyProperties;
			}
			set
			{
				this._ResetReadOnlyProperties = value;
			}
		}

		private bool _EncodeImages = false;
		/// <summary>
		/// When set, Image values are written as base64 PNG text by WriteProperties and decoded
		/// back into a Bitmap by ProcessXmlData, including Image properties marked Hidden.
		/// </summary>
		private bool EncodeImages
		{
			get
			{
				return this._EncodeImages;
			}
			set
			{
				this._EncodeImages = value;
			}
		}



		#region static helper functions to save and load from a file

		/// <summary>
		/// Opens the file, lets PresetInfo parse the header from it, then does the actual load in
		/// the finally block on the same stream and closes it there. The XML reader is created only
		/// after PresetInfo has read from the stream.
		/// </summary>
		public static void LoadPreset(ISupportPresetSerialization target, string filePath, bool reset)
		{
			PresetInfo info = null;
			if (target == null)
			{
				// A null target throws here, while the Stream and TextReader overloads just
				// return.
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadTargetNull_Msg"), "target");
			}
			FileStream stm = null;
			try
			{
				stm = System.IO.File.OpenRead(filePath);
				info = PresetInfo.LoadFromXml(stm, target);
			}
			finally
			{
				// This is null only if OpenRead failed. In that case nothing is loaded, and the
				// open error propagates.
				if (stm != null)
				{
					Serializer s = new Serializer(target);
					if (info != null)
					{
						s.presetType = info.PresetType;
					}
					s.ReadLayoutFromXml(s.GetXmlReader(stm), reset);
					stm.Close();
					stm = null;
					s = null;
				}
			}
		}

		/// <summary>
		/// Null arguments make this return silently. The caller's stream is not closed here, and
		/// the layout reader is created after PresetInfo has read from the same stream.
		/// </summary>
		public static void LoadPreset(ISupportPresetSerialization target, Stream xtw, bool reset)
		{
			if (target == null || xtw == null)
				return;

			PresetInfo info = PresetInfo.LoadFromXml(xtw, target);
			Serializer s = new Serializer(target);

			if (info != null)
			{
				s.presetType = info.PresetType;
			}
			s.ReadLayoutFromXml(s.GetXmlReader(xtw), reset);
			s = null;
		}

		public static void LoadPreset(ISupportPresetSerialization target, System.IO.TextReader reader, bool reset)
		{
			if (target == null || reader == null)
				return;
			// The text is read once into a string so that the header parse (through a
			// StringReader) and the layout parse both start from the beginning of the same
			// content.
			string xml = reader.ReadToEnd();

			Serializer s = new Serializer(target);
			PresetInfo info = PresetInfo.LoadFromXml(new System.IO.StringReader(xml), target);

			if (info != null)
			{
				s.presetType = info.PresetType;
			}
			s.ReadLayoutFromXml(s.GetXmlReader(xml), reset);
			s = null;
		}

		#endregion // static helper functions to save and load from a stream

		#region private properties

		/// <summary>
		/// Returns the filter document when the target is ISupportPresetSerialization, and null
		/// otherwise. A null filter makes GetFilteredProperties return every property unchanged.
		/// </summary>
		private System.Xml.XmlDocument Exclusions
		{
			get
			{
				if (this.target is ISupportPresetSerialization)
				{
					ISupportPresetSerialization presetProvider = (ISupportPresetSerialization)target;
					return presetProvider.FilterDocument;
				}
				return null;
			}
		}

		private PresetType PresetType
		{
			get
			{
				return this.presetType;
			}
			set
			{
				this.presetType = value;
			}
		}

		/// <summary>
		/// Builds the header written as an XML comment, for example &lt;PresetInfo PresetName="a"
		/// PresetType="All" /&gt;. Names and descriptions are escaped for an attribute, with each dash as
		/// &amp;#45; so that no "--" ends the comment; the reader decodes both.
		/// </summary>
		private string GetPresetHeader(string name, string desc, PresetType presetType)
		{
			return String.Format("<{0} {1} {2} {3} />",
				"PresetInfo",
				(name != null && name.Length > 0 ) ? String.Format("PresetName=\"{0}\"", SecurityElement.Escape(name).Replace("-", "&#45;")) : string.Empty,
				(desc != null && desc.Length > 0 ) ? String.Format("PresetDescription=\"{0}\"", SecurityElement.Escape(desc).Replace("-", "&#45;")) : string.Empty,
				String.Format("PresetType=\"{0}\"", Enum.GetName(typeof(PresetType), presetType)));
		}

		/// <summary>
		/// Design-time lookup through the site's IWebFormReferenceManager service. Returns null
		/// when that service is not available.
		/// </summary>
		private Type GetTypeFromPrefixAndSite(string prefix, string objectName, ISite site)
		{
			IWebFormReferenceManager refManager = site.GetService(typeof(IWebFormReferenceManager)) as IWebFormReferenceManager;
			if (refManager != null)
			{
				return refManager.GetObjectType(prefix, objectName);
			}
			return null;
		}

		/// <summary>
		/// Resolves an element's prefix and local name to a Type so that ProcessXmlData can create
		/// new collection items. It tries, in order: the site's reference manager; the first
		/// TagPrefixAttribute of the target's assembly; referenced assemblies that pass the
		/// key-token check and are already loaded; and then every TagPrefixAttribute of the
		/// target's assembly. For example, prefix "p" mapped to namespace "N" with local name
		/// "Item" looks up "N.Item". Returns null whenever the target is not an IComponent.
		/// </summary>
		private Type GetTypeFromPrefix(string prefix, string objectName)
		{
			Type retVal = null;

			IComponent comp = this.target as IComponent;
			if (comp != null && comp.Site != null)
			{
				retVal = this.GetTypeFromPrefixAndSite(prefix, objectName, comp.Site);
			}
			if (retVal == null && comp != null)
			{
				TagPrefixAttribute attr = GetTagPrefixAttribute(this.Target.GetType().Assembly);
				if (attr != null && attr.TagPrefix == prefix)
				{
					retVal = this.Target.GetType().Assembly.GetType(attr.NamespaceName + "." + objectName);
				}

				if (retVal == null)
				{
					Assembly asm = this.Target.GetType().Assembly;

					AssemblyName[] referencedAssemblies = asm.GetReferencedAssemblies();
					
					// Only assemblies already loaded into the AppDomain are consulted. A
					// referenced assembly that has not been loaded yet is never searched.
					Assembly[] loadedAssemblies = AppDomain.CurrentDomain.GetAssemblies();
					
					foreach(AssemblyName an in referencedAssemblies)
					{
						if (!IsSignedByInfragistics(an))
							continue;

						foreach(Assembly ass in loadedAssemblies)
						{
							// Referenced and loaded assemblies are matched on their full display
							// name, so version and token must match as well.
							if (ass.FullName == an.FullName )
							{
								object[] attributes = ass.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true);
								if (attributes != null)
								{
									for(int m = 0; m < attributes.Length; m++)
									{
										attr = attributes[m] as TagPrefixAttribute;
										if (attr != null && attr.TagPrefix == prefix)
										{
											retVal = ass.GetType(attr.NamespaceName + "." + objectName);
											break;
										}
									}
								}
								else
								{
									attr = GetTagPrefixAttribute(ass);
									if (attr != null && attr.TagPrefix == prefix)
									{
										retVal = ass.GetType(attr.NamespaceName + "." + objectName);
										break;
									}
								}
							}

						}
						if (retVal != null)
						{
							break;
						}
					}

					// The first-attribute check above tried only one prefix of the target
					// assembly. This pass tries every prefix it declares.
					if (retVal == null)
					{
						Attribute[] attributes = asm.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true) as Attribute[];

						if (attributes != null && attributes.Length > 0)
						{
							foreach (Attribute atr in attributes)
							{
								attr = atr as TagPrefixAttribute;
								if (attr != null && attr.TagPrefix == prefix)
								{
									retVal = asm.GetType(attr.NamespaceName + "." + objectName);
									break;
								}
							}
						}
					}
				}
			}

			return retVal;
		}

		/// <summary>
		/// Returns the first TagPrefixAttribute on the assembly, or null when the assembly is null
		/// or has none.
		/// </summary>
		private TagPrefixAttribute GetTagPrefixAttribute(Assembly assembly)
		{
			if (assembly != null)
			{
				Attribute[] attributes = assembly.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true) as Attribute[];
				if(attributes != null && attributes.Length > 0)
				{
					return attributes[0] as TagPrefixAttribute;
				}
			}

			return null;
		}

		/// <summary>
		/// Returns the TagPrefix of every TagPrefixAttribute on the assembly, or null when there
		/// are none. It is never an empty array.
		/// </summary>
		private string[] GetAllAssemblyPrefixes(Assembly assembly)
		{
			string[] ret = null;
			if (assembly != null)
			{
				Attribute[] attributes = assembly.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true) as Attribute[];
				TagPrefixAttribute attr = null;
				if (attributes != null && attributes.Length > 0)
				{
					ret = new string[attributes.Length];
					for (int i = 0; i < attributes.Length; i++)
					{
						attr = attributes[i] as TagPrefixAttribute;
						ret[i] = attr.TagPrefix;
					}
				}
			}

			return ret;
		}

		private string GetTagPrefixForTypeAndSite(ISite site, Type objectType)
		{
			IWebFormReferenceManager refManager = site.GetService(typeof(IWebFormReferenceManager)) as IWebFormReferenceManager;
			if (refManager != null)
			{
				return refManager.GetTagPrefix(objectType);
			}
			return null;
		}

		/// <summary>
		/// Picks the XML prefix for a type. The site's reference manager is tried first. Otherwise
		/// the prefix comes from the type's assembly: if the assembly has several prefixes, the one
		/// whose NamespaceName equals the type's namespace is chosen; for example, prefixes "a" for
		/// N1 and "b" for N2 give "b" for a type in N2. When none matches, the loop leaves the last
		/// attribute it examined. The result can be null or empty, so callers check both before
		/// appending ":".
		/// </summary>
		private string GetTagPrefixForType(Type objectType)
		{
			string xmlPrefix = "";

			IComponent comp = this.target as IComponent;
			if (comp != null && comp.Site != null)
			{
				xmlPrefix = this.GetTagPrefixForTypeAndSite(comp.Site, objectType);
			}
			if (xmlPrefix == null || xmlPrefix.Length == 0)
			{
				Assembly webcontrolAssembly = Assembly.GetAssembly(objectType);
				if (webcontrolAssembly != null)
				{
					Attribute[] attributes = webcontrolAssembly.GetCustomAttributes(typeof(System.Web.UI.TagPrefixAttribute), true) as Attribute[];
					TagPrefixAttribute attr = null;
					if (attributes != null && attributes.Length > 0)
					{
						if (attributes.Length > 1)
						{
							foreach (Attribute atr in attributes)
							{
								attr = atr as TagPrefixAttribute;
								if (attr != null && attr.NamespaceName == objectType.Namespace)
								{
									break;
								}
							}
						}
						else
						{
							attr = attributes[0] as TagPrefixAttribute;
						}
						if (attr != null)
						{
							xmlPrefix = attr.TagPrefix;
						}
					}
				}
			}
			return xmlPrefix;
		}
		/// <summary>
		/// The prefix of the target's own type, or empty when there is no target. Both the root
		/// element name and the default prefix for list items use it.
		/// </summary>
		private string TagPrefix
		{
			get
			{
				if (target == null)
				{
					return string.Empty;
				}

				return this.GetTagPrefixForType(target.GetType());
			}
		}

		private string TargetNamespace
		{
			get
			{
				if (this.Target == null)
				{
					return string.Empty;
				}

				return this.Target.GetType().Namespace;
			}
		}

		private string GetTargetNamespaceForType(Type objectType)
		{
			return objectType.Namespace;
		}

		private object Target
		{
			get
			{
				return target;
			}
			set
			{
				this.target = value;
			}
		}

		#endregion // private properties

		#region static helper functions to save and load to an Xml TextWriter

		/// <summary>
		/// Writes every value, because serializeAllValues is true, and passes no filter document.
		/// The writer is neither flushed nor closed, so the caller must do that.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static void SaveAsXml(object target, TextWriter writer)
		{
			if (target == null || writer == null)
				return;
			Serializer s = new Serializer(target);
			System.Xml.XmlTextWriter xtw = new System.Xml.XmlTextWriter(writer);
			xtw.Formatting = Formatting.Indented;
			s.WriteLayoutToXml(xtw, string.Empty, null, true);
		}

		/// <summary>
		/// Any error while creating the file writer makes this return silently without writing.
		/// Unlike the overload above, it applies the target's filter document and closes the writer
		/// when done.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public static void SaveAsXml(object target, PresetInfo presetInfo)
		{
			if (presetInfo == null || presetInfo.FileInfo == null || target == null)
				return;

			System.Xml.XmlTextWriter xtw = null;
			try 
			{
				xtw = new System.Xml.XmlTextWriter(presetInfo.FileInfo.FullName, System.Text.Encoding.UTF8);
			}
			catch (System.Exception)
			{
			}
			
			if (xtw == null)
				return;	

			xtw.Formatting = Formatting.Indented;

			Serializer s = new Serializer(target);
            s.WriteLayoutToXml(xtw, s.GetPresetHeader(presetInfo.Name, presetInfo.Description, presetInfo.PresetType));
		    xtw.Close();
		}

		/// <summary>
		/// Defaults to the view-state form: no formatting and no header comment.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, System.IO.TextWriter textWriter, string name, string desc, PresetType presetType)
		{
			SavePreset(target, textWriter, name, desc, presetType, true);
		}

		/// <summary>
		/// The header is always built, but WriteLayoutToXml drops it when forViewState is true. The
		/// writer is left unflushed and open for the caller.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, System.IO.TextWriter textWriter, string name, string desc, PresetType presetType, bool forViewState)
		{
			if (target == null)
			{
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadTargetNull_Msg"), "target");
			}
			if (textWriter == null)
			{
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadStreamNull_Msg"), "textWriter");
			}

			XmlTextWriter xtw = new System.Xml.XmlTextWriter(textWriter);
			xtw.Formatting = forViewState ? Formatting.None : Formatting.Indented;

			Serializer s = new Serializer(target);
			s.PresetType = presetType;	
			s.forViewState = forViewState;
            s.WriteLayoutToXml(xtw, s.GetPresetHeader(name, desc, presetType));
			s = null;
		}

		public static void SavePreset(ISupportPresetSerialization target, System.IO.Stream fileStream, string name, string desc, PresetType presetType)
		{
			if (target == null)
			{
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadTargetNull_Msg"), "target");
			}
			if (fileStream == null)
			{
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadStreamNull_Msg"), "fileStream");
			}

			Serializer s = new Serializer(target);

			XmlTextWriter xtw = new System.Xml.XmlTextWriter(fileStream, Encoding.UTF8);
			xtw.Formatting = Formatting.Indented;
			
			s.PresetType = presetType;

            // The writer is flushed but not closed, so the caller's stream stays open.
            s.WriteLayoutToXml(xtw, s.GetPresetHeader(name, desc, presetType));
            xtw.Flush();

			s = null;

			xtw = null;
		}

		/// <summary>
		/// If creating the writer throws, xtw stays null, the finally block writes nothing, and the
		/// exception propagates. Otherwise the layout is written, and the writer is flushed and
		/// closed.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, string fileName, string name, string desc, PresetType presetType)
		{
			if (target == null)
			{
				throw new System.ArgumentException(SR.GetString("LE_PresetLoadTargetNull_Msg"), "target");
			}

			XmlTextWriter xtw = null;
			try 
			{
				xtw = new System.Xml.XmlTextWriter(fileName, Encoding.UTF8);

				xtw.Formatting = Formatting.Indented;
			}
			finally 
			{
				if (xtw != null)
				{
					Serializer s = new Serializer(target);

					s.PresetType = presetType;

					s.WriteLayoutToXml(xtw, s.GetPresetHeader(name, desc, presetType));
					xtw.Flush();
					xtw.Close();

					s = null;
				}
			}
		}

		/// <summary>
		/// This overload chain supplies the target's filter document and serializeAllValues false,
		/// which the preset save paths rely on.
		/// </summary>
		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode)
		{
			this.WriteLayoutToXml(xmlWriter, commentNode, this.Exclusions);
		}

		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode, System.Xml.XmlDocument filterDoc)
		{
			this.WriteLayoutToXml(xmlWriter, commentNode, filterDoc, false);
		}

		

		/// <summary>
		/// Writes one complete document: an optional header comment, then a root element named
		/// prefix:TypeName holding the target's properties. For example, prefix "p" and type Grid
		/// give the root &lt;p:Grid ...&gt;. ReadLayoutFromXml later finds the control by that same
		/// name.
		/// </summary>
		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode, System.Xml.XmlDocument filterDoc, bool serializeAllValues)
		{
			string pref = this.TagPrefix;
			if (pref != null && pref.Length > 0)
			{
				pref += ":";
			}
			if (xmlWriter == null)
				return;
			
			xmlWriter.WriteStartDocument();

            if (!this.forViewState)
			    xmlWriter.WriteComment(commentNode);

			System.Xml.XmlNode filterNode = null;
			xmlWriter.WriteStartElement(pref + target.GetType().Name);
			if (filterDoc != null)
				filterNode = filterDoc.DocumentElement;
			this.WriteProperties(xmlWriter, target, filterNode, serializeAllValues);
			xmlWriter.WriteEndElement();
			xmlWriter.WriteEndDocument();
		}
		
		/// <summary>
		/// Wraps a property's value in an element named after the property, and WriteProperties
		/// fills it with that value's own properties.
		/// </summary>
		private void WriteInnerProperty(System.Xml.XmlTextWriter xmlWriter, PropertyDescriptor prop, object component, System.Xml.XmlNode filterNode, bool serializeAllValues)
		{
			xmlWriter.WriteStartElement(prop.Name);
			this.WriteProperties(xmlWriter, prop.GetValue(component), filterNode, serializeAllValues);
			xmlWriter.WriteEndElement();
		}

		private void WriteProperties(System.Xml.XmlTextWriter xmlWriter, object component, System.Xml.XmlNode filterNode)
		{
			this.WriteProperties(xmlWriter, component, filterNode, false);
		}

		/// <summary>
		/// Writes one object's content. An ICollection becomes one child element per non-null item,
		/// and an Image becomes base64 text. Any other object has its filtered properties written
		/// as attributes. Inner properties are queued and written only after all attributes,
		/// because an XmlWriter cannot add attributes to an element once child content has started.
		/// </summary>
		private void WriteProperties(System.Xml.XmlTextWriter xmlWriter, object component, System.Xml.XmlNode filterNode, bool serializeAllValues)
		{
			if (component == null)
				return;
			Queue collectionsQueue = new Queue();

			if (component is System.Collections.ICollection)
			{
				System.Collections.ICollection collection = (System.Collections.ICollection)component;

				// The items are copied into an array first, so only ICollection's Count and CopyTo
				// are needed. Each item gets the same filter node as the collection.
				object[] items = new object[collection.Count];

				collection.CopyTo(items, 0);

				for (int j = 0; j < items.Length; j++)
				{
					object item = items[j];

					if (item != null)
					{
						// Each item's element is named by its own runtime type's prefix and name,
						// which the load path uses to recreate the item's type.
						string pref = GetTagPrefixForType(item.GetType());
						if (pref != null && pref.Length > 0)
						{
							pref += ":";
						}
						xmlWriter.WriteStartElement( pref + item.GetType().Name );

						this.WriteProperties(xmlWriter, item, filterNode, serializeAllValues );
						xmlWriter.WriteEndElement();
					}
				}
			}
			else if ( component is System.Drawing.Image && this.EncodeImages )
			{
				// The image is written as PNG bytes in base64 as the element's text.
				// ProcessXmlData reverses this with Convert.FromBase64String.
				System.Drawing.Image img = (System.Drawing.Image)component;

				using ( System.IO.MemoryStream stream = new System.IO.MemoryStream() )
				{
					img.Save( stream, System.Drawing.Imaging.ImageFormat.Png );

					byte[] imgData = stream.ToArray();

					xmlWriter.WriteBase64( imgData, 0, imgData.Length );
				}
			}
			else
			{
				PropertyDescriptorCollection propCollection = this.GetFilteredProperties(component, filterNode);
			
				if (propCollection != null )
				{
					object value;
				    bool isImg;

					foreach (PropertyDescriptor prop in propCollection )
					{
						value = null;
					    
					    // An Image property is taken even when Hidden, so image data can still be
					    // written when encoding is on.
					    isImg = this.EncodeImages && prop != null && prop.PropertyType == typeof(System.Drawing.Image);

						if (prop != null && (prop.SerializationVisibility != DesignerSerializationVisibility.Hidden || isImg ) )
							value = prop.GetValue( component );

						// A null property value is never written at all.
						if (value != null)
						{
							// determine if the xmlWriter needs to persist the property as a child node, 
							// i.e. XmlPersistMode.InnerProperty
							bool useInnerPropertyName = false;
							System.Web.UI.PersistenceModeAttribute persistMode = prop.Attributes[typeof (System.Web.UI.PersistenceModeAttribute)] as System.Web.UI.PersistenceModeAttribute;
							if(persistMode != null)
							{
								useInnerPropertyName = (persistMode.Mode == PersistenceMode.InnerProperty);
							}

							// Pass on ReadWrite and Content visibilities.
							if (prop.SerializationVisibility != DesignerSerializationVisibility.Hidden &&
								(prop.ShouldSerializeValue(component) || 
									( ! this.forViewState && typeof(ICollection).IsInstanceOfType(prop.GetValue(component)) ) || 
									 serializeAllValues ) 
							 || isImg )
							{

								// InnerProperty values are deferred. Their filter is the first
								// descendant of the current filter node with the property's name,
								// found at any depth.
								if (useInnerPropertyName)
								{
									System.Xml.XmlNode innerPropertyFilterNode = null;
									if (filterNode != null)
									{
										innerPropertyFilterNode = filterNode.SelectSingleNode("descendant::" + prop.Name);
									}
									collectionsQueue.Enqueue(new object[]{prop, component, innerPropertyFilterNode});
								}
								else if (prop.SerializationVisibility == DesignerSerializationVisibility.Content)
								{
									// Each Visible sub-property is written as an attribute named
									// "Parent-Child", for example "Font-Bold". ProcessXmlData
									// splits that name at the dash to set the sub-property.
									if (prop.ShouldSerializeValue(component) || serializeAllValues)
									{
										// to have attribute name wiht a dash mean the xml deserializer handlers them 
										// one level deeper than other property types
										foreach (PropertyDescriptor pd in prop.GetChildProperties(prop.GetValue(component)))
										{
											if (pd.SerializationVisibility == DesignerSerializationVisibility.Visible)
											{
												if (pd.ShouldSerializeValue(prop.GetValue(component)) || serializeAllValues)
												{
													if (pd.Converter.CanConvertTo(typeof(string)))
													{
														// This try/catch was put in place to fix an intermittent exception that was
														// being encountered when attempting to serialize the FixedHeader/DesignerFixedHeader
														// and FixedFooter/DesignerFixedFooter properties on the UltraGrid.
														// Therefore this exception shouldn't impact how the code works.
														try
														{
															xmlWriter.WriteAttributeString( prop.Name + "-" + pd.Name, pd.Converter.ConvertToInvariantString( pd.GetValue( prop.GetValue( component ) ) ) );
														}
														catch (NullReferenceException)
														{}
													}
												}
											}
										}
									}
								}
								else if (prop.ShouldSerializeValue(component) || serializeAllValues)
								{
									// A property whose converter cannot produce a string is
									// skipped. Values use invariant conversion, so the reader must
									// parse them the same way.
									if (prop.Converter.CanConvertTo(typeof(string)))
									{
										xmlWriter.WriteAttributeString( prop.Name, prop.Converter.ConvertToInvariantString( prop.GetValue( component ) ) );
									}
								}
							}
						}
					}
				}
			}

			// Persist inner properties
			if (collectionsQueue != null && collectionsQueue.Count > 0)
			{
				object[] val;
				// Queued inner properties are written in the order they were found, each as its
				// own child element.
				while (collectionsQueue.Count > 0)
				{
					val = collectionsQueue.Dequeue() as object[];
					
					this.WriteInnerProperty(xmlWriter, val[0] as PropertyDescriptor, val[1], val[2] as System.Xml.XmlNode, serializeAllValues);
				}
			}
		}

		/// <summary>
		/// Narrows an object's properties using three space-separated name lists on the filter
		/// node: Exclusions, BehaviorProperties and AppearanceProperties. A first entry of "*"
		/// means no explicit list. Then, by preset type: All keeps the appearance list plus
		/// behavior names not already in it, or every property if there is no appearance list;
		/// Behavior keeps the behavior list; Appearance keeps the appearance list, or all
		/// properties minus the behavior ones when appearance is absent or "*". Exclusions are
		/// removed last. For example, Appearance "A B", Behavior "C", Exclusions "B" and type All
		/// give A, C.
		/// </summary>
		private PropertyDescriptorCollection GetFilteredProperties(object component, System.Xml.XmlNode filterNode)
		{
			if (component == null)
				return null;

			string[] exclusions = null;
			string[] behaviorProps = null;
			string[] appearanceProps = null;

			PropertyDescriptorCollection propCollection = TypeDescriptor.GetProperties(component);
			ArrayList propCollectionArray = new ArrayList(propCollection);
			ArrayList appearanceList = null;
			ArrayList behaviorList = null;

			if (filterNode != null)
			{
				if (filterNode.Attributes != null)
				{
					if (filterNode.Attributes.Count > 0)
					{
						System.Xml.XmlAttribute tempAttr = filterNode.Attributes["Exclusions"];
						if (tempAttr != null)
						{
							exclusions = tempAttr.Value.Split(' ');
						}

						tempAttr = filterNode.Attributes["BehaviorProperties"];
						if (tempAttr != null)
						{
							behaviorProps = tempAttr.Value.Split(' ');
						}

						tempAttr = filterNode.Attributes["AppearanceProperties"];
						if (tempAttr != null)
						{
							appearanceProps = tempAttr.Value.Split(' ');
						}
					}
				}

				// get appearance property list
				if (appearanceProps != null && appearanceProps.Length > 0)
				{
					if (appearanceProps[0] != "*")
					{
						appearanceList = new ArrayList();
						for (int i = 0; i < appearanceProps.Length; i++)
						{
							// Appearance names that the object does not have are skipped.
							PropertyDescriptor propDescriptor = propCollection[appearanceProps[i]];
							if (propDescriptor != null)
							{
								appearanceList.Add(propDescriptor);
							}
						}
					}
				}

				// get behavior propList
				if (behaviorProps != null && behaviorProps.Length > 0)
				{
					if (behaviorProps[0] != "*")
					{
						behaviorList = new ArrayList();
						for (int j = 0; j < behaviorProps.Length; j++)
						{
							PropertyDescriptor propDescriptor = propCollection[behaviorProps[j]];
							behaviorList.Add(propDescriptor);
						}
					}
				}

				switch(this.PresetType)
				{
					case PresetType.All:
						if (appearanceList != null)
						{
							propCollectionArray = appearanceList;

							if (behaviorList != null)
							{
								foreach (PropertyDescriptor propDescriptor in behaviorList)
								{
									if (!propCollectionArray.Contains(propDescriptor))
									{
										propCollectionArray.Add(propDescriptor);
									}
								}
							}
						}
						break;
					
					case PresetType.Behavior:
						if (behaviorList != null)
						{
							propCollectionArray = behaviorList;
						}
						break;

					case PresetType.Appearance:
						if (appearanceList != null)
						{
							propCollectionArray = appearanceList;
						}
						// For example, with type Appearance, AppearanceProperties "*" and
						// BehaviorProperties "C", the result starts from all properties and drops
						// C.
						if(appearanceProps == null || appearanceProps.Length <= 1 && appearanceProps[0] == "*")
						{
							if (behaviorList != null && behaviorList.Count > 0)
							{
								for (int i = 0; i < behaviorList.Count; i++)
								{
									propCollectionArray.Remove(behaviorList[i]);
								}
							}
						}
						break;
				}

				if (exclusions != null && exclusions.Length > 0)
				{
					for (int i = 0; i < exclusions.Length; i++)
					{
						propCollectionArray.Remove(propCollection[exclusions[i]]);
					}
				}

				return new PropertyDescriptorCollection(propCollectionArray.ToArray(typeof(PropertyDescriptor)) as PropertyDescriptor[]);
			}
			// With no filter node, the unfiltered descriptor collection is returned as is.
			return propCollection;
		}

		/// <summary>
		/// Loads with no filter document. Because ProcessXmlData resets properties only when a
		/// filter node exists, reset has no effect through this entry point.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static void LoadFromXml(object target, Stream stream, bool reset)
		{
			if (target == null || stream == null)
				return;
			
			Serializer s = new Serializer(target);
			System.Xml.XmlTextReader reader = s.GetXmlReader(stream);
			if (reader != null)
			{
				s.ReadLayoutFromXml(reader, reset, null);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public static void LoadFromXml(object target, string XmlFragment, bool reset)
		{
			// A null or empty fragment loads nothing.
			if (target == null || XmlFragment == null || XmlFragment.Length == 0)
				return;

			Serializer s = new Serializer(target);
			System.Xml.XmlTextReader reader = s.GetXmlReader(XmlFragment);
			if (reader != null)
			{
				s.ReadLayoutFromXml(reader, reset, null);
				s = null;
			}
		}

		/// <summary>
		/// Parses a stream or string into a document, returning null if it cannot be parsed.
		/// </summary>
		internal System.Xml.XmlDocument GetDocumentFromStream(object stream)
		{
			System.Xml.XmlTextReader viewStateReader = this.GetXmlReader(stream);
			return this.GetXmlDocument(viewStateReader);
		}
		/// <summary>
		/// Holds the executing assembly's public key token. The key-token comparisons in
		/// GetXmlReader and IsSignedByInfragistics compare other assemblies against it.
		/// </summary>
		private static byte[] InfragisticsPublicKeyBytes;

		/// <summary>
		/// If reading the token throws SecurityException, a fixed array is stored instead, so the
		/// field is never null.
		/// </summary>
		static Serializer()
		{
			Assembly asm = Assembly.GetExecutingAssembly();
			try
			{
				InfragisticsPublicKeyBytes = asm.GetName().GetPublicKeyToken();
			}
			catch(SecurityException)
			{
				InfragisticsPublicKeyBytes = new byte[]{0, 0, 0, 0, 0, 0, 0, 0};
			}
		}

		/// <summary>
		/// Builds a reader that parses its input as an element fragment. The namespace manager
		/// pre-declares tag prefixes so that prefixed names such as p:Item parse without xmlns
		/// declarations. The target assembly's prefixes map to the empty namespace. For each
		/// referenced and loaded assembly that passes the token check, the first exported type's
		/// prefix maps to "urn:" plus that type's namespace, and any of the assembly's other
		/// prefixes that are still unmapped get a fixed namespace. Any exception for one assembly
		/// skips only that assembly.
		/// </summary>
		private System.Xml.XmlTextReader GetXmlReader(object stream)
		{
			System.Xml.XmlTextReader xmlReader = null;
			NameTable nt = new NameTable();
			XmlNamespaceManager nsMgr = new XmlNamespaceManager(nt);

			// add the attributes of the target assembly
			string[] allTargetAssemblyPrefixes = this.GetAllAssemblyPrefixes(this.target.GetType().Assembly);
			if (allTargetAssemblyPrefixes != null)
			{
                foreach (string prefix in allTargetAssemblyPrefixes)
					nsMgr.AddNamespace(prefix, string.Empty );
			}

			AssemblyName[] referencedAssemblies = this.target.GetType().Assembly.GetReferencedAssemblies();

			Assembly[] loadedAssemblies = AppDomain.CurrentDomain.GetAssemblies();

			string infKeyString = System.Text.Encoding.ASCII.GetString(Serializer.InfragisticsPublicKeyBytes);

			foreach (AssemblyName an in referencedAssemblies)
			{
				try
				{
					byte[] assemblyAsmKeyBytes = an.GetPublicKeyToken();
					string assemblyAsmKeyString = string.Empty;
					if (assemblyAsmKeyBytes != null && assemblyAsmKeyBytes.Length > 0)
					{
						assemblyAsmKeyString = System.Text.Encoding.ASCII.GetString(assemblyAsmKeyBytes);
					}

					// An assembly is skipped only when both tokens are non-empty and differ. An
					// assembly without a token is still processed.
					if (assemblyAsmKeyString != null && assemblyAsmKeyString.Length > 0 &&
						infKeyString != null && infKeyString.Length > 0 && !infKeyString.Equals(assemblyAsmKeyString))
						continue;

					foreach(Assembly ass in loadedAssemblies)
					{
						if (ass.FullName == an.FullName )
						{
							// get 1 tag prefix per assemlby
							// in the future we can handle cases with more tag prefixes
							Type[] exportedTypes = ass.GetExportedTypes();
							if (exportedTypes != null && exportedTypes.Length > 0)
							{
								nsMgr.AddNamespace(this.GetTagPrefixForType(exportedTypes[0]), "urn:" + this.GetTargetNamespaceForType(exportedTypes[0]));
							}

							//
							// add the non default attributes
							//
							string[] assPrefixes = this.GetAllAssemblyPrefixes(ass);
							if (assPrefixes != null && assPrefixes.Length > 0)
							{
								for (int i = 0; i < assPrefixes.Length; i++)
								{
									string existingName = nsMgr.LookupNamespace(assPrefixes[i]);
									if (existingName == null || existingName.Length == 0)
									{
										nsMgr.AddNamespace(assPrefixes[i], "urn:infragistics.com");
									}
								}
							}
						}
					}
				}
				catch(Exception)
				{
				}
			}

			XmlParserContext xCtx = new XmlParserContext(null, nsMgr, null, XmlSpace.None);

			// The reader is chosen by input kind. A string that fails to construct yields null, a
			// TextReader is read fully into a string, and an input of any other kind also yields
			// null.
			if ( stream is string )
			{
				try
				{
					xmlReader = new System.Xml.XmlTextReader( (string)stream, XmlNodeType.Element, xCtx );
				}
				catch (System.Xml.XmlException)
				{
				}
			}
			else if ( stream is System.IO.FileStream )
			{
				xmlReader = new System.Xml.XmlTextReader(  (System.IO.FileStream)stream, XmlNodeType.Element, xCtx );
			}
			else if ( stream is System.IO.TextReader )
			{
				string xtrContents = ((TextReader)stream).ReadToEnd(); 
 
				xmlReader = new System.Xml.XmlTextReader(  xtrContents, XmlNodeType.Element, xCtx );
			}
			else if ( stream is System.IO.Stream )
			{
				xmlReader = new System.Xml.XmlTextReader(  (System.IO.Stream)stream, XmlNodeType.Element, xCtx );
			}

			if (xmlReader != null)
			{
				// With no resolver, external DTDs and entities referenced by the input are not
				// fetched.
				xmlReader.XmlResolver = null;
			}
			return xmlReader;
		}
		
		/// <summary>
		/// Loads the whole reader into a document. XmlException and InvalidOperationException both
		/// yield null, which ReadLayoutFromXml treats as "load nothing".
		/// </summary>
		private System.Xml.XmlDocument GetXmlDocument(System.Xml.XmlTextReader xmlReader)
		{
			System.Xml.XmlDocument doc = new XmlDocument();

			try
			{
				doc.Load(xmlReader);
			}
			catch(System.Xml.XmlException)
			{
				return null;
			}
			catch(System.InvalidOperationException)
			{
				return null;
			}

			return doc;
		}

		/// <summary>
		/// Preset loads pass the target's filter document, which enables reset and filtering in
		/// ProcessXmlData.
		/// </summary>
		private void ReadLayoutFromXml(System.Xml.XmlTextReader xmlReader, bool reset)
		{
			this.ReadLayoutFromXml(xmlReader, reset, this.Exclusions);
		}

		/// <summary>
		/// Compares the assembly's public key token with the stored token, both read as ASCII
		/// strings. Returns false for a null name, a missing or empty token, or an error while
		/// reading the token.
		/// </summary>
		private bool IsSignedByInfragistics(System.Reflection.AssemblyName assembly)
		{
			if (assembly == null)
				return false;

			byte[] publicKeyBytes = null;
				
			try
			{
				publicKeyBytes = assembly.GetPublicKeyToken();
			}
			catch(System.Exception)
			{
			}

			string assemblyKeyString = string.Empty;
				
			if (publicKeyBytes != null && publicKeyBytes.Length > 0)
			{
				assemblyKeyString = System.Text.Encoding.ASCII.GetString(publicKeyBytes);
					
			}

			return assemblyKeyString != null && assemblyKeyString.Length > 0 &&
				assemblyKeyString.Equals(System.Text.Encoding.ASCII.GetString(Serializer.InfragisticsPublicKeyBytes));
		}

		private bool IsSignedByInfragistics(System.Reflection.Assembly assembly)
		{
			return assembly != null && this.IsSignedByInfragistics(assembly.GetName());
		}

		/// <summary>
		/// Parses the document and looks for the control element named prefix:TypeName. If it is
		/// missing, the loop tries each base type in an "Infragistics.WebUI" namespace that passes
		/// the key-token check, so a layout saved under a base control's name can load into a
		/// derived one. ProcessXmlData receives the target as a WebControl; if the target is not
		/// one, or no element was found, nothing is loaded.
		/// </summary>
		private void ReadLayoutFromXml(System.Xml.XmlTextReader xmlReader, bool reset, System.Xml.XmlDocument filterDoc)
		{
			string pref = this.TagPrefix;
			if (pref != null && pref.Length > 0)
			{
				pref += ":";
			}

			// if this isn't a valid xml document, we'll be unable to load the data
			// so just exit the load process. 
			System.Xml.XmlDocument doc = this.GetXmlDocument(xmlReader);
			if (doc == null)
				return;

			System.Xml.XmlNode n = this.FindControlNode(doc.DocumentElement, pref + target.GetType().Name);

			// Check to cover base classes as well.
			if (n == null)
			{
				for ( Type type = this.target.GetType() ;
					type != null &&
					type != typeof(object) ; 
					type = type.BaseType )
				{
					if (type.Namespace != null && type.Namespace.StartsWith("Infragistics.WebUI") &&
						this.IsSignedByInfragistics(type.Assembly))
					{
						n = this.FindControlNode(doc.DocumentElement, this.GetTagPrefixForType(type) +  ":" + type.Name);
						if (n != null)
							break;
					}
				}
			}
			System.Xml.XmlNode filterNode = null;
			if (filterDoc != null)
				filterNode = filterDoc.DocumentElement;

			this.ProcessXmlData( target as System.Web.UI.WebControls.WebControl, n, target, false, reset, filterNode);
		}

		/// <summary>
		/// Depth-first, pre-order search comparing each node's qualified Name case-insensitively.
		/// The first match is returned, so an outer element wins over a nested one with the same
		/// name.
		/// </summary>
		private System.Xml.XmlNode FindControlNode(System.Xml.XmlNode node, string componentName)
		{
			if (node == null)
			{
				return null;
			}

			System.Xml.XmlNode retVal = null;
			if (string.Compare(node.Name, componentName, true) == 0)
			{
				return node;
			}
			else if (node.HasChildNodes)
			{
				foreach (System.Xml.XmlNode childNode in node.ChildNodes)
				{
					retVal = this.FindControlNode(childNode, componentName);
					if (retVal != null)
						return retVal;
				}
			}

			return null;
		}

		/// <summary>
		/// True when the descriptor says the value can be reset. Otherwise, when
		/// ResetReadOnlyProperties is on and the property is read-only, it is true only if the
		/// declaring type has a public parameterless Reset method named after the property.
		/// </summary>
		private bool CanResetValue(PropertyDescriptor prop, object obj)
		{
			if ( !prop.CanResetValue(obj) )
			{
				if (this.ResetReadOnlyProperties && prop.IsReadOnly)
				{
					Type declaringType = prop.ComponentType;
					string methodName = "Reset" + prop.Name;
					Type[] methodParamTypes = new Type[] { };
					return ( declaringType.GetMethod( methodName, methodParamTypes ) != null );
				}
				return false;
			}
			return true;
		}

		/// <summary>
		/// This overload neither resets nor filters.
		/// </summary>
		private void ProcessXmlData(System.Web.UI.WebControls.WebControl control, System.Xml.XmlNode node, object currentObj, bool ignoreCase)
		{
			this.ProcessXmlData(control, node, currentObj, ignoreCase, false, null);
		}

		/// <summary>
		/// Applies one XML node to one object and recurses into children. When reset is true and a
		/// filter node exists, each filtered property is reset first. Style-typed properties that
		/// the descriptor cannot reset are reset by calling a public parameterless Reset method
		/// named after the property, looked up on the object's runtime type, and a failure on one
		/// property does not stop the others. The node is then read as an array, a list, or a plain
		/// object.
		/// </summary>
		private void ProcessXmlData(System.Web.UI.WebControls.WebControl control, System.Xml.XmlNode node, object currentObj, bool ignoreCase, bool reset, System.Xml.XmlNode filterNode)
		{
			if (control == null || node == null || currentObj == null)
				return;

			PropertyDescriptorCollection filteredProperties = null;
			if (reset && filterNode != null)
			{
				filteredProperties = this.GetFilteredProperties(currentObj, filterNode);
				if (filteredProperties != null)
				{
					foreach (PropertyDescriptor prop in filteredProperties)
					{
						try
						{
							if (this.CanResetValue(prop, currentObj))
							{
								prop.ResetValue(currentObj);
							}
							else if ( typeof(System.Web.UI.WebControls.Style).IsAssignableFrom(prop.PropertyType))
							{
								Type declaringType = currentObj.GetType();
								string methodName = "Reset" + prop.Name;
								Type[] methodParamTypes = new Type[] { };
								MethodInfo resetMethod = declaringType.GetMethod(methodName, methodParamTypes);
								if (resetMethod != null)
								{
									resetMethod.Invoke(currentObj, null);
								}
							}
						}
						catch(Exception)
						{
						}
					}
				}
			}

			// set the value of the control's property
			object val = null;
			// Array children must carry both Index and Value. The value is converted with the
			// element type's converter. A non-numeric Index or an out-of-range index throws out of
			// the load.
			if (currentObj is System.Array)
			{
				Array currentObjectAsArray = (Array)currentObj;
				foreach (XmlNode childNode in node.ChildNodes)
				{
					if (childNode != null && childNode.Attributes != null && 
						childNode.Attributes["Index"] != null && 
						childNode.Attributes["Value"] != null)
					{
						int index = System.Convert.ToInt32(childNode.Attributes["Index"].Value);
						val = childNode.Attributes["Value"].Value;

						TypeConverter converter = TypeDescriptor.GetConverter( currentObjectAsArray.GetType().GetElementType() );
						if (converter != null && converter.CanConvertFrom(typeof(string)))
						{
							val = converter.ConvertFromInvariantString((string)val);
						}

						currentObjectAsArray.SetValue(val, index);
					}
				}
			}
			else if (currentObj is IList && currentObj is ICollection) // This is a bit of a kludge, but for performance needs, it will deal with all our controls for now
			{
				int count = 0;
                foreach (XmlNode childNode in node.ChildNodes)
				{
					if (childNode != null)
					{
						object obj = null;
						if (((System.Collections.ICollection)currentObj).Count < (count + 1 ) )
						{
							// This default pair is used when the child's Name has no colon.
							// Otherwise the qualified name is split at the colon.
							string[] checkPrefix = { this.TagPrefix, childNode.LocalName};
							string xmlPrefix = childNode.Name;
							if (xmlPrefix != null && xmlPrefix.IndexOf(':') > -1)
							{
								checkPrefix = xmlPrefix.Split(':');
							}
			
							// If the type cannot be resolved or has no parameterless constructor,
							// obj stays null and the recursive call below returns at once, so that
							// element is skipped.
							Type type = this.GetTypeFromPrefix(checkPrefix[0], checkPrefix[1]);
							if (type != null)
							{
								ConstructorInfo constructor = type.GetConstructor(System.Type.EmptyTypes);
								if (constructor != null)
								{
									obj = constructor.Invoke( new object[0]);
								}

								if (obj != null)
								{
									MethodInfo addListMethod = 
										currentObj.GetType().GetMethod( "Add", new System.Type[] { type } );
									if (addListMethod != null)
									{
										addListMethod.Invoke( currentObj, new object[] { obj } );
									}
									else
									{
										((IList)currentObj).Add(obj);
									}
								}
							}
						}
						else
						{
							obj = ((IList)currentObj)[count];
						}

						// Each item uses the filter child at the same position, or no filter when
						// there are fewer filter children.
						this.ProcessXmlData(control, childNode, obj, false, reset, 
									filterNode != null && 
									filterNode.ChildNodes != null && 
									filterNode.ChildNodes.Count > count ?
									filterNode.ChildNodes[count] :
									null);
					}
					// The position advances for every child node, so it stays aligned with the
					// order of the elements written by WriteProperties.
					count++;
				}
			}
			else
			{
				// first do all the attributes
                foreach (XmlAttribute attr in node.Attributes)
				{
					object declaringObj =  currentObj;
					PropertyDescriptor prop = null;

					// Reverses the "Parent-Child" attribute form: the first part names a property
					// of this object and the second names a property of its value. A name with
					// more than one dash matches nothing and is ignored.
					if (attr.Name.IndexOf('-') > -1)
					{
						string[] intPropAndAttrName = attr.Name.Split('-');

						if (intPropAndAttrName != null && intPropAndAttrName.Length == 2)
						{
							// Get the internal property.
							prop = TypeDescriptor.GetProperties(currentObj).Find(intPropAndAttrName[0], ignoreCase);

							// Get the attribute name;
							if (prop != null)
							{
								declaringObj = prop.GetValue(currentObj);

								// Get the prop and re-assign the attributeName.
								prop = TypeDescriptor.GetProperties(declaringObj).Find(intPropAndAttrName[1], ignoreCase);
							}
						}
					}
					else
					{
						prop = TypeDescriptor.GetProperties(declaringObj).Find(attr.Name, ignoreCase);
					}

					if (prop != null)
					{
						// don't allow the ID to be changed to a different id
						// since this will cause problems when the control is hosted in the IDE
						if (currentObj is Control && string.Compare(prop.Name, "ID") == 0)
						{
						}
						else if (!prop.IsReadOnly)
						{
							// Read-only properties are never set from attributes.
							val = attr.Value;
							Type propType = prop.PropertyType;

							if (prop.Converter.CanConvertFrom(typeof(string)) || propType == typeof(object))
							{

								try
								{
									// For primitives, enums, strings, Unit and Color, the value is
									// set only when it differs from the current value or the
									// current value is null. For any other type,
									// currentPropertyValue stays non-null, so the value is always
									// set. A conversion or set failure skips just this attribute.
									val = prop.Converter.ConvertFromInvariantString( (string)val );
									Object currentPropertyValue = prop;

									if (propType.IsPrimitive || propType.IsEnum   || propType.Equals(typeof(System.String)) || 
										propType.Equals(typeof(Unit)) || propType.Equals(typeof(Color)))
									{
										currentPropertyValue = prop.GetValue( declaringObj );
										if (currentPropertyValue == null)
										{
											currentPropertyValue = val;
										}
										else if (currentPropertyValue.Equals(val))
										{
											currentPropertyValue = null;
										}
									}
						
									if (currentPropertyValue != null)
									{
										prop.SetValue( declaringObj, val );
									}
								}
								catch{}
							}
						}
					}
				}

				foreach(XmlNode childNode in node.ChildNodes)
				{
					// Only elements with children or attributes are processed, so an empty element
					// such as <Foo/> changes nothing.
					if (childNode.HasChildNodes || (childNode.Attributes != null && childNode.Attributes.Count != 0))
					{
						PropertyDescriptor prop = null;
						prop = TypeDescriptor.GetProperties(currentObj).Find(childNode.Name, ignoreCase);
						System.Xml.XmlNode prevFilterNode = null;
						if (filterNode != null && filterNode.ChildNodes != null && prop != null )
						{
							prevFilterNode = filterNode.SelectSingleNode("descendant::" + prop.Name);
						}

						// filteredProperties is set only when filterNode is non-null. When a
						// property passed the filter but has no filter element of its own, a child
						// element with AppearanceProperties="*" is appended to the filter node's
						// document so the nested object is still reset and filtered.
						if (prevFilterNode == null && prop != null && filteredProperties != null && filteredProperties[prop.Name] != null)
						{
							prevFilterNode = filterNode.OwnerDocument.CreateElement(prop.Name);
							filterNode.AppendChild(prevFilterNode);
							System.Xml.XmlAttribute appPropAttr = 
								prevFilterNode.Attributes.Append(
								filterNode.OwnerDocument.CreateAttribute("AppearanceProperties" ));
							appPropAttr.Value = "*";
						}

						if (prop != null)
						{
							if (prop.PropertyType == typeof(System.Drawing.Image) && this.EncodeImages )
							{
								using (System.IO.MemoryStream stream = new System.IO.MemoryStream(
										   System.Convert.FromBase64String( childNode.InnerText ) 
										)
									  )
								{
									// The decoded image is copied into a new Bitmap because an
									// Image loaded from a stream needs that stream to stay open
									// for its lifetime, and here both are disposed.
									using (System.Drawing.Image img = System.Drawing.Image.FromStream( stream ) )
									{
										prop.SetValue( currentObj, new System.Drawing.Bitmap(img)  );
									}
								}
							}
							else 
							{
								// Nested objects are filled in place through the property's
								// current value rather than replaced. A null current value ends
								// the recursion at this node.
								this.ProcessXmlData( control, childNode, prop.GetValue( currentObj ), ignoreCase, reset, prevFilterNode );
							}
						}
					}
				}
			}
		}
		#endregion // static helper functions to save and load to an Xml TextWriter
	}
}
