/*
 * Locates the schema element declaration for a named value set, records its minOccurs and
 * maxOccurs, and keeps a navigator on its definition for the XsdValueConstraint instances made by
 * GetConstraintsOnXsdValue. ExtractConstraints sets FoundValueSet when a matching element has a
 * complex data type. Until then, GetConstraintsOnXsdValue returns null.
 */
using System;
using System.Xml.XPath;

namespace Infragistics.Win.Xml.Schema
{
    public class XsdValueSetConstraint : XsdConstraintBase
    {
        private bool foundValueSet = false;
        private int maxOccurrences = XsdValueSetConstraint.NotSet;
        private int minOccurrences = XsdValueSetConstraint.NotSet;
        
        public XsdValueSetConstraint( string valueSetName, XPathDocument xpathDoc )
                                : base( valueSetName, xpathDoc )
        {
        }

        public XsdValueConstraint GetConstraintsOnXsdValue( string xsdValueName )
        {
            if ( this.FoundValueSet == false )
                return null;

			if ( xsdValueName == null || xsdValueName == string.Empty )
                return null;

            XsdValueConstraint constraint = new XsdValueConstraint( xsdValueName, this );
            
            return constraint;
        }

        public bool FoundValueSet { get { return foundValueSet; } }
        /// <summary>
        /// Unset occurrence counts report 1, the XSD default.
        /// </summary>
        public int MaxOccurrences    { get { return this.HasMaxOccurrences    == true ? this.maxOccurrences    : 1; } }
        public int MinOccurrences    { get { return this.HasMinOccurrences    == true ? this.minOccurrences    : 1; } }
        public bool HasMaxOccurrences    { get { return this.maxOccurrences    != XsdValueSetConstraint.NotSet; } }
        public bool HasMinOccurrences    { get { return this.minOccurrences    != XsdValueSetConstraint.NotSet; } }
        public bool IsMaxOccurrencesUnbounded { get { return this.MaxOccurrences == XsdValueSetConstraint.Unbounded; } }

        protected override void ExtractConstraints()
        {
            XPathNodeIterator iterator = this.SelectNodeSet( this.XPathToValueSet );

            // Iteration stops at the first matched node that is not an element rather than
            // skipping it. Each qualifying element overwrites the occurrence counts it carries, so
            // later matches win.
            while ( iterator.MoveNext() == true 
                    && this.GetNodeType( iterator.Current ) == XsdNodeType.Element )
            {
                if ( this.IsElementValueSet( iterator.Current.Clone() ) == true )
                {
                    this.ExtractMinAndMaxOccurrences( iterator.Current.Clone() );
                    this.foundValueSet = true;
                }
            }
        }

        /// <summary>
        /// "unbounded" maps to Int32.MaxValue, and text that is not an integer is ignored, keeping
        /// the earlier value. Example: maxOccurs="unbounded" makes IsMaxOccurrencesUnbounded true.
        /// </summary>
        private void ExtractMinAndMaxOccurrences( XPathNavigator nav )
        {
            string min = nav.GetAttribute( "minOccurs", "" );

            if ( this.HasText( min ) == true )
            {
                if ( min == "unbounded" )
                    this.minOccurrences = XsdValueSetConstraint.Unbounded;
                else
                {
                    try
                    {
                        this.minOccurrences = Convert.ToInt32( min );
                    }
                    catch{}
                }
            }

            string max = nav.GetAttribute( "maxOccurs", "" );

            if ( this.HasText( max ) == true )
            {
                if ( max == "unbounded" )
                    this.maxOccurrences = XsdValueSetConstraint.Unbounded;
                else
                {
                    try
                    {
                        this.maxOccurrences = Convert.ToInt32( max );
                    }
                    catch{}
                }
            }
        }

        /// <summary>
        /// A ref element with a non-default maxOccurs counts as a value set by itself; otherwise
        /// nav moves to the referenced global element. The navigator is stored as the value-set
        /// definition before the complex-type test, so it is updated even when the test fails.
        /// </summary>
        private bool IsElementValueSet( XPathNavigator nav )
        {
            if ( this.HasAttribute( "ref", nav ) == true )
            {
                if ( this.HasNonDefaultMaxOccurs( nav ) == true )
                    return true;

                this.MoveToReferencedObject( ref nav, XsdNodeType.Element );
            }

            this.XPathNavigatorToValueSetDefinition = nav.Clone();

            return this.IsDataTypeComplex( nav );
        }
            
        private static int NotSet 
        {
            get
            {
                return -1;
            }
        }

        private static int Unbounded
        {
            get
            {
                return Int32.MaxValue;
            }
        }

        /// <summary>
        /// Matches any node anywhere whose name or ref equals ValueSetName.
        /// </summary>
        private string XPathToValueSet
        {
            get
            {
                return string.Format(
                        "//*[@name=\"{0}\"] | //*[@ref=\"{0}\"]",
                        this.ValueSetName );
            }
        }
    }
}
