using System;
using System.Xml;
using System.Xml.XPath;

namespace Infragistics.Win.Xml.Schema
{
	/// <summary>
	/// Abstract constraint class for xsd schema restrictions.
	/// </summary>
	public abstract class XsdConstraintBase
	{
		/// <summary>
		/// Null when the constraint covers an entire value set rather than a single value in it.
		/// </summary>
		protected readonly string targetValueName;

		private readonly string targetValueSetName;

		protected readonly ValueConstraint	valueConstraint;

		private readonly XPathDocument xpathDoc;

		/// <summary>
		/// Null for whole value set constraints; set when the constraint is created from an
		/// existing value set constraint.
		/// </summary>
		private XPathNavigator xpathNavigatorToValueSetDefinition;

		private string xsdNamespacePrefix;

		/// <summary>
		/// Method implemenetg constraint extraction. In this step
		/// the restrictions from the schema are extracted.
		/// </summary>
		protected abstract void ExtractConstraints();

		/// <summary>
		/// Initializes a new instance of the constraint class
		/// with the specified parameters.
		/// </summary>
		/// <param name="valueSetName">The name of the value set containing this value.</param>
		/// <param name="valueName">The name of the value to get the constraint for. This can
		/// be the name of the complex type or the value set for a string type value set.</param>
		/// <param name="xpathDoc">The xml document contianing the value set information.</param>
		/// <param name="xpathNavigatorToValueSetDefinition">The navigator placed at the location
		/// of the value set node.</param>
		internal XsdConstraintBase( string valueSetName, string valueName, XPathDocument xpathDoc, XPathNavigator xpathNavigatorToValueSetDefinition)
		{
			this.targetValueSetName							= valueSetName;
			this.targetValueName							= valueName;
			this.xpathDoc									= xpathDoc;
			this.xpathNavigatorToValueSetDefinition			= xpathNavigatorToValueSetDefinition;

			// The constraint object must exist before ExtractConstraints runs, because derived
			// classes fill it in during that call.
			this.valueConstraint							= new ValueConstraint();

			// This virtual call runs from the base constructor, so a derived ExtractConstraints
			// runs before the derived constructor body and must not depend on fields that body
			// sets.
			this.ExtractConstraints();
		}

		/// <summary>
		/// Initializes a new instance of the constraint class
		/// with the specified parameters. Use this constructor
		/// for constraints pretaining to entire value sets.
		/// </summary>
		/// <param name="valueSetName">The name of the value set to get the constraint for.</param>
		/// <param name="xpathDoc">The xml document contianing the value set information.</param>
		public XsdConstraintBase(string valueSetName, XPathDocument xpathDoc) : this(valueSetName, null, xpathDoc, null)
		{
		}

		/// <summary>
		/// Initializes a new instance of the constraint class for the specifed
		/// value in the value set.
		/// </summary>
		/// <param name="valueName">The value in the value set to constrain.</param>
		/// <param name="valueSetConstraint">The value set constraint object
		/// defining the constraint on the value set.</param>
		public XsdConstraintBase( string valueName, XsdValueSetConstraint valueSetConstraint)
			: this( valueSetConstraint.ValueSetName,
					valueName,
					valueSetConstraint.XPathDocument,
					valueSetConstraint.XPathNavigatorToValueSetDefinition)
		{
		}

		/// <summary>
		/// Gets the name of the value set containing this value.
		/// </summary>
		public string ValueSetName
		{
			get { return this.targetValueSetName; }
		}

		/// <summary>
		/// Gets the xpath node type of the specified navigator based
		/// on its local name.
		/// </summary>
		/// <param name="nav">The navigator at the location of the node.</param>
		/// <returns>The xsd node type of the specivied node.</returns>
		internal XsdNodeType GetNodeType(XPathNavigator nav)
		{
			// Matching on local name ignores whatever prefix the schema uses for the XML Schema
			// namespace.
			switch (nav.LocalName)
			{
				case "attribute" :
				{
					return XsdNodeType.Attribute;
				}

				case "attributeGroup" :
				{
					return XsdNodeType.AttributeGroup;
				}

				case "complexType" :
				{
					return XsdNodeType.ComplexType;
				}

				case "element" :
				{
					return XsdNodeType.Element;
				}

				case "extension" :
				{
					return XsdNodeType.Extension;
				}

				case "group" :
				{
					return XsdNodeType.Group;
				}

				case "restriction" :
				{
					return XsdNodeType.Restriction;
				}

				case "simpleType" :
				{
					return XsdNodeType.SimpleType;
				}
			}

			// Any unrecognised node name falls back to Attribute, so callers cannot tell an
			// unknown node from a real attribute by this result.
			return XsdNodeType.Attribute;
		}

		/// <summary>
		/// Returns the name of the referneced type or base type of the complex type
		/// at the specified navigator.
		/// </summary>
		/// <param name="nav">The navigator at the location of teh node.</param>
		/// <returns>The type of the xsd data type associated with the</returns>
		private string GetReferencedTypeName( XPathNavigator nav)
		{
			// We should expect the "type" to resolve before the "base" property.
			//
			if (this.HasAttribute("type", nav))
				return nav.GetAttribute("type", string.Empty);

			// When neither attribute is present this returns the empty string reported by
			// GetAttribute for a missing attribute.
			return nav.GetAttribute("base", string.Empty);
		}

		/// <summary>
		/// Moves to the node referenced by the ref attribute.
		/// </summary>
		/// <param name="navToMove">The navigator to move to the referenced
		/// object.</param>
		/// <param name="targetType">The type of the target node.</param>
		/// <returns>True if moved. False if the 'ref' attribute couldn't be
		/// found. False if the node referenced could not be found.</returns>
		internal bool MoveToReferencedObject(ref XPathNavigator navToMove, XsdNodeType targetType)
		{
			// Only nodes with a non-empty ref can be followed; anything else leaves the navigator
			// where it was.
			if (this.HasAttribute("ref", navToMove) == false)
				return false;

			string qname				= this.RemoveNamespacePrefix(navToMove.GetAttribute("ref", string.Empty));
			string seachQuery			= null;

			switch (targetType)
			{
				case XsdNodeType.Attribute :
				{
					seachQuery = this.CreateXPathToGlobalAttribute(qname);
					break;
				}

				case XsdNodeType.AttributeGroup :
				{
					seachQuery = this.CreateXPathToGlobalAttributeGroup(qname);
					break;
				}

				case XsdNodeType.Element :
				{
					seachQuery = this.CreateXPathToGlobalElement(qname);
					break;
				}

				case XsdNodeType.Group :
				{
					seachQuery = this.CreateXPathToGlobalGroup(qname);
					break;
				}

				default :
				{
					return false;
				}
			}

			// Only the first match is used, so a duplicated global definition resolves to
			// whichever comes first in document order.
			XPathNodeIterator nodesIter = this.SelectNodeSet(seachQuery);

			bool found = nodesIter.MoveNext();

			if (found)
				navToMove = nodesIter.Current.Clone();

			return found;
		}

		/// <summary>
		/// Determines whether the specified node has the attribute specified.
		/// </summary>
		/// <param name="attributeName">The name of the attribute to check existance for.</param>
		/// <param name="nav">The navigator placed at the location of the xml node.</param>
		/// <returns>True if the node exists and has the attribute specified.</returns>
		internal bool HasAttribute(string attributeName, XPathNavigator nav)
		{
			// A null name or navigator is treated as no attribute instead of throwing.
			if (attributeName == null || nav == null)
				return false;

			string attvalue = nav.GetAttribute(attributeName, string.Empty);

			// An attribute set to an empty string counts as absent, because a missing attribute is
			// reported as an empty string.
			return this.HasText(attvalue);
		}

		/// <summary>
		/// Determines whether the specified navigator has
		/// a complex type definition. This is used to ensure
		/// that there aren't system generic restrictions
		/// applied to a type that is definitely defined by the
		/// schema.
		/// </summary>
		/// <param name="nav">The navigator placed at the specifed xsd element.</param>
		/// <returns>True if there exists a complex type defintion at the specified navigator.</returns>
		internal bool HasInlineComplexTypeDefinition(XPathNavigator nav)
		{
			XPathNodeIterator iter = nav.SelectChildren( "complexType", this.XsdUri );

			// Only direct children are counted, so a complexType nested deeper under another child
			// does not count as inline.
			int iterCount = iter.Count;

			return iterCount > 0;
		}

		/// <summary>
		/// Determines whether the specified navigator has an
		/// inline complex type or simple type definition.
		/// </summary>
		internal bool HasInlineDefinition(XPathNavigator nav)
		{
			return this.HasInlineComplexTypeDefinition(nav) || this.HasInlineSimpleTypeDefinition(nav);
		}

		/// <summary>
		/// Determines whether the specified navigator has
		/// a simple type definition. This is used to ensure
		/// that there aren't system generic restrictions
		/// applied to a type that is definitely defined by the
		/// schema.
		/// </summary>
		/// <param name="nav">The navigator placed at the specifed xsd element.</param>
		/// <returns>True if there exists a simple type defintion at the specified navigator.</returns>
		internal bool HasInlineSimpleTypeDefinition(XPathNavigator nav)
		{
			XPathNodeIterator iter = nav.SelectChildren( "simpleType", this.XsdUri );

			int iterCount = iter.Count;

			return iterCount > 0;
		}

		/// <summary>
		/// Returns true if the 'maxOccurs' attribute is set
		/// on the specified node and is not equal to '1'.
		/// </summary>
		internal bool HasNonDefaultMaxOccurs(XPathNavigator nav)
		{
			return this.IsMaxOccursGreaterThanOne(nav.GetAttribute("maxOccurs", string.Empty));
		}

		/// <summary>
		/// True if the string has text (and therefore useful)
		/// </summary>
		internal bool HasText(string s)
		{
			return s != null && s.Length > 0;
		}

		/// <summary>
		/// Determines whether the type is a data type or
		/// complex type.
		/// </summary>
		/// <param name="nav">The navigator located at the
		/// specified location.</param>
		/// <returns>True if the data is associated with a data
		/// type.</returns>
		internal bool IsDataTypeComplex(XPathNavigator nav)
		{
			if (nav == null)
				return false;

			// Check the base and type attributes.
			//
				if (this.HasAttribute("type", nav) == false &&
					this.HasAttribute("base", nav) == false)
			{
				return this.HasInlineComplexTypeDefinition(nav);
			}

			// Check the "type" and "base" attributes
			// for a reference to a complex type defintions.
			//
			if (this.IsDataTypePrimitive(nav))
			{
				return false;
			}
			else
			{
				// Get the type.
				//
				string type = this.GetReferencedTypeName(nav);

				// Build the xpath.
				//
				string xpath = this.CreateXPathToDataTypeDefinition(type);

				// Query the document for the node set.
				//
				XPathNodeIterator nodesIter = this.SelectNodeSet(xpath);

				// Loop over all the matching nodes with 
				// the matching type.
				//
				while (nodesIter.MoveNext())
				{
					// The prefix is stripped so the check works whatever prefix the schema binds
					// to the XML Schema namespace.
					string nodeType = this.RemoveNamespacePrefix(nodesIter.Current.Name);

					if (nodeType == "simpleType")
					{
						// Must be primitive not complex
						// type if we found the declared
						// type to be a simple type.
						//
						return false;
					}
					else if (nodeType == "complexType")
					{
						// The node is a complex type declared in
						// the schema so stop looking and return
						// true since the data type is complex in
						// this schema.
						//
						return true;
					}
				}
			}

			// If we looped all the way through the above check
			// and noticed no complex type definitions, then we 
			// check for inline complex type definitions. If we found
			// one then the above loop would have incorrectly not
			// found the complex type node and instead determined
			// that the type was in fact a primitive type.
			//
			return this.HasInlineComplexTypeDefinition(nav);
		}

		/// <summary>
		/// Determines whether the specified type attribute name is a primitive
		/// xsd data type.
		/// </summary>
		/// <param name="nav">The navigator placed a the location of the element or attribute specifying
		/// the data type of the value.</param>
		/// <returns>True if the data type is primitive.</returns>
		internal bool IsDataTypePrimitive( XPathNavigator nav)
		{
			string type = this.GetReferencedTypeName(nav);

			// With no named type, the node is primitive only when it has no inline simple or
			// complex type either.
			if (this.HasText(type) == false)
				return !this.HasInlineDefinition(nav);

			return this.IsDataTypePrimitive(type);
		}

		/// <summary>
		/// Determines whether the specified type attribute name is a primitive
		/// xsd data type.
		/// </summary>
		/// <param name="typeName">The name of the data type to validate.</param>
		/// <returns>True if the data type is primitive.</returns>
		internal bool IsDataTypePrimitive(string typeName)
		{
			// A type name with the XML Schema namespace prefix is primitive; any other is treated
			// as primitive simply because no node in the document carries its local name. Any node
			// with a matching name counts, not just type definitions.
			if (this.HasText(typeName) && typeName.StartsWith(this.XsdNamespacePrefix + ":"))
				return true;

			string xpath = this.CreateXPathToDataTypeDefinition(typeName);

			int matchCount = this.SelectNodeSet(xpath).Count;

			return matchCount == 0;
		}

		/// <summary>
		/// Determines whether the max occurs of an element or attribute
		/// is greater than one. If the max occurs is unbounded then this
		/// method returns true as well.
		/// </summary>
		internal bool IsMaxOccursGreaterThanOne(string maxOccurs)
		{
			if (this.HasText(maxOccurs) == false)
				return false;

			try
			{
				// "unbounded" counts as more than one occurrence.
				if (maxOccurs == "unbounded")
					return true;
				else
				{
					// A value that is not a number makes Convert.ToInt32 throw; the catch below
					// turns that into false, and so does a value too large for an int.
					int maxOccursNum = Convert.ToInt32(maxOccurs);

					if (maxOccursNum > 1)
						return true;
				}
			}
			catch (Exception)
			{
			}

			return false;
		}

		/// <summary>
		/// Removes the namespace prefix from the specified qualified name.
		/// </summary>
		internal string RemoveNamespacePrefix(string qname)
		{
			if (this.HasText(qname) == false)
				return qname;

			string unqualifiedName = qname;

			// Only a single colon is treated as a prefix separator; a name with two or more colons
			// is returned unchanged. For example "xs:string" becomes "string".
			string[] nameParts = qname.Split(':');

			if (nameParts.Length == 2)
				unqualifiedName = nameParts[1];
			else
				unqualifiedName = qname;

			return unqualifiedName;
		}

		/// <summary>
		/// Selects a node set based on the specified xpath query.
		/// </summary>
		internal XPathNodeIterator SelectNodeSet(string xpathQuery)
		{
			// Each query starts a fresh navigator at the document root, so results do not depend
			// on any navigator's current position.
			XPathNavigator nav = this.xpathDoc.CreateNavigator();

			XPathExpression expression = nav.Compile(xpathQuery);

			XmlNamespaceManager nsManager = new XmlNamespaceManager(nav.NameTable);
			// The prefix is bound to the schema namespace so that prefixed queries built by the
			// CreateXPath methods resolve.
			nsManager.AddNamespace(this.XsdNamespacePrefix, this.XsdUri);

			expression.SetContext(nsManager);

			return nav.Select(expression);
		}

		/// <summary>
		/// Gets or sets the xpath navigator used to navigate the value set definition.
		/// </summary>
		internal XPathNavigator XPathNavigatorToValueSetDefinition
		{
			get { return this.xpathNavigatorToValueSetDefinition;  }
			set { this.xpathNavigatorToValueSetDefinition = value; }
		}

		/// <summary>
		/// The xpath document containing the schema.
		/// </summary>
		internal XPathDocument XPathDocument
		{
			get { return this.xpathDoc; }
		}

		/// <summary>
		/// Gets the prefix used for the xml schema namespace.
		/// </summary>
		internal string XsdNamespacePrefix
		{
			get 
			{
				// The prefix is looked up once and cached; a missing or empty result is replaced by
				// a fallback prefix, so the lookup is not repeated.
				if (this.xsdNamespacePrefix == null)
				{
					XPathNavigator documentNav = this.xpathDoc.CreateNavigator();

					// This walks down first element children until it reaches a node named schema;
					// if none is found, the namespace scan below starts from the deepest one
					// instead.
					while (documentNav.MoveToFirstChild())
					{
						while (documentNav.NodeType != XPathNodeType.Element && documentNav.MoveToNext()) {}

						if (documentNav.LocalName == "schema")
						{
							break;
						}
					}

					if (documentNav.MoveToFirstNamespace(XPathNamespaceScope.All))
					{
						do
						{
							if (documentNav.Value == this.XsdUri)
							{
								// For a namespace node, Name holds the bound prefix; a default
								// namespace declaration gives an empty name.
								this.xsdNamespacePrefix = documentNav.Name;
								break;
							}
						}
						while (documentNav.MoveToNextNamespace(XPathNamespaceScope.All));
					}
				}

				// An empty prefix would make the global-path queries start with "//:schema", which
				// is not a valid XPath step, so a prefix bound by SelectNodeSet is used instead.
				if (this.HasText(this.xsdNamespacePrefix) == false)
					this.xsdNamespacePrefix = "xs";

				return this.xsdNamespacePrefix;
			}
		}

		/// <summary>
		/// Gets the uri for the xml schema namespace.
		/// </summary>
		internal string XsdUri
		{
			get { return "http://www.w3.org/2001/XMLSchema"; }
		}

		/// <summary>
		/// Creates the xpath to the type'd data type or complex type
		/// definition.
		/// </summary>
		private string CreateXPathToDataTypeDefinition(string typeName)
		{
			// Any namespace prefix is removed from the type name before it is inserted, and a
			// name containing a double quote breaks the query.
			return string.Format("//*[@name=\"{0}\"]", this.RemoveNamespacePrefix(typeName));
		}

		/// <summary>
		/// Creates the xpath to the specified global "top level" attribute.
		/// </summary>
		private string CreateXPathToGlobalAttribute(string attributeName)
		{
			// These paths match only top-level declarations directly under schema, so local
			// declarations with the same name are ignored.
			return string.Format("//{0}:schema/{0}:attribute[@name=\"{1}\"]", this.XsdNamespacePrefix, attributeName);
		}

		/// <summary>
		/// Creates the xpath to the specified global "top level" attribute group.
		/// </summary>
		private string CreateXPathToGlobalAttributeGroup(string attributeGroupName)
		{
			return string.Format("//{0}:schema/{0}:attributeGroup[@name=\"{1}\"]", this.XsdNamespacePrefix, attributeGroupName);
		}

		/// <summary>
		/// Creates the xpath to the specified global "top level" element.
		/// </summary>
		private string CreateXPathToGlobalElement(string elementName)
		{
			return string.Format("//{0}:schema/{0}:element[@name=\"{1}\"]", this.XsdNamespacePrefix, elementName);
		}

		/// <summary>
		/// Creates the xpath to the specified global "top level" group.
		/// </summary>
		private string CreateXPathToGlobalGroup(string groupName)
		{
			return string.Format("//{0}:schema/{0}:group[@name=\"{1}\"]", this.XsdNamespacePrefix, groupName);
		}

	}
}
