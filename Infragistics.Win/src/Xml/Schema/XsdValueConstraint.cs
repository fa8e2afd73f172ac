/*
 * Works out the constraints that an XML schema places on one named element or attribute inside a
 * value set. It walks an XPathNavigator from the set's definition through references, named and
 * inline types, groups and restrictions until it reaches a built-in XSD type. ExtractConstraints
 * runs the walk only when a declaration with the target name exists somewhere. DoExtraction then
 * applies an ordered chain of filter delegates, and each filter inspects or moves the shared
 * navigator and may make DoExtraction recurse. Default, fixed and nullability attributes and
 * restriction facets are written into Constraint and DefaultValue as strings. Once the walk sets
 * foundValue, ApplyTypeMappings converts those strings to the CLR type mapped from the recorded
 * XSD type name.
 */
using System;
using System.Collections;
using System.Xml.XPath;

namespace Infragistics.Win.Xml.Schema
{
    public class XsdValueConstraint : XsdConstraintBase
    {
        /// <summary>
        /// A filter may replace nav with a navigator on another node even when it returns false.
        /// Returning true asks DoExtraction to restart the filter chain from the new node.
        /// </summary>
        private delegate bool ExtractionFilter( ref XPathNavigator nav, 
													XsdNodeType nodeType );

        private enum FacetName
        {
            enumeration,
            fractionDigits,
            length,
            maxExclusive,
            maxInclusive,
            maxLength,
            minExclusive,
            minInclusive,
            minLength,
            pattern,
            totalDigits,
            annotation,
            simpleType,
            whitespace
        }

        /// <summary>
        /// Built on the first DoExtraction call and reused by recursive calls on the same instance.
        /// The array order is the order in which the filters run.
        /// </summary>
        private ExtractionFilter[] extractionFilters;
        /// <summary>
        /// Holds the default attribute text as a string until ApplyTypeMappings converts it. Null
        /// means no default was found.
        /// </summary>
        private object defaultValue = null;
        /// <summary>
        /// Set by a filter when the walk reaches a built-in type or a typeless declaration of the
        /// target. It stops the filter chain and enables type mapping.
        /// </summary>
        private bool foundValue;
        private static readonly Hashtable typeMap;
        private static Hashtable facetNameToFacet;
        /// <summary>
        /// Raw type or base attribute value, which may keep its prefix, e.g. "xs:int". It is read
        /// through XsdTypeName, which strips the prefix.
        /// </summary>
        private string xsdTypeName;

        internal XsdValueConstraint( string valueName, 
                                            XsdValueSetConstraint valueSetConstraint )
                                : base( valueName, valueSetConstraint )
        {
        }

        static XsdValueConstraint()
        {
            // Keys are local names of the built-in XSD types, matched case-sensitively after the
            // prefix is removed. A name not listed gives no managed type, so ApplyTypeMappings
            // leaves the constraint's values as strings. The integer types without a fixed size
            // map to Int64, and the date and partial-date types map to DateTime.
            typeMap = new Hashtable( 43 );
            
            typeMap.Add( "anyURI",           typeof( Uri ) );
            typeMap.Add( "base64Binary",     typeof( byte[] ) );
            typeMap.Add( "boolean",          typeof( Boolean ) );
            typeMap.Add( "byte",             typeof( SByte ) );
            typeMap.Add( "date",             typeof( DateTime ) );
            typeMap.Add( "dateTime",         typeof( DateTime ) );
            typeMap.Add( "decimal",          typeof( Decimal ) );
            typeMap.Add( "double",           typeof( Double ) );
            typeMap.Add( "duration",         typeof( TimeSpan ) );
            typeMap.Add( "ENTITIES",         typeof( String ) );
            typeMap.Add( "ENTITY",           typeof( String ) );
            typeMap.Add( "float",            typeof( Single ) );
            typeMap.Add( "ID",               typeof( String ) );
            typeMap.Add( "IDREF",            typeof( String ) );
            typeMap.Add( "IDREFS",           typeof( String ) );
            typeMap.Add( "gDay",             typeof( DateTime ) );
            typeMap.Add( "gMonth",           typeof( DateTime ) );
            typeMap.Add( "gMonthDay",        typeof( DateTime ) );
            typeMap.Add( "gYear",            typeof( DateTime ) );
            typeMap.Add( "gYearMonth",       typeof( DateTime ) );
            typeMap.Add( "hexBinary",        typeof( byte[] ) );
            typeMap.Add( "int",              typeof( Int32 ) );
            typeMap.Add( "integer",          typeof( Int64 ) );
            typeMap.Add( "language",         typeof( String ) );
            typeMap.Add( "long",             typeof( Int64 ) );
            typeMap.Add( "Name",             typeof( String ) );
            typeMap.Add( "NCName",           typeof( String ) );
            typeMap.Add( "negativeInteger",  typeof( Int64 ) );
            typeMap.Add( "NMTOKEN",          typeof( String ) );
            typeMap.Add( "NMTOKENS",         typeof( String ) );
            typeMap.Add( "nonNegativeInteger", typeof( Int64 ) );
            typeMap.Add( "nonPositiveInteger", typeof( Int64 ) );
            typeMap.Add( "normalizedString", typeof( String ) );
            typeMap.Add( "NOTATION",         typeof( String ) );
            typeMap.Add( "positiveInteger",  typeof( Int64 ) );
            typeMap.Add( "short",            typeof( Int16 ) );
            typeMap.Add( "string",           typeof( String ) );
            typeMap.Add( "time",             typeof( DateTime ) );
            typeMap.Add( "unsignedByte",     typeof( Byte ) );
            typeMap.Add( "unsignedInt",      typeof( UInt32 ) );
            typeMap.Add( "unsignedLong",     typeof( UInt64 ) );
            typeMap.Add( "unsignedShort",    typeof( UInt16 ) );
            typeMap.Add( "QName",            typeof( String ) );
        }

        public ValueConstraint Constraint { get { return valueConstraint; } }
        public object DefaultValue { get { return defaultValue; } set { defaultValue = value; } }
        /// <summary>
        /// Only null counts as absent. Extraction stores a default only when HasText accepts the
        /// attribute text.
        /// </summary>
        public bool HasDefaultValue { get { return defaultValue != null; } }
        public bool FoundValue { get { return foundValue; } }
        public string ValueName { get { return targetValueName; } }

        protected override void ExtractConstraints()
        {
            // The value-set definition navigator is the starting point of the walk. Without it
            // nothing is extracted and FoundValue stays false.
            XPathNavigator nav = this.XPathNavigatorToValueSetDefinition;
            if ( nav == null )
                return;

            // This document-wide existence check avoids walking the type graph when no element or
            // attribute carries the target name.
            if ( this.TargetValueMightExist == true )
            {
                this.DoExtraction( nav );

                // Type mapping is skipped when the walk ended without reaching a type, so any
                // collected facets then stay as strings.
                if ( this.FoundValue == true )
                    this.ApplyTypeMappings();
            }
        }

        private void DoExtraction( XPathNavigator nav )
        {
            ExtractionFilter[] filters = extractionFilters;

            if ( filters == null )
            {
                this.extractionFilters = new ExtractionFilter[] {
																		new ExtractionFilter( this.FilterNodeWithRefAttribute ),
																		new ExtractionFilter( this.FilterNodeWithTypeAttribute ),
																		new ExtractionFilter( this.FilterNodeWithoutTypeAttribute ),
																		new ExtractionFilter( this.FilterRestrictionOrExtensionNode )
																	};

                filters = extractionFilters;
            }

            for ( int i = 0; i < filters.Length; i++ )
            {
                ExtractionFilter filter = filters[i];
                // The node type is recomputed on every pass because a filter that returns false
                // may still have moved nav. For example, FilterNodeWithRefAttribute leaves nav on
                // the referenced declaration for the next filter.
                XsdNodeType nodeType = this.GetNodeType( nav );

                // A true result means nav now points at a new starting node, so the whole chain
                // runs again from there and this pass ends. Once FoundValue is set, the remaining
                // filters are skipped. Recursion depth grows with the length of the reference and
                // type chain.
                if ( filter( ref nav, nodeType ) == true )
                {
                    this.DoExtraction( nav );
                    break;
                }
                else if ( this.FoundValue == true )
                    break;
            }
        }

        private string CreateXPathToGloballyDefinedType( string typeName, bool isSimpleType )
        {
            // Example: typeName "Price" with isSimpleType true and prefix "xs" gives
            // //xs:schema/xs:simpleType[@name="Price"]. A prefixed type name is inserted without
            // its prefix.
            return string.Format( "//{0}:schema/{0}:{1}[@name=\"{2}\"]",
                                    XsdNamespacePrefix,
                                    isSimpleType ? "simpleType" : "complexType",
                                    this.RemoveNamespacePrefix( typeName ) );
        }

        /// <summary>
        /// Copies an attribute declaration's default and fixed text and its use setting.
        /// GetAttribute returns an empty string for a missing attribute, so HasText filters absent
        /// values. "optional" or "default" make the value nullable and "required" makes it
        /// non-nullable; any other use value leaves Nullable as it was.
        /// </summary>
        private void ExtractAttributeConstraintAttributes( XPathNavigator nav )
        {
            string defaultValue = nav.GetAttribute( "default", "" );
            string fixedValue = nav.GetAttribute( "fixed", "" );
            string use = nav.GetAttribute( "use", "" );

            if ( this.HasText( defaultValue ) )
                this.DefaultValue = defaultValue;

            if ( this.HasText( fixedValue ) )
                this.Constraint.FixedValue = fixedValue;

            if ( this.HasText( use ) )
            {
                if ( use == "optional" || use == "default" )
                    this.Constraint.Nullable = DefaultableBoolean.True;
                else if ( use == "required" )
                    this.Constraint.Nullable = DefaultableBoolean.False; 
            }
        }

        /// <summary>
        /// Dispatches by declaration kind. For any other node type no attributes are read.
        /// </summary>
        private void ExtractConstraintAttributes( XPathNavigator nav, XsdNodeType nodeType )
        {
            if ( nodeType == XsdNodeType.Element )
                this.ExtractElementConstraintAttributes( nav );
            else if ( nodeType == XsdNodeType.Attribute )
                this.ExtractAttributeConstraintAttributes( nav );
        }

        private void ExtractElementConstraintAttributes( XPathNavigator nav )
        {
            string defaultValue = nav.GetAttribute( "default", "" );
            string fixedValue = nav.GetAttribute( "fixed", "" );
            string nillable = nav.GetAttribute( "nillable", "" );
            string minOccurs = nav.GetAttribute( "minOccurs", "" );

            if ( this.HasText( defaultValue ) )
                this.DefaultValue = defaultValue;

            if ( this.HasText( fixedValue ) )
                this.Constraint.FixedValue = fixedValue;

            // Nullable is decided only when nillable or minOccurs is present. Nillable equal to
            // true in any letter case, or minOccurs exactly "0", gives True; otherwise False, so
            // minOccurs="1" with no nillable gives False.
            if (this.HasText (nillable) || this.HasText (minOccurs))
            {
                bool enableNilSupport = nillable.ToUpper () == "TRUE" || minOccurs == "0";

                this.Constraint.Nullable = enableNilSupport ? DefaultableBoolean.True : DefaultableBoolean.False;
            }
        }

        /// <summary>
        /// The type attribute wins when present, otherwise base is used, so one method serves
        /// declarations and restriction or extension nodes. The stored name may keep its namespace
        /// prefix.
        /// </summary>
        private void ExtractPrimitiveXsdBaseType( XPathNavigator nav )
        {
            if ( this.HasAttribute( "type", nav ) == true )
                this.xsdTypeName = nav.GetAttribute( "type", "" );
            else
                this.xsdTypeName = nav.GetAttribute( "base", "" );
        }

        /// <summary>
        /// Reads the facet children of a restriction node into Constraint, each from its value
        /// attribute. A facet already set on Constraint is skipped. When a chain of restrictions is
        /// walked from the declaration outwards, the first restriction met therefore takes
        /// precedence over those on base types.
        /// </summary>
        private void ExtractFacets( XPathNavigator nav )
        {
            if ( facetNameToFacet == null )
            {
                Hashtable hash = new Hashtable( 30, 0.5F );

                hash.Add( "enumeration", FacetName.enumeration );
                hash.Add( "fractionDigits", FacetName.fractionDigits );
                hash.Add( "length", FacetName.length );
                hash.Add( "maxExclusive", FacetName.maxExclusive );
                hash.Add( "maxInclusive", FacetName.maxInclusive );
                hash.Add( "maxLength", FacetName.maxLength );
                hash.Add( "minExclusive", FacetName.minExclusive );
                hash.Add( "minInclusive", FacetName.minInclusive );
                hash.Add( "minLength", FacetName.minLength );
                hash.Add( "pattern", FacetName.pattern );
                hash.Add( "totalDigits", FacetName.totalDigits );
                hash.Add( "annotation", FacetName.annotation );
                hash.Add( "simpleType", FacetName.simpleType );
                hash.Add( "whitespace", FacetName.whitespace );

                facetNameToFacet = hash;
            }

            XPathNodeIterator iterator = nav.SelectChildren( XPathNodeType.Element );
            // Presence of enumeration and pattern is captured before the loop. Several enumeration
            // or pattern children of this same restriction then all accumulate, while values set
            // by an earlier restriction block them.
            bool hasRegexPattern = this.Constraint.HasRegexPattern;
            bool hasEnumeration = this.Constraint.HasEnumeration;

            while ( iterator.MoveNext() )
            {
                string name = iterator.Current.LocalName;
                string value = iterator.Current.GetAttribute( "value", "" );

                switch ( name )
                {
                    case "enumeration":
                        if ( hasEnumeration == true )
                            continue;

                        // The list is created on the first enumeration child only; later children
                        // append to it.
                        if ( this.Constraint.HasEnumeration == false )
                            this.Constraint.Enumeration = new ValueList();

                        ValueList list = this.Constraint.Enumeration as ValueList;
                        if ( list == null )
                            continue;

                        list.ValueListItems.Add( value );
                        break;
                    case "fractionDigits":
                        if ( this.Constraint.HasFractionDigits == true )
                            continue;

                        // Convert.ToInt32 throws a FormatException for text that is not an
                        // integer, and it propagates out of the extraction.
                        this.Constraint.FractionDigits = Convert.ToInt32( value );
                        break;
                    case "length":
                        // length fixes both bounds, e.g. value 5 sets MinLength and MaxLength to
                        // 5. It is skipped if either bound is already set.
                        if ( this.Constraint.HasMaxLength == true || this.Constraint.HasMinLength == true )
                            continue;

                        int length = Convert.ToInt32( value );
                        this.Constraint.MaxLength = length;
                        this.Constraint.MinLength = length;
                        break;
                    case "maxExclusive":
                        if ( this.Constraint.HasMaxExclusive == true )
                            continue;
                            
                        // Range bounds stay as strings here; ApplyTypeMappings converts them once
                        // the base type is known.
                        this.Constraint.MaxExclusive = value;
                        break;
                    case "maxInclusive":
                        if ( this.Constraint.HasMaxInclusive == true )
                            continue;

                        this.Constraint.MaxInclusive = value;
                        break;
                    case "maxLength":
                        if ( this.Constraint.HasMaxLength == true )
                            continue;

                        this.Constraint.MaxLength = Convert.ToInt32( value );
                        break;
                    case "minExclusive":
                        if ( this.Constraint.HasMinExclusive == true )
                            continue;

                        this.Constraint.MinExclusive = value;
                        break;
                    case "minInclusive":
                        if ( this.Constraint.HasMinInclusive == true )
                            continue;

                        this.Constraint.MinInclusive = value;
                        break;
                    case "minLength":
                        if ( this.Constraint.HasMinLength == true )
                            continue;

                        this.Constraint.MinLength = Convert.ToInt32( value );
                        break;
                    case "pattern":
                        if ( hasRegexPattern == true )
                            continue;

                        // Patterns are joined as alternatives, each wrapped in a group: values
                        // "[0-9]+" then "x" give "([0-9]+)|(x)".
                        string orOperator = string.Empty;

                        if ( this.HasText( this.Constraint.RegexPattern ) == true )
                            orOperator = "|";

                        this.Constraint.RegexPattern += string.Format( "{0}({1})",
                                                                        orOperator,
                                                                        value );
                        break;
                    case "totalDigits":
                        if ( this.Constraint.HasTotalDigits == true )
                            continue;

                        this.Constraint.TotalDigits = Convert.ToInt32( value );
                        break;
                    // Any other child, for example annotation, is ignored.
                    default:
                        continue;
                }
            }
        }

        /// <summary>
        /// Converts the strings collected so far to the CLR type mapped from the XSD type name,
        /// then records the matching validation type.
        /// </summary>
        private void ApplyTypeMappings()
        {
            Type type = this.ManagedType;

            // An unmapped type name returns here, leaving the values as strings and ValidateAsType
            // unset.
            if ( type == null )
                return;

            // String targets need no conversion, since the collected values are already strings.
            // Example: a base of "xs:int" maps to Int32, so a minInclusive of "5" becomes the
            // integer 5.
            if ( type != typeof( String ) )
            {
                if ( this.HasDefaultValue == true )
                    this.DefaultValue = this.ChangeType( this.DefaultValue, type );

                if ( this.Constraint.HasEnumeration == true )
                    this.ConvertEnumerationValuesToMappedType( type );

                if ( this.Constraint.HasFixedValue == true )
                    this.Constraint.FixedValue = this.ChangeType( this.Constraint.FixedValue, type );

                if ( this.Constraint.HasMaxExclusive == true )
                    this.Constraint.MaxExclusive = this.ChangeType( this.Constraint.MaxExclusive, type );

                if ( this.Constraint.HasMaxInclusive == true )
                    this.Constraint.MaxInclusive = this.ChangeType( this.Constraint.MaxInclusive, type );

                if ( this.Constraint.HasMinExclusive == true )
                    this.Constraint.MinExclusive = this.ChangeType( this.Constraint.MinExclusive, type );

                if ( this.Constraint.HasMinInclusive == true )
                    this.Constraint.MinInclusive = this.ChangeType( this.Constraint.MinInclusive, type );
            }

            ValidateAsType validateAsType = ValueConstraint.GetValidateAsTypeFromType( type );

            this.Constraint.ValidateAsType = validateAsType;
        }

        /// <summary>
        /// Uri is handled separately because it does not implement IConvertible, which
        /// Convert.ChangeType requires. A null input becomes an empty string before the Uri is
        /// built. Other targets use Convert.ChangeType with the current culture, and any conversion
        /// failure propagates to the caller.
        /// </summary>
        private object ChangeType( object objectToCast, Type targetType )
        {
            object convertedObject = null;

            if ( targetType == typeof( Uri ) )
            {
                string stringValue = objectToCast == null ? "" : objectToCast.ToString();

                convertedObject = new Uri(stringValue);
			}
            else
            {
                convertedObject = Convert.ChangeType( objectToCast, targetType );
            }

            return convertedObject;
        }

        /// <summary>
        /// Replaces each enumeration item's DataValue in place. An item whose DataValue is not a
        /// string is passed on as null.
        /// </summary>
        private void ConvertEnumerationValuesToMappedType( Type targetType )
        {
            ValueList list = this.Constraint.Enumeration as ValueList;

            if ( list != null )
            {
                for ( int i = 0; i < list.ValueListItems.Count; i++ )
                {
                    string stringValue = list.ValueListItems[i].DataValue as string;
                    object mappedValue = this.ChangeType( stringValue, targetType );

                    list.ValueListItems[i].DataValue = mappedValue;
                }
            }
        }

        /// <summary>
        /// Null when the prefix-stripped type name has no entry in typeMap.
        /// </summary>
        private Type ManagedType
        {
            get
            {
                Type type = typeMap[ this.XsdTypeName ] as Type;

                return type;
            }
        }

        /// <summary>
        /// When the node refers to the target by ref, the referencing node's own default, fixed and
        /// use or nillable settings are read first. Nav then moves to the referenced global
        /// declaration or group. The filter always returns false, so the next filter continues on
        /// the moved node in the same pass.
        /// </summary>
        private bool FilterNodeWithRefAttribute( ref XPathNavigator nav, XsdNodeType nodeType )
        {
            if ( this.HasReferenceToTargetValue( nav ) == true )
            {
                switch ( nodeType )
                {
                    case XsdNodeType.Attribute:
                        this.ExtractAttributeConstraintAttributes( nav );
                        this.MoveToReferencedObject( ref nav, XsdNodeType.Attribute );
                        break;
                    case XsdNodeType.AttributeGroup:
                        this.MoveToReferencedObject( ref nav, XsdNodeType.AttributeGroup );
                        break;
                    case XsdNodeType.Element:
                        this.ExtractElementConstraintAttributes( nav );
                        this.MoveToReferencedObject( ref nav, XsdNodeType.Element );
                        break;
                    case XsdNodeType.Group:
                        this.MoveToReferencedObject( ref nav, XsdNodeType.Group );
                        break;
                    default:
                        break;
                }
            }

            return false;
        }

        /// <summary>
        /// Handles a node with a type attribute. A matching name contributes its constraint
        /// attributes. A built-in type ends the walk, while a named type moves nav to its global
        /// complexType or simpleType definition for the following filters. Because it returns
        /// false, a move does not restart the chain.
        /// </summary>
        private bool FilterNodeWithTypeAttribute( ref XPathNavigator nav, XsdNodeType nodeType )
        {
            if ( this.HasAttribute( "type", nav ) == true )
            {
                if ( this.HasSameNameAsTargetValue( nav ) == true )
                    this.ExtractConstraintAttributes( nav, nodeType );

                if ( this.IsDataTypePrimitive( nav ) == true )
                {
                    this.ExtractPrimitiveXsdBaseType( nav );
                    this.foundValue = true;
                }
                else if ( this.IsDataTypeComplex( nav ) == true )
                    this.MoveToGloballyDefinedComplexType( ref nav );
                else
                    this.MoveToGloballyDefinedSimpleType( ref nav );
            }

            return false;
        }

        /// <summary>
        /// Handles a node without a type attribute by descending into inline type definitions. For
        /// a same-named declaration, it first reads that declaration's constraint attributes.
        /// </summary>
        private bool FilterNodeWithoutTypeAttribute( ref XPathNavigator nav, XsdNodeType nodeType )
        {
            if ( this.HasAttribute( "type", nav ) == false )
            {
                bool hasSameName = false;

                if ( this.HasSameNameAsTargetValue( nav ) == true )
                {
                    this.ExtractConstraintAttributes( nav, nodeType );
                    hasSameName = true;
                }

                // A complex type switches the search from types to the target declaration. The
                // walk first takes the extension descendant if there is exactly one. It then looks
                // for a nested element or attribute named or referencing the target, and after
                // that through groups and attribute groups; a success restarts the chain. A
                // same-named declaration with neither a type attribute nor an inline type ends the
                // walk, and XsdTypeName then falls back to "string".
                if ( nodeType != XsdNodeType.SimpleType )
                {
                    if ( this.HasInlineSimpleTypeDefinition( nav ) == true )
                    {
                        this.MoveToInlineSimpleType( ref nav );
                        nodeType = XsdNodeType.SimpleType;
                    }
                    else if ( nodeType == XsdNodeType.ComplexType || this.HasInlineComplexTypeDefinition( nav ) == true )
                    {
                        if ( this.HasExtensionDescendant( nav ) == true )
                        {
                            this.MoveToExtensionDescendant( ref nav );
                            nodeType = XsdNodeType.Extension;
                        }

                        if ( this.MoveToInlineValueDeclaration( ref nav ) == true )
                            return true;
                        else
                            return this.MoveToValueDeclarationInGroupOrAttributeGroup( ref nav );
                    }
                    else if ( hasSameName == true )
                        this.foundValue = true;
                }

                // Reached both for a simpleType node and right after moving into an inline
                // simpleType. Exactly one restriction child moves nav there, so
                // FilterRestrictionOrExtensionNode reads its facets next.
                if ( nodeType == XsdNodeType.SimpleType && this.HasRestrictionChild( nav ) == true )
                    this.MoveToRestrictionChild( ref nav );
            }

            return false;
        }

        /// <summary>
        /// Restriction facets are read before base is followed, so derived restrictions take
        /// precedence. A built-in base ends the walk; otherwise nav moves to the named base type
        /// and the chain restarts from there.
        /// </summary>
        private bool FilterRestrictionOrExtensionNode( ref XPathNavigator nav, XsdNodeType nodeType )
        {
            if ( nodeType == XsdNodeType.Restriction || nodeType == XsdNodeType.Extension )
            {
                if ( nodeType == XsdNodeType.Restriction )
                    this.ExtractFacets( nav );

                string base_ = nav.GetAttribute( "base", "" );

                if ( this.IsDataTypePrimitive( base_ ) == true )
                {
                    this.ExtractPrimitiveXsdBaseType( nav );
                    this.foundValue = true;
                }
                else
                {
                    if ( this.IsDataTypeComplex( nav ) == true )
                        this.MoveToGloballyDefinedComplexType( ref nav );
                    else 
                        this.MoveToGloballyDefinedSimpleType( ref nav );

                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// The iterator's current node is cloned because the iterator may reposition that same
        /// navigator object. Nav is left unchanged when nothing is found.
        /// </summary>
        private bool MoveToExtensionDescendant( ref XPathNavigator navToMove )
        {
            XPathNodeIterator iterator = navToMove.SelectDescendants( "extension", 
                                                                        this.XsdUri, 
                                                                        false );
            bool moved = iterator.MoveNext();

            if ( moved == true )
                navToMove = iterator.Current.Clone();

            return moved;
        }

        /// <summary>
        /// The type attribute is preferred over base. Only the first matching global definition is
        /// used, and nav is unchanged when none exists.
        /// </summary>
        private bool MoveToGloballyDefinedComplexType( ref XPathNavigator navToMove )
        {
            if ( this.HasAttribute( "type", navToMove ) == true
                || this.HasAttribute( "base", navToMove ) == true )
            {
                string typeName = navToMove.GetAttribute( "type", "" );

                if ( typeName.Length == 0 )
                    typeName = navToMove.GetAttribute( "base", "" );

                string xPath = this.CreateXPathToGloballyDefinedType( typeName, false );

                XPathNodeIterator iterator = this.SelectNodeSet( xPath );
                bool moved = iterator.MoveNext();

                if ( moved == true )
                    navToMove = iterator.Current.Clone();

                return moved;
            }

            return false;
        }

        /// <summary>
        /// Same lookup as MoveToGloballyDefinedComplexType, but against simpleType definitions.
        /// </summary>
        private bool MoveToGloballyDefinedSimpleType( ref XPathNavigator navToMove )
        {
            if ( this.HasAttribute( "type", navToMove ) == true
                || this.HasAttribute( "base", navToMove ) == true )
            {
                string typeName = navToMove.GetAttribute( "type", "" );

                if ( typeName.Length == 0 )
                    typeName = navToMove.GetAttribute( "base", "" );

                string xPath = this.CreateXPathToGloballyDefinedType( typeName, true );

                XPathNodeIterator iterator = this.SelectNodeSet( xPath );
                bool moved = iterator.MoveNext();

                if ( moved == true )
                    navToMove = iterator.Current.Clone();

                return moved;
            }

            return false;
        }

        /// <summary>
        /// Moves to the first simpleType child in the XSD namespace.
        /// </summary>
        private bool MoveToInlineSimpleType( ref XPathNavigator navToMove )
        {
            XPathNodeIterator iterator = navToMove.SelectChildren( "simpleType", this.XsdUri );
            bool moved = iterator.MoveNext();

            if ( moved == true )
                navToMove = iterator.Current.Clone();

            return moved;
        }

        /// <summary>
        /// Searches descendants at any depth for an element or attribute whose name or ref equals
        /// ValueName, and moves to the first one found.
        /// </summary>
        private bool MoveToInlineValueDeclaration( ref XPathNavigator navToMove )
        {
            XPathNodeIterator elementIterator = navToMove.SelectDescendants( "element",
                                                                               this.XsdUri,
                                                                               false );
            XPathNodeIterator attributeIterator = navToMove.SelectDescendants( "attribute",
                                                                                 this.XsdUri,
                                                                                 false );

            // Both iterators step together on each pass, and the second advances only when the
            // first has run out, because of short-circuit evaluation. Only the iterator that moved
            // on this pass is read.
            bool elementMoved;
            while ( ( elementMoved = elementIterator.MoveNext() ) == true || attributeIterator.MoveNext() == true )
            {
                if ( elementMoved == true
                    && ( elementIterator.Current.GetAttribute( "name", "" ) == this.ValueName
                    || elementIterator.Current.GetAttribute( "ref", "" ) == this.ValueName ) )
                {
                    navToMove = elementIterator.Current.Clone();
                    return true;
                }
                else if ( elementMoved == false
                            && ( attributeIterator.Current.GetAttribute( "name", "" ) == this.ValueName
                            || attributeIterator.Current.GetAttribute( "ref", "" ) == this.ValueName ) )
                {
                    navToMove = attributeIterator.Current.Clone();
                    return true;
                }
            }

            return false;
        }

        private bool MoveToRestrictionChild( ref XPathNavigator navToMove )
        {
            XPathNodeIterator iterator = navToMove.SelectChildren( "restriction", this.XsdUri );
            bool moved = iterator.MoveNext();

            if ( moved == true )
                navToMove = iterator.Current.Clone();

            return moved;
        }

        /// <summary>
        /// Tries plain descendants first, then declarations inside group descendants, then inside
        /// attributeGroup descendants.
        /// </summary>
        private bool MoveToValueDeclarationInGroupOrAttributeGroup( ref XPathNavigator navToMove )
        {
            if ( this.MoveToInlineValueDeclaration( ref navToMove ) == true )
                return true;

            if ( this.MoveToValueDeclarationInGroupOrAttributeGroupHelper( ref navToMove, 
                                                                            "group", 
                                                                            XsdNodeType.Group ) == true )
                return true;

            if ( this.MoveToValueDeclarationInGroupOrAttributeGroupHelper( ref navToMove, 
                                                                            "attributeGroup", 
                                                                            XsdNodeType.AttributeGroup ) == true )
                return true;

            return false;
        }

        /// <summary>
        /// For each grouping descendant, first looks for the target inside it. If the target is not
        /// there, follows the grouping's ref to its global definition and searches it through
        /// MoveToValueDeclarationInGroupOrAttributeGroup, so nested group references are followed
        /// by mutual recursion. The final name check accepts the node that search ended on, and nav
        /// changes only on success.
        /// </summary>
        private bool MoveToValueDeclarationInGroupOrAttributeGroupHelper( ref XPathNavigator nav, 
                                                                            string groupingLocalName, 
                                                                            XsdNodeType groupingNodeType )
        {
            XPathNodeIterator iterator = nav.SelectDescendants( groupingLocalName,
                                                                  this.XsdUri,
                                                                  false );

            while ( iterator.MoveNext() == true )
            {
                XPathNavigator tempNav = iterator.Current.Clone();

                if ( this.MoveToInlineValueDeclaration( ref tempNav ) == true )
                {
                    nav = tempNav;
                    return true;
                }

                this.MoveToReferencedObject( ref tempNav, groupingNodeType );
                this.MoveToValueDeclarationInGroupOrAttributeGroup( ref tempNav );

                if ( tempNav.GetAttribute( "name", "" ) == this.ValueName )
                {
                    nav = tempNav;
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// True only for exactly one extension descendant; zero or several give false.
        /// </summary>
        private bool HasExtensionDescendant( XPathNavigator nav )
        {
            XPathNodeIterator iterator = nav.SelectDescendants( "extension", 
                                                                  this.XsdUri, 
                                                                  false );
            int count = iterator.Count;

            return count == 1;
        }

        private bool HasReferenceToTargetValue( XPathNavigator nav )
		{
			return this.HasAttribute( "ref", nav ) == true && nav.GetAttribute( "ref", "" ) == this.ValueName;
		}

        /// <summary>
        /// Exactly one restriction child is required.
        /// </summary>
        private bool HasRestrictionChild( XPathNavigator nav )
        {
            XPathNodeIterator iterator = nav.SelectChildren( "restriction", this.XsdUri );
            int count = iterator.Count;

            return count == 1;
        }
        
        private bool HasSameNameAsTargetValue( XPathNavigator nav )
        {
            return this.HasAttribute( "name", nav ) == true &&  nav.GetAttribute( "name", "" ) == this.ValueName;
        }

        private bool TargetValueMightExist
        {
            get
            {
                string xPath = string.Format(
                               "//*/{0}:element[@name=\"{1}\"] | //*/{0}:attribute[@name=\"{1}\"]",
                               this.XsdNamespacePrefix,
                               this.targetValueName );

                XPathNodeIterator iterator = this.SelectNodeSet( xPath );

                return iterator.Count > 0;
            }
        }

        /// <summary>
        /// An absent type name becomes "string" and is cached in the field. The result has its
        /// prefix removed, e.g. "xs:date" gives "date".
        /// </summary>
        private string XsdTypeName
        {
            get
            {
                if ( this.xsdTypeName == null || this.xsdTypeName.Length == 0 )
					this.xsdTypeName = "string";

                return this.RemoveNamespacePrefix( this.xsdTypeName );
            }
        } 
    }
}
