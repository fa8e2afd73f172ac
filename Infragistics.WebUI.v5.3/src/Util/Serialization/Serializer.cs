using System;
using System.Collections;
using System.IO;
using System.Reflection;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Xml;
using System.Text;
using System.Web.UI.Design;
using Infragistics.WebUI;

namespace Infragistics.WebUI.Util.Serialization
{
	/// <summary>
	/// Holds only the target object and a preset type; every operation works relative to that
	/// target.
	/// </summary>
	public class Serializer {
		/// <summary>
		/// Instances are created only by the static entry points below, one per save or load.
		/// </summary>
		internal Serializer(object target) {
			this.target = target;
		}

		/// <summary>
		/// Non-null only when the target implements ISupportPresetSerialization; a null filter
		/// makes GetFilteredProperties return every property.
		/// </summary>
		private XmlDocument Exclusions {
			get {
				if( target is ISupportPresetSerialization ) 
					return ((ISupportPresetSerialization)target).FilterDocument;

				return null;
			}
		}

		/// <summary>
		/// Defaults to All; GetFilteredProperties switches on it, so callers set it from their
		/// argument or from a loaded preset header before writing or reading.
		/// </summary>
		private PresetType presetType = Infragistics.WebUI.PresetType.All;
		private PresetType PresetType {
			get { return this.presetType; }
			set { this.presetType = value; }
		}

		/// <summary>
		/// Empty or null name and description are left out. For example name "Blue", empty
		/// description and type Appearance give &lt;PresetInfo PresetName="Blue"
		/// PresetType="Appearance" /&gt;, with two spaces where the description would be. The
		/// result is written through WriteComment, so it ends up as comment text, not as an
		/// element.
		/// </summary>
		private string GetPresetHeader(string name, string desc, PresetType presetType) {
			return String.Format("<PresetInfo {0} {1} {2} />", 
				(name != null && name.Length > 0 ? String.Format("PresetName=\"{0}\"", name) : string.Empty),
				(desc != null && desc.Length > 0 ? String.Format("PresetDescription=\"{0}\"", desc) : String.Empty),
				String.Format("PresetType=\"{0}\"", Enum.GetName(typeof(PresetType), presetType)));
		}

		/// <summary>
		/// Tries sources in order until one yields a type: the designer's IWebFormReferenceManager
		/// from the site, then the first TagPrefixAttribute of the target's assembly, then loaded
		/// referenced assemblies that pass the key-token check, then every TagPrefixAttribute on
		/// the target's own assembly. Returns null when nothing matches.
		/// </summary>
		private Type GetTypeFromPrefix(string prefix, string objectName) {
			Type objectType = null;
			IComponent component = target as IComponent;
			if( component != null && component.Site != null ) {
				IWebFormReferenceManager refMgr = component.Site.GetService(typeof(IWebFormReferenceManager)) as IWebFormReferenceManager;
				if( refMgr != null )
					objectType = refMgr.GetObjectType(prefix, objectName);

			}

			// The fallbacks run only for IComponent targets, so a plain object target resolves no
			// type at all.
			if( objectType == null && component != null ) {
				// see if the current assembly has a matching prefix
				TagPrefixAttribute tprefix = GetTagPrefixAttribute(target.GetType().Assembly);
				// Builds the full type name as the attribute's NamespaceName, a dot and the
				// element name, and looks it up only in that assembly.
				if( tprefix != null && tprefix.TagPrefix == prefix ) 
					objectType = target.GetType().Assembly.GetType(tprefix.NamespaceName + "." + objectName);

				// check references
				if( objectType == null ) {
					Assembly thisAssembly = target.GetType().Assembly;
					AssemblyName[] references = thisAssembly.GetReferencedAssemblies();
					Assembly[] loadedAssemblies = AppDomain.CurrentDomain.GetAssemblies();
					// Only references that are already loaded in the current AppDomain are
					// searched, matched by full name. Nothing is loaded here, and only each loaded
					// assembly's first prefix attribute is compared.
					foreach( AssemblyName aName in references ) {
						if( IsSignedByInfragistics(aName) ) {
							foreach( Assembly loadedAssembly in loadedAssemblies ) {
								if( loadedAssembly.FullName == aName.FullName ) {
									tprefix = GetTagPrefixAttribute(loadedAssembly);
									if( tprefix != null && tprefix.TagPrefix == prefix ) {
										objectType = loadedAssembly.GetType(tprefix.NamespaceName + "." + objectName);
										break;
									}
								}
							}

							// we found it so bail
							if( objectType != null )
								break;
						}
					}

					// check attributes 
					if( objectType == null ) {
						// Unlike the earlier step, this checks every TagPrefixAttribute on the
						// target's assembly, not just the first one.
						Attribute[] prefixAtts = thisAssembly.GetCustomAttributes(typeof(TagPrefixAttribute), true) as Attribute[] ;
						if( prefixAtts != null && prefixAtts.Length > 0 ) {
							foreach( Attribute att in prefixAtts ) {
								tprefix = att as TagPrefixAttribute;
								if( tprefix != null && tprefix.TagPrefix == prefix ) {
									objectType = thisAssembly.GetType(tprefix.NamespaceName + "." + objectName);
									break;
								}
							}
						}

					}
				}
			}
			return objectType;
		}
		/// <summary>
		/// Returns the first attribute in GetCustomAttributes order, or null when the assembly is
		/// null or has none.
		/// </summary>
		private TagPrefixAttribute GetTagPrefixAttribute(Assembly assembly) {
			if( assembly != null ) {
				Attribute[] prefixAtts = assembly.GetCustomAttributes(typeof(TagPrefixAttribute), true) as Attribute[] ;
				if( prefixAtts != null && prefixAtts.Length > 0 )
					return prefixAtts[0] as TagPrefixAttribute;
			}

			return null;
		}
		/// <summary>
		/// Returns one prefix per attribute, in attribute order, or null rather than an empty array
		/// when there are none; callers test for null.
		/// </summary>
		private string[] GetAllAssemblyPrefixes(Assembly assembly) {
			string[] prefixes = null;
			if( assembly != null ) {
				Attribute[] prefixAtts = assembly.GetCustomAttributes(typeof(TagPrefixAttribute), true) as Attribute[] ;
				TagPrefixAttribute tprefix = null;
				if( prefixAtts != null && prefixAtts.Length > 0 ) {
					prefixes = new string[prefixAtts.Length];
					for( int i=0; i < prefixAtts.Length; i++ ) {
						tprefix = prefixAtts[i] as TagPrefixAttribute;
						prefixes[i] = tprefix.TagPrefix;
					}
				}
			}
			return prefixes;
		}

		/// <summary>
		/// Gives the prefix used in element names. With a designer site, the reference manager
		/// answers; otherwise the type's assembly attributes do. Returns "" when nothing is found,
		/// so callers then write an unqualified name.
		/// </summary>
		private string GetTagPrefixForType(Type objectType) {
			string prefix = "";

			IComponent component = target as IComponent;
			if( component != null && component.Site != null ) {
				IWebFormReferenceManager refMgr = component.Site.GetService(typeof(IWebFormReferenceManager)) as IWebFormReferenceManager;
				if( refMgr != null )
					prefix = refMgr.GetTagPrefix(objectType);
			}
			else {
				Assembly assembly = Assembly.GetAssembly(objectType);
				if( assembly != null ) {
					Attribute[] prefixAtts = assembly.GetCustomAttributes(typeof(TagPrefixAttribute), true) as Attribute[] ;
					TagPrefixAttribute tprefix = null;
					if( prefixAtts != null && prefixAtts.Length > 0 ) {
						// With several attributes, the loop stops at the one whose NamespaceName
						// equals the type's namespace. If none matches, tprefix is left on the
						// last attribute examined.
						if( prefixAtts.Length > 1 ) {
							foreach( Attribute att in prefixAtts ) {
								tprefix = att as TagPrefixAttribute;
								if( tprefix != null && tprefix.NamespaceName == objectType.Namespace )
									break;
							}
						}
						else
							tprefix = prefixAtts[0] as TagPrefixAttribute;

						if( tprefix != null )
							prefix = tprefix.TagPrefix;
					}
				}
			}

			return prefix;
		}
		/// <summary>
		/// Prefix for the target's own type; the root element name and the fallback for list items
		/// both come from here.
		/// </summary>
		private string TagPrefix {
			get {
				if( target == null )
					return string.Empty;
				return GetTagPrefixForType(target.GetType());
			}
		}

		private string TargetNamespace {
			get {
				if( Target == null )
					return string.Empty;
				return Target.GetType().Namespace;
			}
		}

		/// <summary>
		/// Used only to build the "urn:" namespace value in GetXmlReader.
		/// </summary>
		private string GetTargetNamespaceForType(Type objectType) {
			return objectType.Namespace;
		}

		private object target;
		private object Target {
			get { return target; }
			set { target = value; }
		}

		/// <summary>
		/// Returns silently on null arguments. Writes with no filter document and
		/// serializeAllValues true, so every non-hidden convertible property is written whether or
		/// not it differs from its default. The header comment is empty.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable( false )]
		public static void SaveAsXml(object target, TextWriter writer) {
			if( target == null || writer == null )
				return;

			Serializer searializer = new Serializer(target);
			XmlTextWriter xmlWriter = new XmlTextWriter(writer);
			xmlWriter.Formatting = Formatting.Indented;
			searializer.WriteLayoutToXml(xmlWriter, string.Empty, null, true);
		}

		/// <summary>
		/// Writes to the file named by presetInfo.FileInfo in UTF-8. If the writer cannot be
		/// created the call returns silently. Filtering uses the target's filter document with the
		/// default All preset type; presetInfo's type only appears in the header comment.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable( false )]
		public static void SaveAsXml(object target, PresetInfo presetInfo) {
			if( presetInfo == null || presetInfo.FileInfo == null || target == null )
				return;

			// The writer is closed after the layout is written, which also closes the file.
			XmlTextWriter xmlWriter = null;
			try {
				xmlWriter = new XmlTextWriter(presetInfo.FileInfo.FullName, Encoding.UTF8);
			}
			catch( Exception ) {
				//Failed to write file as Xml
			}
			if( xmlWriter == null )
				return;

			xmlWriter.Formatting = Formatting.Indented;
			Serializer serializer = new Serializer(target);
			serializer.WriteLayoutToXml(xmlWriter, serializer.GetPresetHeader(presetInfo.Name, presetInfo.Description, presetInfo.PresetType));
			xmlWriter.Close();
		}

		/// <summary>
		/// Null arguments raise ArgumentException with a resource message. The writer is neither
		/// flushed nor closed, so the caller owns the TextWriter.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, TextWriter textWriter, string name, string desc, PresetType presetType) {
			if( target == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadTargetNull_Msg" ), "target" );

			if( textWriter == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadStreamNull_Msg" ), "textWriter" );

			XmlTextWriter xmlWriter = new XmlTextWriter(textWriter);
			xmlWriter.Formatting = Formatting.Indented;
			Serializer serializer = new Serializer(target);
			// Must be set before WriteLayoutToXml, because GetFilteredProperties reads it while
			// choosing properties.
			serializer.PresetType = presetType;
			serializer.WriteLayoutToXml(xmlWriter, serializer.GetPresetHeader(name, desc, presetType));
			serializer = null;
		}
		/// <summary>
		/// Same as the TextWriter overload but encodes the output as UTF-8.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, Stream fileStream, string name, string desc, PresetType presetType) {
			if( target == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadTargetNull_Msg" ), "target" );

			if( fileStream == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadStreamNull_Msg" ), "fileStream" );

			Serializer serializer = new Serializer(target);
			// The writer is flushed but not closed, so the caller's stream stays open.
			XmlTextWriter xmlWriter = new XmlTextWriter(fileStream, System.Text.Encoding.UTF8 );
			xmlWriter.Formatting = Formatting.Indented;
			serializer.PresetType = presetType;
			serializer.WriteLayoutToXml(xmlWriter, serializer.GetPresetHeader(name, desc, presetType));
			xmlWriter.Flush();
			serializer = null;
			xmlWriter = null;
		}

		/// <summary>
		/// If the XmlTextWriter constructor throws, the finally block finds a null writer and the
		/// exception propagates. On success the whole layout is written inside finally, then
		/// flushed and closed.
		/// </summary>
		public static void SavePreset(ISupportPresetSerialization target, string fileName, string name, string desc, PresetType presetType) {
			if( target == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadTargetNull_Msg" ), "target" );

			XmlTextWriter xmlWriter = null;
			try {
				xmlWriter = new XmlTextWriter(fileName, System.Text.Encoding.UTF8 );
				xmlWriter.Formatting = Formatting.Indented;
			}
			finally {
				if( xmlWriter != null ) {
					Serializer serializer = new Serializer(target);
					serializer.PresetType = presetType;
					serializer.WriteLayoutToXml(xmlWriter, serializer.GetPresetHeader(name, desc, presetType));
					xmlWriter.Flush();
					xmlWriter.Close();
					serializer = null;
				}
			}
		}

		/// <summary>
		/// Uses the target's own filter document and writes only values whose ShouldSerializeValue
		/// is true.
		/// </summary>
		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode) {
			this.WriteLayoutToXml(xmlWriter, commentNode, Exclusions);
		}

		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode, XmlDocument filterDoc ) {
			this.WriteLayoutToXml( xmlWriter, commentNode, filterDoc, false );
		}

		/// <summary>
		/// Writes an XML declaration, the header comment and a root element named after the
		/// target's type, qualified by its prefix. For example, prefix "ig" and type name "Sample"
		/// give the root "ig:Sample", which holds all of the target's properties.
		/// </summary>
		private void WriteLayoutToXml(XmlTextWriter xmlWriter, string commentNode, XmlDocument filterDoc, bool serializeAllValues ) {
			string prefix = TagPrefix;
			if( prefix != null && prefix.Length > 0 )
				prefix += ":";

			if( xmlWriter == null )
				return;

			xmlWriter.WriteStartDocument();
			xmlWriter.WriteComment(commentNode);
			xmlWriter.WriteStartElement(prefix + target.GetType().Name);

			XmlNode filterNode = filterDoc != null ? filterDoc.DocumentElement : null;

			WriteProperties(xmlWriter, target, filterNode, serializeAllValues );

			xmlWriter.WriteEndElement();
			xmlWriter.WriteEndDocument();
		}


		/// <summary>
		/// The element is named after the property; its attributes and children come from the
		/// property's value, filtered by the node found for that property name.
		/// </summary>
		private void WriteInnerProperty(XmlTextWriter xmlWriter, PropertyDescriptor prop, object component, XmlNode filterNode, bool serializeAllValues ) {
			xmlWriter.WriteStartElement(prop.Name);
			WriteProperties(xmlWriter, prop.GetValue(component), filterNode, serializeAllValues);
			xmlWriter.WriteEndElement();
		}

		private void WriteProperties(XmlTextWriter xmlWriter, object component, XmlNode filterNode ) {
			WriteProperties( xmlWriter, component, filterNode, false );
		}

		/// <summary>
		/// A null component writes nothing. Collections become one element per non-null item, named
		/// prefix:TypeName, with the same filter node passed to every item. Other objects write
		/// attributes first and queue inner properties as child elements. They are written last
		/// because an XmlWriter cannot add attributes to an element once a child element has
		/// started.
		/// </summary>
		private void WriteProperties(XmlTextWriter xmlWriter, object component, XmlNode filterNode, bool serializeAllValues ) {
			if( component == null ) 
				return;

			Queue queue = new Queue();

			if( component is ICollection ) {
				// Copying into an array lets items be walked by index for any ICollection,
				// including ones without an indexer.
				object[] items = new object[((ICollection)component).Count];
				((ICollection)component).CopyTo(items, 0);
				for( int i=0; i < items.Length; i++ ) {
					object item = items[i];
					if( item != null ) {
						string prefix = GetTagPrefixForType(item.GetType());
						if( prefix != null && prefix.Length > 0 )
							prefix += ":";

						xmlWriter.WriteStartElement(prefix + item.GetType().Name);
						WriteProperties(xmlWriter, item, filterNode, serializeAllValues);
						xmlWriter.WriteEndElement();
					}
				}
			}
			else {
				PropertyDescriptorCollection props = GetFilteredProperties(component, filterNode);
				if( props != null ) {
					foreach( PropertyDescriptor prop in props ) {
						if( prop != null ) {
							bool innerProperty = false;

							// A property marked PersistenceMode.InnerProperty becomes a child
							// element rather than an attribute.
							PersistenceModeAttribute modeAttr = prop.Attributes[typeof(PersistenceModeAttribute)] as PersistenceModeAttribute;
							if( modeAttr != null )
								innerProperty = modeAttr.Mode == PersistenceMode.InnerProperty;

							if( prop.SerializationVisibility != DesignerSerializationVisibility.Hidden ) {
								// A collection value always passes this test, so an inner
								// collection property is written even when ShouldSerializeValue is
								// false. Non-inner properties are checked again below, so for them
								// the collection clause has no effect.
								if( prop.ShouldSerializeValue(component) || typeof(ICollection).IsInstanceOfType(prop.GetValue(component)) || serializeAllValues ) {
									if( innerProperty ) {
										XmlNode propertyNode = null;
										if( filterNode != null )
											propertyNode = filterNode.SelectSingleNode("descendant::" +prop.Name);
										
										// Each entry holds the descriptor, its owner and the
										// matching filter node; the loop at the end unpacks them
										// in the same order.
										queue.Enqueue(new object[]{prop, component, propertyNode});
										continue;
									}
									else if( prop.SerializationVisibility == DesignerSerializationVisibility.Content ) {
										if( prop.ShouldSerializeValue(component) || serializeAllValues ) {
											foreach( PropertyDescriptor subProp in prop.GetChildProperties(prop.GetValue(component)) ) {
												if( subProp.SerializationVisibility == DesignerSerializationVisibility.Visible ) {
													if( subProp.ShouldSerializeValue(prop.GetValue(component)) || serializeAllValues ) {
														if( subProp.Converter.CanConvertTo(typeof(string)) ) {
															try{
																// A NullReferenceException while reading or
																// converting a sub-value drops only that attribute.
																xmlWriter.WriteAttributeString(prop.Name + "-" + subProp.Name, subProp.Converter.ConvertToInvariantString(subProp.GetValue(prop.GetValue(component))));
															}
															catch(NullReferenceException) {}
														}
													}
												}
											}
										}
									}
									else {
										// Invariant-culture strings match the
										// ConvertFromInvariantString calls used when reading, so
										// the result does not depend on the current culture.
										if( prop.ShouldSerializeValue(component) || serializeAllValues ) {
											if( prop.Converter.CanConvertTo(typeof(string)) )
												xmlWriter.WriteAttributeString(prop.Name, prop.Converter.ConvertToInvariantString(prop.GetValue(component)));
											}
									}
								}
							}
						}
					}
				}
			}

			// Inner properties are written in the order they were queued, after every attribute of
			// the current element.
			if( queue != null && queue.Count > 0 ) {
				object[] queueItem;
				while( queue.Count > 0 ) {
					queueItem = queue.Dequeue() as object[];
					WriteInnerProperty(xmlWriter, queueItem[0] as PropertyDescriptor,
						queueItem[1], queueItem[2] as XmlNode, serializeAllValues);
				}
			}
		}

		/// <summary>
		/// Without a filter node, all properties come back. Otherwise three space-separated lists
		/// are read from the node. For example, AppearanceProperties="BackColor ForeColor" with
		/// BehaviorProperties="Enabled" gives BackColor, ForeColor and Enabled for All, only
		/// Enabled for Behavior, and BackColor and ForeColor for Appearance. Exclusions are removed
		/// last, whatever the preset type.
		/// </summary>
		private PropertyDescriptorCollection GetFilteredProperties(object component, XmlNode filterNode) {
			if( component == null )
				return null;

			string[] Exclusions = null;
			string[] BehaviorProperties = null;
			string[] AppearanceProperties = null;

			PropertyDescriptorCollection allProperties = TypeDescriptor.GetProperties(component);
			ArrayList ps = new ArrayList(allProperties);
			ArrayList appearanceProperties = null;
			ArrayList behaviorProperties = null;
			if( filterNode != null ) {
				if( filterNode.Attributes != null && filterNode.Attributes.Count > 0 ) {
					XmlAttribute att = null;
					att = filterNode.Attributes["Exclusions"];
					if( att != null )
						Exclusions = att.Value.Split(new char[]{' '});
					
					att = filterNode.Attributes["BehaviorProperties"];
					if( att != null )
						BehaviorProperties = att.Value.Split(new char[]{' '});

					att = filterNode.Attributes["AppearanceProperties"];
					if( att != null )
						AppearanceProperties = att.Value.Split(new char[]{' '});
				}
				
				// A first entry of "*" leaves the list null, meaning that list places no
				// restriction. Appearance names with no matching descriptor are skipped.
				if( AppearanceProperties != null && AppearanceProperties.Length > 0 && AppearanceProperties[0] != "*" ) {
					appearanceProperties = new ArrayList();
					for( int i=0;i<AppearanceProperties.Length;i++ ) {
						PropertyDescriptor prop = allProperties[AppearanceProperties[i]] ;
						if( prop != null )
							appearanceProperties.Add(prop);
					}
				}
				
				if( BehaviorProperties != null && BehaviorProperties.Length > 0 && BehaviorProperties[0] != "*" ) {
					behaviorProperties = new ArrayList();
					for( int i=0;i<BehaviorProperties.Length;i++ ) {
						PropertyDescriptor prop = allProperties[BehaviorProperties[i]] ;
						behaviorProperties.Add(prop);
					}
				}
				
				
				switch (PresetType) {
					case PresetType.All:
						// If there is no explicit appearance list, ps stays as all properties even
						// when a behavior list exists.
						if( appearanceProperties != null ) {
							ps = appearanceProperties;
							if( behaviorProperties != null ) {
								foreach(PropertyDescriptor behaviorProp in behaviorProperties) {
									if( !ps.Contains(behaviorProp) )
										ps.Add(behaviorProp);
								}
							}
						}
						break;
					case PresetType.Behavior:
						if( behaviorProperties != null )
							ps = behaviorProperties;
						break;
					case PresetType.Appearance:
						if( appearanceProperties != null )
							ps = appearanceProperties;
						
						// Only a missing list or a lone "*" counts here. In that case Appearance
						// means all properties minus the behavior list.
						if( AppearanceProperties == null || (AppearanceProperties.Length <= 1 && AppearanceProperties[0] == "*") ) {
							if( behaviorProperties != null && behaviorProperties.Count > 0 ) {
								for( int i=0;i<behaviorProperties.Count;i++ )
									ps.Remove(behaviorProperties[i]);
							}
						}
						break;
				}

				// Exclusion names that match no descriptor look up null, and removing null changes
				// nothing.
				if( Exclusions != null && Exclusions.Length > 0 ) {
					for( int i=0; i < Exclusions.Length; i++ )
						ps.Remove(allProperties[Exclusions[i]]);
				}

				return new PropertyDescriptorCollection( (PropertyDescriptor[])ps.ToArray(typeof(PropertyDescriptor)) as PropertyDescriptor[] );

			}

			return allProperties;
		}


		/// <summary>
		/// Errors from File.OpenRead propagate with nothing applied. If reading the header throws,
		/// the finally block still applies the layout with the default All type before the
		/// exception leaves.
		/// </summary>
		public static void LoadPreset(ISupportPresetSerialization target, string filePath, bool reset) {
			PresetInfo presetInfo = null;
			if( target == null )
				throw new ArgumentException( Infragistics.WebUI.Shared.SR.GetString( "LE_PresetLoadTargetNull_Msg" ), "target" );

			FileStream fileStream = null;
			try {
				fileStream = File.OpenRead(filePath);
				presetInfo = PresetInfo.LoadFromXml(fileStream, target);
			}
			finally {
				if( fileStream != null ) {
					Serializer serializer = new Serializer(target);
					if( presetInfo != null )
						serializer.presetType = presetInfo.PresetType;

					// The layout is read from the same stream that supplied the header.
					serializer.ReadLayoutFromXml(serializer.GetXmlReader(fileStream), reset);
					fileStream.Close();
					fileStream = null;
					serializer = null;
				}
			}
		}

		/// <summary>
		/// Unlike the file-path overload, a null target or stream returns silently instead of
		/// throwing.
		/// </summary>
		public static void LoadPreset(ISupportPresetSerialization target, Stream xtw, bool reset) {
			if( target == null || xtw == null )
				return;

			// The header is read first, and the same stream is then read again for the layout, so
			// the stream position after LoadFromXml decides what the second read sees.
			PresetInfo presetInfo = PresetInfo.LoadFromXml(xtw, target);
			Serializer serializer = new Serializer(target);
			if( presetInfo != null )
				serializer.presetType = presetInfo.PresetType;

			serializer.ReadLayoutFromXml(serializer.GetXmlReader(xtw), reset);
			serializer = null;
		}

		public static void LoadPreset(ISupportPresetSerialization target, TextReader reader, bool reset) {
			if( target == null || reader == null )
				return;

			// The text is read once and parsed twice, for the header and for the layout, because a
			// TextReader cannot be rewound.
			string xmlContent = reader.ReadToEnd();
			Serializer serializer = new Serializer(target);
			PresetInfo presetInfo = PresetInfo.LoadFromXml(new StringReader(xmlContent), target);
			if( presetInfo != null )
				serializer.presetType = presetInfo.PresetType;

			serializer.ReadLayoutFromXml(serializer.GetXmlReader(xmlContent), reset);
			serializer = null;
		}

		/// <summary>
		/// No filter document is passed, so the reset flag has no effect: ProcessXmlData resets
		/// only when both reset and a filter node are present.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable( false )]
		public static void LoadFromXml(object target, Stream stream, bool reset) {
			if( target == null || stream == null )
				return;
			
			Serializer serializer = new Serializer(target);
			System.Xml.XmlTextReader xmlReader = serializer.GetXmlReader(stream);
			if( xmlReader != null )
				serializer.ReadLayoutFromXml(xmlReader, reset, null);
		}

		/// <summary>
		/// An empty or null fragment returns without touching the target; the reset flag again has
		/// no effect without a filter document.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable( false )]
		public static void LoadFromXml(object target, string XmlFragment, bool reset) {
			if( target == null || XmlFragment == null || XmlFragment.Length == 0 )
				return;

			Serializer serializer = new Serializer(target);
			XmlTextReader xmlReader = serializer.GetXmlReader(XmlFragment);
			if( xmlReader != null ) {
				serializer.ReadLayoutFromXml(xmlReader, reset, null);
				serializer = null;
			}
		}

		// return the XmlDocument from a specified stream
		internal XmlDocument GetDocumentFromStream( object stream ) {
			XmlTextReader xmlReader = GetXmlReader(stream);
			return GetXmlDocument(xmlReader);
		}


		/// <summary>
		/// Parses the content as an element fragment, with prefixes pre-declared in the namespace
		/// manager, so names such as "ig:Sample" parse without xmlns declarations in the text.
		/// Accepts a string, Stream or TextReader; for any other type no reader is created and null
		/// is returned.
		/// </summary>
		private XmlTextReader GetXmlReader( object stream ) {
			XmlTextReader xmlReader = null;
			NameTable nameTable = new NameTable();
			XmlNamespaceManager manager = new XmlNamespaceManager(nameTable);
			string[] allPrefixes = GetAllAssemblyPrefixes(target.GetType().Assembly);
			if( allPrefixes != null ) {
				foreach( string prefix in allPrefixes )
					manager.AddNamespace(prefix, "");
			}

			AssemblyName[] references = target.GetType().Assembly.GetReferencedAssemblies();
			Assembly[] loadedAssemblies = AppDomain.CurrentDomain.GetAssemblies();
			// Key tokens are compared as ASCII strings built from their bytes.
			string infPublicKey = ASCIIEncoding.ASCII.GetString(InfragisticsPublicKeyBytes);
			foreach( AssemblyName aName in references ) {
				try {
					byte[] asmPKBytes = aName.GetPublicKeyToken();
					string asmPKString = string.Empty;
					if( asmPKBytes != null && asmPKBytes.Length > 0 )
						asmPKString = ASCIIEncoding.ASCII.GetString(asmPKBytes);

					// A reference is skipped only when it has a token that differs from the stored
					// one. A reference with no token is still processed.
					if( asmPKString != null 
						&& asmPKString.Length > 0 
						&& infPublicKey != null 
						&& infPublicKey.Length > 0 
						&& !infPublicKey.Equals(asmPKString) )
						continue;
					
					foreach( Assembly loadedAssembly in loadedAssemblies ) {
						if( loadedAssembly.FullName == aName.FullName ) {
							Type[] types = loadedAssembly.GetExportedTypes();
							if( types != null && types.Length > 0 )
								manager.AddNamespace( GetTagPrefixForType(types[0]), "urn:" + GetTargetNamespaceForType(types[0]));

							string[] prefixes = GetAllAssemblyPrefixes(loadedAssembly);
							if( prefixes != null && prefixes.Length > 0 ) {
								for( int i = 0; i < prefixes.Length; i++ ) {
									string prefixValue = manager.LookupNamespace(prefixes[i]);
									if( prefixValue == null || prefixValue.Length == 0 )
										manager.AddNamespace(prefixes[i], "urn:infragistics.com");
								}
							}
						}
					}
				}
				catch( Exception ) {
					//eat this since we don't care
				}
			}
			
			XmlParserContext context = new XmlParserContext(null, manager, null, System.Xml.XmlSpace.None);
			if (stream is string) {
				try {
					// A string that fails here yields a null reader. The Stream branch has no such
					// catch.
					xmlReader = new XmlTextReader( (string)stream, System.Xml.XmlNodeType.Element, context );
				}
				catch (XmlException) {
					//Failed to create the TextReader
				}
			}
			else if (stream is Stream) {
				xmlReader = new XmlTextReader( (Stream)stream, System.Xml.XmlNodeType.Element, context );
			}
			else if (stream is TextReader) {
				string xmlContent = ((TextReader)stream).ReadToEnd();
				xmlReader = new XmlTextReader( xmlContent, System.Xml.XmlNodeType.Element, context );
			}

			// With no resolver, the reader does not fetch external resources referenced by the
			// document.
			if( xmlReader != null )
				xmlReader.XmlResolver = null;

			return xmlReader;
		}

		/// <summary>
		/// Returns null when the content is malformed (XmlException) or the reader is in an
		/// unusable state (InvalidOperationException).
		/// </summary>
		private XmlDocument GetXmlDocument(XmlTextReader xmlReader) {
			XmlDocument xmlDoc = new XmlDocument();
			xmlDoc.XmlResolver = null;
			try {
				xmlDoc.Load(xmlReader);
			}
			catch (XmlException) {
				//failed to Load XmlTextReader
				return null;
			}
			catch (InvalidOperationException) {
				return null;
			}

			return xmlDoc;
		}
		/// <summary>
		/// Reads with the target's own filter document, so the reset flag can take effect when that
		/// document exists.
		/// </summary>
		private void ReadLayoutFromXml(XmlTextReader xmlReader, bool reset) {
			this.ReadLayoutFromXml(xmlReader, reset, Exclusions);
		}

		/// <summary>
		/// Returns false for a null name, for an exception while reading the token, or for an empty
		/// token. Otherwise it returns whether the token's ASCII string equals the stored one.
		/// </summary>
		private bool IsSignedByInfragistics(AssemblyName assembly) {
			if( assembly == null )
				return false;

			byte[] publicKeyBytes = null;
			try {
				publicKeyBytes = assembly.GetPublicKeyToken();
			}
			catch( Exception ) {
			}
			
			string pk = String.Empty;
			if(publicKeyBytes != null && publicKeyBytes.Length > 0){
				pk = ASCIIEncoding.ASCII.GetString(publicKeyBytes);
			}

			return pk != null && pk.Length > 0 && pk.Equals(ASCIIEncoding.ASCII.GetString(InfragisticsPublicKeyBytes));
		}

		private bool IsSignedByInfragistics(Assembly assembly) {
			return assembly != null && IsSignedByInfragistics(assembly.GetName());
		}

		/// <summary>
		/// Looks for an element named prefix:TypeName for the target's type. If there is none, it
		/// walks up the base types, trying each one whose namespace starts with the fixed namespace
		/// text and whose assembly passes the key check. This lets XML saved for a base control
		/// type apply to a derived one. A target that is not a WebControl makes ProcessXmlData
		/// return without applying anything.
		/// </summary>
		private void ReadLayoutFromXml(XmlTextReader xmlReader, bool reset, XmlDocument filterDoc ) {
			string prefix = TagPrefix;
			if( prefix != null && prefix.Length > 0 )
				prefix += ":";

			XmlDocument xmlDocument = GetXmlDocument(xmlReader);

			if( xmlDocument == null )
				return;

			XmlNode controlNode = FindControlNode(xmlDocument.DocumentElement, prefix + target.GetType().Name);
			if( controlNode == null ) {
				for( Type type = target.GetType(); type != null && type != typeof(object); type = type.BaseType ) {
					if( type.Namespace != null && type.Namespace.StartsWith("Infragistics.WebUI") && IsSignedByInfragistics(type.Assembly) ) {
						string typePrefix = GetTagPrefixForType(type);
						controlNode = FindControlNode(xmlDocument.DocumentElement, typePrefix + ":" + type.Name);
						if( controlNode != null )
							break;
					}
				}
			}

			XmlNode filterNode = null;
			if( filterDoc != null )
				filterNode = filterDoc.DocumentElement;

			this.ProcessXmlData(target as WebControl, controlNode, target, false, reset, filterNode );
		}


		/// <summary>
		/// Depth-first, pre-order search comparing qualified names case-insensitively; returns the
		/// first match or null.
		/// </summary>
		private XmlNode FindControlNode(XmlNode node, string componentName) {
			if( node == null )
				return null;

			XmlNode retNode = null;
			if( string.Compare(node.Name, componentName, true) == 0 )
				return node;

			if (node.HasChildNodes) {
				foreach( XmlNode childNode in node.ChildNodes ){ 
					retNode = FindControlNode(childNode, componentName);
					if( retNode != null)
						return retNode;
				}
                return retNode;
			}

            return null;
		}

        private void ProcessXmlData(WebControl control, XmlNode node, object currentObj, bool ignoreCase) {
			ProcessXmlData(control, node, currentObj, ignoreCase, false, null);
		}

		/// <summary>
		/// Runs in fixed phases: optional reset of the filtered properties, then arrays, lists,
		/// attributes and finally child elements. An array or list returns before the attribute
		/// phase.
		/// </summary>
		private void ProcessXmlData(WebControl control, XmlNode node, object currentObj, bool ignoreCase, bool reset, XmlNode filterNode ) {
			if( control == null || node == null || currentObj == null )
				return;
			
			PropertyDescriptorCollection allProps = null;

			// A reset happens only with a filter node. ResetValue is used where allowed; for Style
			// and StyleEx properties a public parameterless "Reset" + name method is invoked
			// instead. Failures are ignored per property.
			if( reset && filterNode != null ) {
				allProps = GetFilteredProperties(currentObj, filterNode);

				if( allProps != null ) {
					foreach( PropertyDescriptor theProp in allProps ) {
						try {
							if( theProp.CanResetValue(currentObj) ) {
								theProp.ResetValue(currentObj);
							}
							else if (theProp.PropertyType.Equals(typeof(Infragistics.WebUI.Shared.Style)) || theProp.PropertyType.Equals(typeof(Infragistics.WebUI.Shared.StyleEx))) {
								MethodInfo invokator = currentObj.GetType().GetMethod("Reset" + theProp.Name, new Type[0]);

								if (invokator != null)
									invokator.Invoke(currentObj, null);
							}
						}
						catch( Exception ) {
							//eat the exception
						}
					}
				}

			}
			object value;
			Type propertyType;
			value = null;

			// Each child with Index and Value attributes sets one element, converted by the
			// element type's converter. For example <Item Index="2" Value="5"/> on an int array
			// sets element 2 to 5.
			if( currentObj is Array ) {
				Array array = (Array)currentObj;
				foreach( XmlNode xmlNode in node.ChildNodes) {
					if( xmlNode != null && xmlNode.Attributes != null && xmlNode.Attributes["Index"] != null && xmlNode.Attributes["Value"] != null ) {
						int index = Convert.ToInt32(xmlNode.Attributes["Index"].Value);
						value = xmlNode.Attributes["Value"].Value;
						TypeConverter typeConverter = TypeDescriptor.GetConverter(array.GetType().GetElementType());
						if( typeConverter != null && typeConverter.CanConvertFrom(typeof(string)) )
							value = typeConverter.ConvertFromInvariantString((string)value);

						array.SetValue(value, index);
					}
				}
				return;
			}

			// Child elements map to list items by position. Existing items are reused. Positions
			// past the end create a new item from the element's prefix and name through its
			// parameterless constructor, and a filter child is chosen by the same position.
			if( currentObj is IList && currentObj is ICollection ) {
				int itemIndex = 0;
				foreach( XmlNode xmlNode in node.ChildNodes ) {
					if( xmlNode == null ) {
						itemIndex++;
						continue;
					}

					object item = null;
					if( ((ICollection)currentObj).Count < itemIndex + 1 ) {
						// Falls back to this control's prefix and the local name; a qualified name
						// such as "igtbl:Column" replaces this with its two parts. An unqualified
						// name keeps the fallback.
						string[] elementName = new string[]{TagPrefix, xmlNode.LocalName};
						string theName = xmlNode.Name;
						if( theName != null && theName.IndexOf(':') > -1 )
							elementName = theName.Split(new char[]{':'});
						Type itemType = GetTypeFromPrefix(elementName[0], elementName[1]);
						if( itemType != null ) {
							ConstructorInfo constructorInfo = itemType.GetConstructor(Type.EmptyTypes);
							if( constructorInfo != null )
								item = constructorInfo.Invoke(new object[]{});

							if( item != null ) {
								// A public Add taking the exact item type is preferred over
								// IList.Add, so the collection's typed Add runs when it exists.
								MethodInfo mInfo = currentObj.GetType().GetMethod("Add", new Type[]{itemType});
								if( mInfo != null )
									mInfo.Invoke(currentObj, new object[]{item});
								else ((IList)currentObj).Add(item);
							}
						}
					}
					else item = ((IList)currentObj)[itemIndex];

					// When no item could be created, item is null and the recursive call returns
					// at once. The index still advances, so the next node is tried as another new
					// item.
					ProcessXmlData(control, xmlNode, item, false, reset, filterNode == null || filterNode.ChildNodes == null || filterNode.ChildNodes.Count <= itemIndex ? null : filterNode.ChildNodes[itemIndex]);
					itemIndex++;
				}
				return;
			}

			// An attribute named "A-B" sets B on the value of property A, matching what
			// WriteProperties emits for Content properties. Names with more than one '-' find no
			// descriptor and are skipped.
			foreach( XmlAttribute att in node.Attributes ) {
				object propHost = currentObj;
				PropertyDescriptor theProperty = null;
				if(att.Name.IndexOf('-') > -1){
					string[] splitName = att.Name.Split(new char[]{'-'});
					if(splitName != null && splitName.Length == 2){
						theProperty = TypeDescriptor.GetProperties(currentObj).Find(splitName[0], ignoreCase);
						if(theProperty != null) {
							propHost = theProperty.GetValue(currentObj);
							theProperty = TypeDescriptor.GetProperties(propHost).Find(splitName[1],ignoreCase);
						}
					}
				}else
					theProperty = TypeDescriptor.GetProperties(propHost).Find(att.Name, ignoreCase);

				if( theProperty != null ) {
					// A control's ID is never taken from the XML, so the control keeps its own ID.
					if( (currentObj is Control) && String.Compare(theProperty.Name, "ID") == 0 )
						continue;

					if( !theProperty.IsReadOnly ) {
						value = att.Value;
						propertyType = theProperty.PropertyType;
						// Object-typed properties receive the raw attribute string with no
						// conversion.
						if( theProperty.Converter.CanConvertFrom(typeof(string)) || propertyType == typeof(object) ) {
							try {
								if( propertyType != typeof(object) )
									value = theProperty.Converter.ConvertFromInvariantString((string)value);

								// only set the property value for primitive types if there is some kind of a change
								object val = theProperty;
								// val starts as the descriptor only to be non-null. For primitive,
								// enum, string, Unit and Color properties it becomes the current
								// value and is cleared when it equals the new one. For example, a
								// current Unit of 100px and an attribute "100px" compare equal, so
								// no set happens. Other types are always set.
								if( propertyType.IsPrimitive || propertyType.IsEnum || propertyType.Equals(typeof(string)) || propertyType.Equals(typeof(Unit)) || propertyType.Equals(typeof(Color)) )
								{
									val = theProperty.GetValue(propHost);

									if( val == null )
										val = value;

									else if( val.Equals( value ) )
										val = null; // don't want to set the value
								}

								if( val != null )
									theProperty.SetValue(propHost, value);
							}
							catch {
							}
						}
					}
				}
			}
			// Each child element with content or attributes is matched to a property of the same
			// name on the current object, and that property's value is processed recursively.
			foreach( XmlNode childNode in node.ChildNodes ) {
				if( childNode.HasChildNodes || childNode.Attributes.Count != 0) {
					PropertyDescriptor childProp  = TypeDescriptor.GetProperties(currentObj).Find(childNode.Name, ignoreCase);

					XmlNode filterChild = null;
					if( filterNode != null && filterNode.ChildNodes != null && childProp != null ) {
						filterChild = filterNode.SelectSingleNode("descendant::" + childProp.Name);
					}
					
					// if reset to default is requested and we didn't find an associated node in the exclusion document but
					// we do have a document, assume that it's fine to reset this inner property
					if( filterChild == null && childProp != null && allProps != null && allProps[childProp.Name] != null ) {
						// The new element is appended to the filter document itself, so the
						// target's filter document grows and later reads see it. Its
						// AppearanceProperties="*" places no appearance restriction on the inner
						// property.
						filterChild = filterNode.OwnerDocument.CreateElement(childProp.Name);
						filterNode.AppendChild(filterChild);
						XmlAttribute att = filterChild.Attributes.Append(filterNode.OwnerDocument.CreateAttribute("AppearanceProperties"));
						att.Value = "*";
					}

					if( childProp != null )
						ProcessXmlData(control, childNode, childProp.GetValue(currentObj), ignoreCase, reset, filterChild);
				}
			}
		}

		/// <summary>
		/// Token bytes that IsSignedByInfragistics and GetXmlReader compare against the public-key
		/// tokens of assemblies.
		/// </summary>
		private static byte[] InfragisticsPublicKeyBytes = new byte[8]{0, 0, 0, 0, 0, 0, 0, 0};
	}
}
