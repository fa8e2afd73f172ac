using System;
using System.Collections;
using System.Text;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// The RefParser class performs reference parsing and manages the parsed reference's state.
	/// </summary>
	/// <remarks>
	/// <p class="notes">
	/// A reference name can be in one of the following four formats
	/// or any given name with an optional scope specifier:
	/// <![CDATA[<p/>
	/// <ul>
	/// <li><b>/</b> A reference name beginning with a single /
	/// indicates that it is a reference relative to the root node
	/// </ul>
	/// <ul>
	/// <li><b>//</b> A reference name beginning with a double // indicating
	/// that it is a fully qualified reference.</li>
	/// </ul>
	/// <ul>
	/// <li><b>no / at beginning</b> A reference name that does not begin with
	/// either a / or a // is a relative reference</li>
	/// </ul>.
	/// <ul>
	/// <li><b>(reference name)</b> A reference name that begins with a ( and ends with a )
	/// is a reference relative to the root node that contains the summary values since this is an
	/// implicit reference to summary values in the topmost node.</li>
	/// </ul>
	/// <ul>
	/// <li><b>(all)</b> A reference name that begins with a ( and ends with a ) and contains the 
	/// text all within the parentheses 
	/// is a reference relative to the root node that contains all values in all legs and is only valid
	/// as a base for a summary formula.</li>
	/// </ul>
	/// <p>A reference name, however, is not required to be fully qualified, relative to the root node,
	/// or relative to the node in which it resides. The name may also specify a scope qualification that
	/// defines the scope in which to resolve the reference and a scope specifier that defines a set of
	/// values from the resolved scope. The name specifier may also be escaped so that spaces are
	/// retained in reference names. The name specifier format is:</p>
	/// <ul>
	/// <li><b>(scope qualification)+scope specifier</b> A scope qualification is of the form (name=value)
	/// where value can be represented with or without quotes, i.e. two value names:
	/// (Value1 = " Value 1 ") and (Value2 = " Value 2 "). The scope specifier 
	/// can be (all) or a single index value, either absolute or relative. The index is an integer value
	/// that may be preceded by a + sign which indicates an index relative to the current node, i.e. (+1)
	/// means the next node at the current level in the hierarchy and (-1) means the previous node at the current
	/// level in the hierarchy. An index of the form (#) where # is an integer value is an absolute index from the
	/// begining of the list of sibling nodes at the current hierarchy level. Therefore, the name
	/// ((Value1 = " Value 1 ") + (all)) evaluates to all nodes where Value1 = " Value 1 " and the name
	/// ((Value2 = " Value 2 ") + (-1)) evaluates to the previous node where Value2 = " Value 2 ". Note that
	/// the trailing blanks in the names of Value1 and Value2 are significant.</li>
	/// </ul>
	/// </p>
	/// </remarks>
	public class RefParser : IEnumerable
	{
		/// <summary>
		/// RefFullyQualifiedString - a constant containting the fully qualified reference identifier string.
		/// </summary>
		public const string RefFullyQualifiedString = "//"; // fully qualified reference

		/// <summary>
		/// RefSeperator - a constant containting the reference seperator.
		/// </summary>
		public const char RefSeperator = '/'; // reference seperator

		/// <summary>
		/// RefSeperatorString - A constant containing the string representation of the reference seperator.
		/// </summary>
		public const string RefSeperatorString = "/"; // reference seperator

		/// <summary>
		/// RefBeginScope - A constant containing the beginning reference scope identifier.
		/// </summary>
		public const char RefBeginScope = '('; // beginning reference scope
 
		/// <summary>
		/// RefEndScope - A constant containing the ending reference scope identifier.
		/// </summary>
		public const char RefEndScope = ')'; // ending reference scope

		/// <summary>
		/// RangeSeparator - A constant containing the character that separates a range of tuples.
		/// </summary>
		public const string RangeSeparator = ":"; // reference separator

		/// <summary>
		/// RangeSeparatorWithSpaces - Range separator with space on each side.
		/// </summary>
		public const string RangeSeparatorWithSpaces = " : "; // reference separator with spaces

		/// <summary>
		/// EscapeCharacter - A constant containing the escape character.
		/// </summary>
		public const char EscapeCharacter      = '\\';       // escape character

		/// <summary>
		/// QuotesCharacter - A constant containing the quotes character.
		/// </summary>
		public const char QuotesCharacter      = '\"';       // quotes character

		/// <summary>
		/// NameValuePairSeparatorCharacter - A constant containing the name value pair separator character.
		/// </summary>
		public const char NameValuePairSeparatorCharacter = ',';

		/// <summary>
		/// NameValueSeparatorCharacter - A constant containing the name value separator character.
		/// </summary>
		public const char NameValueSeparatorCharacter     = '=';

		/// <summary>
		/// SPECIAL_CHARACTERS - A constant containing a list of the characters that intrisically need escaping because they are special.
		/// </summary>
		private static string SPECIAL_CHARACTERS = new string (new char [] { RefBeginScope, RefEndScope, RefSeperator, EscapeCharacter, QuotesCharacter, NameValuePairSeparatorCharacter, NameValueSeparatorCharacter, '[', ']' });

		/// <summary>
		/// SPECIAL_CHARACTERS_WITHIN_QUOTES - A constant containing a list of characters that need escaping within quotes.
		/// </summary>
		private static string SPECIAL_CHARACTERS_WITHIN_QUOTES = new string (new char [] { EscapeCharacter, QuotesCharacter });

		/// <summary>
		/// Contains a bit mask representing the value of the special characters.
		/// </summary>
		/// <remarks>
		/// Each time we parse, we need to scan the text for special characters and make sure we escape them.
		/// This is just a performance optimization so that, for a majority of the strings, we don't need to even check.
		/// </remarks>
		private static readonly long mask_specialCharacters;

		/// <summary>
		/// Contains a bit mask representing the value of characters that need escaping within quotes.
		/// </summary>
		/// <remarks>
		/// Each time we parse, we need to scan the text for special characters and make sure we escape them.
		/// This is just a performance optimization so that, for a majority of the strings, we don't need to even check.
		/// </remarks>
		private static readonly long mask_specialCharactersWithinQuotes;

		/// <summary>
		/// Enumerates the state of the parse of an object name reference.
		/// </summary>
		[Flags()]
		private enum	State {
			/// <summary>
			/// Set when a tuple is being processed.
			/// </summary>
			Tuple=1,         // tuple being processed
			/// <summary>
			/// Set when a tuple is being processed.
			/// </summary>
			TupleEnded=2,    // tuple ended
			/// <summary>
			/// Set when an escape character has been encountered.
			/// </summary>
			Escape=4,        // escape character
			/// <summary>
			/// True when parsing parenthetical scope
			/// </summary>
			Scope=8,         // processing scope information
			/// <summary>
			/// True when parsing s space qualified value.
			/// </summary>
			QuotedString=16
		}

		/// <summary>
		/// Enumerates the state of the scope parse.
		/// </summary>
		[Flags()]
		private enum ScopeParseState
		{
			/// <summary>
			/// Marks the initial state of the parse.
			/// </summary>
			Initial=0,

			/// <summary>
			/// Set when the parser encounters an escape character.
			/// </summary>
			Escape=0x1,

			/// <summary>
			/// Set when the parser has encountered a character that should go into a column name.
			/// </summary>
			Column=0x2,

			/// <summary>
			/// Set when the parser has encountered a character that should go into a value.
			/// </summary>
			Value=0x4,

			/// <summary>
			/// Set when the parser is inside an unescaped pair of quotes.
			/// </summary>
			Quote=0x8
		}

		/// <summary>
		/// A bit field consisting of RefParserFlags.
		/// </summary>
		[Flags()]
		private enum RefParserFlags
		{
			FullyQualified=1, // reference is fully qualified "//"
			Root=2,           // reference is relative to root "/"
			HasRelativeIndex=4, // reference contains a relative index
			HasSummaryScope=8, // reference contains a summary scope
			HasAbsoluteIndex=16, // reference contains an absolute index
			HasScopeAll=32 // reference contains an all scope
		}

		/// <summary>
		/// A collection of RefTuple objects that define the current reference.
		/// </summary>
		ArrayList	tuples = new ArrayList();    // the list of tuples

		/// <summary>
		/// A combination of RefParserFlags bit fields.
		/// </summary>
		RefParserFlags	flags = 0;    // flags for reference

		/// <summary>
		/// This class is used to store the name value pairs that come from parsing a scope.
		/// </summary>
		public class NameValuePair
		{
			/// <summary>
			/// This is used to bind user-defined data to a NameValuePair object.
			/// </summary>
			private object tag = null;

			/// <summary>
			/// This is a required element of a NameValuePair object.  The name is case insensitive.&nbsp; They may not contain
			/// any unescaped spaces at the beginning or end.
			/// </summary>
			private string name = null;

			/// <summary>
			/// This is a required element of a NameValuePair object.  The value is case insensitive and and may not begin
			/// and end with any unescaped spaces.
			/// </summary>
			private string value = null;

			/// <summary>
			/// Constructor
			/// </summary>
			/// <param name="name">Name</param>
			/// <param name="value">Value</param>
			public NameValuePair (string name, string value)
			{
				this.name  = name;
				this.value = value;
			}

			/// <summary>
			/// Returns the name.
			/// </summary>
			public string Name
			{
				get
				{
					return this.name;
				}
			}

			/// <summary>
			/// Returns the value.
			/// </summary>
			public string Value
			{
				get
				{
					return this.value;
				}
			}

			/// <summary>
			/// Gets or sets the user-defined data that is associated with this NameValuePair object.
			/// </summary>
			public object Tag
			{
				get
				{
					return this.tag;
				}
				set
				{
					this.tag = value;
				}
			}
		}

		#region RefParser(...) constructors and TupleCount, LastTuple, and NextToLastTuple propreties

		/// <summary>
		/// Static constructor; computes the special character masks.
		/// </summary>
		static RefParser()
		{
			// The mask is the product of the special character codes, so any character whose code
			// divides it is a candidate; starting at 1 keeps the first multiply exact.
			mask_specialCharacters = 1;
			mask_specialCharactersWithinQuotes = 1;

			// multiply the character codes together; if the product overflows the mask is disabled
			foreach (char c in SPECIAL_CHARACTERS)
			{
				long product = mask_specialCharacters * c;

				// A product that does not grow means the long wrapped; the mask is then set to 0,
				// and 0 % c is 0 for every c, so each character falls through to the IndexOf
				// check.
				if (product > mask_specialCharacters)
				{
					mask_specialCharacters = product;
				}
				else
				{
					mask_specialCharacters = 0;
					break;
				}
			}

			foreach (char c in SPECIAL_CHARACTERS_WITHIN_QUOTES)
			{
				long product = mask_specialCharactersWithinQuotes * c;

				if (product > mask_specialCharactersWithinQuotes)
				{
					mask_specialCharactersWithinQuotes = product;
				}
				else
				{
					mask_specialCharactersWithinQuotes = 0;
					break;
				}
			}
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		public RefParser()
		{
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		///<param name="refName">Reference name.</param>
		public RefParser(string refName)
		{
			// A parse error throws, so a RefParser made from a string always holds at least one
			// tuple.
			string parseError = this.ParseReference(refName);

			if (parseError != null)
			{
				throw new UltraCalcException(parseError);
			}
		}

		/// <summary>
		/// Copy-Constructor.
		/// </summary>
		/// <param name="rp">Another RefParser object.</param>
		public RefParser(RefParser rp)
		{
			// Each tuple is copied, so merges and marking on the copy do not touch the source's
			// tuples.
			this.flags = rp.flags;
			foreach (RefTuple tuple in rp)
			{
				this.tuples.Add(new RefTuple(tuple));
			}
		}

		/// <summary>
		/// Returns the number of tuples in the reference list.
		/// </summary>
		public int TupleCount
		{
			get
			{
				return this.tuples.Count;
			}
		}

		/// <summary>
		/// Returns a RefTuple from the specified position in the reference list.
		/// </summary>
		public RefTuple this[int index]
		{
			get
			{
				return (RefTuple)this.tuples[index];
			}
		}

		/// <summary>
		/// Returns the last RefTuple in the reference list.
		/// </summary>
		public RefTuple LastTuple
		{
			get
			{
				int count = this.tuples.Count;
				// Null on an empty list, so this can be called before any parse or merge.
				return (count > 0 ? (RefTuple)this.tuples[count - 1] : null);
			}
		}

		/// <summary>
		/// Returns the next to last RefTuple in the reference list.
		/// </summary>
		public RefTuple NextToLastTuple
		{
			get
			{
				return ((this.tuples.Count > 1) ? (RefTuple)this.tuples[this.tuples.Count - 2] : null);
			}
		}
		#endregion RefParser(...) constructors and TupleCount, LastTuple, and NextToLastTuple propreties

		#region RefParserFlags(...) properties

		/// <summary>
		/// Returns true if this object represents a fully qualified reference.
		/// </summary>
		public bool IsFullyQualified
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.FullyQualified);
			}
		}

		/// <summary>
		/// Returns true if this object represents a root reference.
		/// </summary>
		public bool IsRoot
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.Root);
			}
		}

		/// <summary>
		/// Returns true if this object represents a relative reference.
		/// </summary>
		public bool IsRelative
		{
			get
			{
				return ( ! this.IsRoot)
					&& ( ! this.IsFullyQualified);
			}
		}

		/// <summary>
		/// Returns true if this object represents a reference with a relative index.
		/// </summary>
		public bool HasRelativeIndex
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.HasRelativeIndex);
			}
		}

		/// <summary>
		/// Returns true if this object represents a reference with an all scope identifier.
		/// </summary>
		public bool HasScopeAll
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.HasScopeAll);
			}
		}

		/// <summary>
		/// Returns true if this object represents a reference with an absolute index.
		/// </summary>
		public bool HasAbsoluteIndex
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.HasAbsoluteIndex);
			}
		}

		/// <summary>
		/// Returns true if this object represents a reference with a summary scope.
		/// </summary>
		public bool HasSummaryScope
		{
			get
			{
				return 0 != ((int)this.flags & (int)RefParserFlags.HasSummaryScope);
			}
		}
		#endregion RefParserFlags(...) properties

		/// <summary>
		/// Sets a flag value.
		/// </summary>
		/// <param name="flag">A RefParserFlag that should be changed.</param>
		/// <param name="value">The value for the flag.</param>
		private void SetFlag(RefParserFlags flag, bool value)
		{
			if (value)
			{
				this.flags = this.flags | flag;
			}
			else
			{
				this.flags = this.flags & (~flag);
			}
		}

		/// <summary>
		/// Marks the reference indices.
		/// </summary>
		private void MarkIndices()
		{
			// The flags are rebuilt from scratch each time, so a tuple removed or replaced by a
			// merge never leaves a stale flag behind.
			this.tuples.TrimToSize();

			#region MarkIndices()
			this.flags &= ~(RefParserFlags.HasAbsoluteIndex | RefParserFlags.HasRelativeIndex | RefParserFlags.HasScopeAll | RefParserFlags.HasSummaryScope);

			if (this.tuples.Count > 0)
			{
				// loop through tuples marking first RelativeIndex and Index
				foreach(RefTuple tuple in this.tuples)
				{
					if (tuple.Scope == RefTuple.RefScope.RelativeIndex)
					{
						// we have found a relative index
						this.flags = this.flags | RefParserFlags.HasRelativeIndex;
					}
					if (tuple.Scope == RefTuple.RefScope.All)
					{
						// we have found an all scope
						this.flags = this.flags | RefParserFlags.HasRelativeIndex | RefParserFlags.HasScopeAll;
					}
					if (tuple.Scope == RefTuple.RefScope.Index)
					{
						// we have found an absolute index
						this.flags = this.flags | RefParserFlags.HasAbsoluteIndex;
					}

					// The loop can stop early once all three flags are found, since no later tuple
					// can add to them.
					if (this.HasRelativeIndex && this.HasAbsoluteIndex && this.HasScopeAll)
					{
						break;
					}
				}
				
				// set last tuple flag
				((RefTuple)this.tuples[this.tuples.Count - 1]).Last = true;

				// set next to last tuple flag (if we have 2 or more tuples)
				if (this.tuples.Count > 1)
				{
					((RefTuple)this.tuples[this.tuples.Count - 2]).NextToLast = true;
				}

				// set summary scope if this reference contains one
				if (((RefTuple)this.tuples[this.tuples.Count - 1]).Scope == RefTuple.RefScope.SummaryValue)
				{
					this.flags = this.flags | RefParserFlags.HasSummaryScope;
				}
			}
			#endregion MarkIndices()
		}

		#region MarkRelativeIndices

		/// <summary>
		/// Marks the relative indices.
		/// </summary>
		/// <param name="targetRP">The target reference parser.</param>
		/// <param name="forceLastTuple">Flag indicatiing whether to force the setting of the last tuple.</param>
		public virtual void MarkRelativeIndices (RefParser targetRP, bool forceLastTuple)
		{
			int tupleCount       = this.TupleCount;
			int       tupleIndex = 0;
			int targetTupleCount = targetRP.TupleCount;
			int       targetTupleIndex = 0;

			// treat this and BaseRP as begining with absolute tupple 
			// and reference tuple as beginning with relative tupple
			if (this.IsFullyQualified != targetRP.IsFullyQualified)
			{
				if (this.IsFullyQualified)
				{
					// this is absolute so skip tuple
					tupleIndex++;
				}
				if (targetRP.IsFullyQualified)
				{
					// targetRP is absolute so skip tuple
					targetTupleIndex++;
				}
			}

			// find min tuple count
			while ( (tupleIndex < tupleCount) && (targetTupleIndex < targetTupleCount) )
			{
				RefTuple tuple       = this      [tupleIndex];
				RefTuple targetTuple = targetRP[targetTupleIndex];

				// do not compare tupples of different types (identifier v. scope)
				if (tuple.Type == targetTuple.Type)
				{
					if (tuple.Type == RefTuple.RefType.Identifier)
					{
						// do identifiers match (case insensitive)
						if (tuple.IsSameIdentifier(targetTuple))
						{
							// next to last tuple
							if (tuple.NextToLast)
							{
								// with a RelativeIndex, All, or Index scope identitier that is not last
								// that means last tuple qualifies
								if (this.LastTuple.Scope == RefTuple.RefScope.RelativeIndex
									|| this.LastTuple.Scope == RefTuple.RefScope.All
									|| RefTuple.RefScope.Index == this.LastTuple.Scope)
								{
									// mark ommited trailing QuoteField
									targetTuple.Marked = true;
								}
							}
						
							// this tuple is marked so qualify next tuple
							if (tuple.Scope == RefTuple.RefScope.RelativeIndex
								|| tuple.Scope == RefTuple.RefScope.All
								|| RefTuple.RefScope.Index == tuple.Scope)
							{
								// mark next tuple
								targetTuple.Marked = true;
							}
						}
						// we have idetifiers that do not match
						else if ((tuple.Last || targetTuple.Last) 
							&& tuple.Scope != RefTuple.RefScope.SummaryValue)
						{
							//  target tuple may match but we'll let it go here
							if (targetTuple.Scope == RefTuple.RefScope.SummaryValue)
							{
								// match for sure, no doubts - keep the target tuple
								return;
							}
							// any tuple that is a relative index, all, or an absolute index marks all to match
							// except for the last tuple, in which case it must mark all to match
							if (forceLastTuple == false
								&& tuple.Scope != RefTuple.RefScope.RelativeIndex
								&& tuple.Scope != RefTuple.RefScope.All
								&& RefTuple.RefScope.Index != tuple.Scope)
							{
								// don't evaluate tuples - no match - mismatch - done
								break;
							}
							// scope matches so keep the target tuple
							targetTuple.Marked = true;
							return;
						}
						else
						{
							// identifiers differ before the last tuple - done
							break;
						}
					}
				}
				else
				{
					// different types - done
					break;
				}

				tupleIndex++;
				targetTupleIndex++;
			}
		}
		#endregion MarkRelativeIndices

		#region BuildReference

		/// <summary>
		/// Build a complete reference.
		/// </summary>
		/// <remarks>
		/// This builds a complete reference for a cell that is a relative.
		/// Given the base reference of the cell that a relative reference occurs in, the base reference is used
		/// for the tuples that do not exist in the relative parsed reference.
		/// This method assumes that the relative parsed reference is in fact a true relative (isRelative = true);
		/// </remarks>
		/// <param name="baseRP">The reference of the cell that the relative reference occurs in.</param>
		/// <param name="mergeRP">The parsed relative reference.</param>
		public void BuildReference(RefParser baseRP, RefParser mergeRP)
		{
			// we are fully qualified if baseRP is fully qualified
			this.SetFlag(RefParserFlags.FullyQualified, baseRP.IsFullyQualified);

			// we are root if baseRP is root - irrelavant either way since we should never be fully qualified and root
			this.SetFlag(RefParserFlags.Root, baseRP.IsRoot);

			// you must mark indices on the master
			if (baseRP.IsRelative)
			{
				throw new UltraCalcException(SR.GetString("Error_RP_MergeRelativeBase"));
			}

			// the merge parser must be relative
			if (mergeRP.IsFullyQualified)
			{
				throw new UltraCalcException(SR.GetString("Error_RP_MergeRelativeBase"));
			}

			// The base's last tuple is always dropped, to be replaced by the relative tail. Each
			// leading tuple of type Unitialized in the merge removes one more base tuple;
			// ExplicitThis tuples are skipped without moving up a level.
			int baseRPTupleCount = baseRP.TupleCount - 1;
			int mergeRPTupleCount = mergeRP.TupleCount;

            // this is the number of leading non-identifier tuples in the merge reference
            // that are skipped when the merge tuples are gathered
            int numStartingTuples = 0;

			// A root merge reference keeps only the base's first tuple and then appends its own
			// tuples in full.
			if (!mergeRP.IsRoot)
			{
				// gather starting unmerged tuples from target
				for (int k = 0; k < mergeRPTupleCount; k++)
				{
					// until we get number identifier stop
					if (mergeRP[k].Type == RefTuple.RefType.Identifier)
					{
						break;
					}
					if (mergeRP[k].Type == RefTuple.RefType.Unitialized)
					{
						baseRPTupleCount--;
                        numStartingTuples++;
					}
					if (mergeRP[k].Type == RefTuple.RefType.ExplicitThis)
					{
                        numStartingTuples++;
                    }
				}
			}
			else
			{
				// Forcing 1 assumes the base has at least one tuple; an empty base would throw on
				// baseRP[0].
				baseRPTupleCount = 1;
			}

			// gather unmerged tuples from master
			for (int i = 0; i < baseRPTupleCount; i++)
			{
				this.tuples.Add(new RefTuple(baseRP[i]));
			}

			// gather unmerged tuples from target
			for (int j = numStartingTuples; j < mergeRPTupleCount; j++)
			{
				this.tuples.Add(new RefTuple(mergeRP[j]));
			}

			this.MarkIndices();
			// success
		}
		#endregion BuildReference

        #region Merge

		/// <summary>
		/// Merge two reference strings.
		/// </summary>
		/// <remarks>
		/// This method merges a base reference and another reference.
		/// The difference between the other reference and the base reference is the respect marked parameter.
		/// This tells the merge to create a marked reference from the other reference.
		/// For example, merging (our formula reference) with (our cell's reference) will yield just that.
		/// However, when this is done with respect marked specified as true, the result is (our cell's reference += our formula reference).
		/// This is used for local references to subcells.
		/// Both references are expected to be non-relative.
		/// </remarks>
		/// <param name="baseRP">The parsed reference of the cell that the formula resides in.</param>
		/// <param name="mergeRP">The parsed local reference to merge (part of the formula).</param>
		/// <param name="respectMarked">A boolean value telling the merge whether to treat the other reference as a marked reference.</param>
		public void Merge (RefParser baseRP, RefParser mergeRP, bool respectMarked)
		{
			// we are fully qualified if baseRP is fully qualified
			this.SetFlag(RefParserFlags.FullyQualified, baseRP.IsFullyQualified);

			// we are root if baseRP is root - irrelavant either way since we should never be fully qualified and root
			this.SetFlag(RefParserFlags.Root, baseRP.IsRoot);

			// you must mark indices on the master
			if (baseRP.IsRelative)
			{
				throw new UltraCalcException(SR.GetString("Error_RP_MergeRelativeBase"));
			}

			int baseRPTupleCount = baseRP.TupleCount;
			int       baseRPTupleIndex = 0;
			int mergeRPTupleCount  = mergeRP.TupleCount;
			int       mergeRPTupleIndex  = 0;
			int tupleIndex;
			int tupleCount;

			#region Find start tuples

			// add first tuple of base RP or find first tuple of merge RP in base RP
			if (baseRP.IsFullyQualified)
			{
				// don't merge absolute reference

				#region IsFullyQualified
				// do we need to merge?
				if (mergeRP.IsFullyQualified && !baseRP[baseRPTupleIndex].IsSameIdentifier(mergeRP[mergeRPTupleIndex]))
				{
					// no reason to merge
					tupleIndex = 0;
					tupleCount = mergeRP.TupleCount;
					
					while (tupleIndex < tupleCount)
					{
						this.tuples.Add(new RefTuple(mergeRP[tupleIndex]));
						tupleIndex++;
					}

					// we are fully qualified if baseRP is fully qualified
					SetFlag(RefParserFlags.Root, mergeRP.IsRoot);
					this.MarkIndices();

					// success
					return;
				}
				// skip first tuple in base if relative and absolute
				this.tuples.Add(new RefTuple(baseRP[baseRPTupleIndex]));
				baseRPTupleIndex++;
				#endregion IsFullyQualified
			}

			// skip any merge tuples before the first identifier in base
			if (mergeRP.IsFullyQualified)
			{
				// skip first tuple in target if relative and absolute
				mergeRPTupleIndex++;
			}

			// until we find a match
			while (baseRPTupleIndex < baseRPTupleCount)
			{
				RefTuple tuple = baseRP[baseRPTupleIndex];

				if (tuple.Type == RefTuple.RefType.Identifier)
				{
					// found identifier tuple
					break;
				}

				baseRPTupleIndex++;
			}

			// find point of orgin of merge
			while (mergeRPTupleIndex < mergeRPTupleCount)
			{
				RefTuple tuple = mergeRP[mergeRPTupleIndex];

				if (tuple.Type == RefTuple.RefType.Identifier)
				{
					// found identifier tuple
					break;
				}
			
				mergeRPTupleIndex++;
			}


			// if we are relative root and base is unrooted then prepend base ids to array
			if (baseRP.IsRoot && !mergeRP.IsRoot)
			{
				// This assumes the merge reference has an identifier; with none, the index is past
				// the end and the indexer throws.
				RefTuple mergeTuple = mergeRP[mergeRPTupleIndex];

				while (baseRPTupleIndex < baseRPTupleCount)
				{
					RefTuple baseTuple = baseRP[baseRPTupleIndex];			

					if ( (baseTuple.Last) 
						|| String.Compare(baseTuple.Name, mergeTuple.Name, true) == 0)
					{
						break;
					}

					tuples.Add(new RefTuple(baseTuple));
					baseRPTupleIndex++;
				}

			}
			#endregion Find starting tuples

			#region Merge
			while ( (baseRPTupleIndex < baseRPTupleCount) && (mergeRPTupleIndex < mergeRPTupleCount) )
			{
				RefTuple baseTuple  = baseRP [baseRPTupleIndex];
				RefTuple mergeTuple = mergeRP[mergeRPTupleIndex];

				#region m = Scope, B = Scope
				if (baseTuple.Type != RefTuple.RefType.Identifier && baseTuple.IsSameTuple(mergeTuple))
				{
					// we are an absolute reference and target - don't merge
					this.tuples.Add(new RefTuple(baseTuple));
					baseRPTupleIndex++;
					mergeRPTupleIndex++;
				}
				#endregion m = Scope, B = Scope
				#region m = id, B = Scope
				else if (mergeTuple.Type != RefTuple.RefType.Identifier)
				{
					// skip the scope in the merge reference
					mergeRPTupleIndex++;
				}
				#endregion m = id, B = Scope
				#region m = Id, B = id
				else if (baseTuple.Type != RefTuple.RefType.Identifier)
				{
					// we are a relative reference so add our identifier and skip tuple
					baseRPTupleIndex++;
					this.tuples.Add(new RefTuple(baseTuple));
				}
				#endregion m = Id, B = id
				#region m = id, B = id
				else if (baseTuple.IsSameIdentifier(mergeTuple))
				{
					// we are a relative reference with matching item
					// but we need to determine if the last name is marked and if marked
					// then respect the marked status of the trailing name
					bool isMarked = false;

					// With respectMarked, a Marked flag on the merge identifier, or on its
					// following last tuple, gives a plain name tuple, so the base's scope is
					// dropped and every row is taken.
					if (respectMarked)
					{
						if( ! mergeTuple.Last )
						{
							// next to last target while this is last
							RefTuple lastTuple = mergeRP[mergeRPTupleIndex + 1];

							if (lastTuple.Last)
							{
								isMarked = lastTuple.Marked;
							}
						}

						// the current tuple could be marked as well (a reference item)
						isMarked = isMarked | mergeTuple.Marked;
					}

					// target has Identifier or scope
					if (isMarked)
					{
						// merge identifer target always am marked
						this.tuples.Add(new RefTuple(mergeTuple.Name));
					}
					else if (mergeTuple.Scope == RefTuple.RefScope.Unknown)
					{
						// merge with base always am unmarked
						this.tuples.Add(new RefTuple(baseTuple));
					}
					else
					{
						// copy target
						this.tuples.Add(new RefTuple(mergeTuple));
					}

					baseRPTupleIndex++;
					mergeRPTupleIndex++;
				}
				#endregion m = id, B = id
				#region mismatch - overflow
				else
				{
					// identifiers differ - the rest of the merge reference is added below
					break;
				}
				#endregion mismatch - overflow

				// overflow m?
				if (baseRPTupleIndex >= baseRPTupleCount)
				{
					// merge was overflowed - fall out now
					break;;
				}
			
				// stop matching
				if (mergeRPTupleIndex >= mergeRPTupleCount)
				{
					// merge overflowed
					break;
				}
			}

			// overflow into scope only merge
			while (mergeRPTupleIndex < mergeRPTupleCount)
			{
				RefTuple mergeTuple = mergeRP[mergeRPTupleIndex];
				if (mergeTuple.Type != RefTuple.RefType.Identifier)
				{
					// skip scope
					mergeRPTupleIndex++;
				}
				else
				{
					// add the new identifier tuple
					this.tuples.Add(new RefTuple(mergeTuple));
					mergeRPTupleIndex++;
				}
			}

			#endregion Merge

			this.MarkIndices();
			// success
		}
		#endregion Merge

        #region ParseName and Related Statics

		/// <summary>
		/// Returns an escaped representation of the specified string passed in.
		/// </summary>
		/// <remarks>
		/// This method accepts a string and escapes all characters in the string that need escaping.
		/// </remarks>
		/// <param name="text">The string to evaluate.</param>
		/// <param name="withinQuotes">Specifies whether the string was found inside quotes.
		/// Things like forward slashes need not be escaped if they are inside quotes.</param>
		/// <returns>An escaped representation of the specified string.</returns>
		public static string EscapeString (string text, bool withinQuotes)
		{
			StringBuilder sb = null;

			for(int i=0; i < text.Length; i++)
			{
				char c = text[i];

				// Leading and trailing whitespace is escaped outside quotes, because the parser
				// trims unescaped spaces at both ends. For " a" the result is "\ a"; inside quotes
				// spaces are kept as they stand.
				if(RefParser.DoesCharNeedEscaping(c, withinQuotes) ||
					(i == 0 || i+1 == text.Length) && (!withinQuotes && Char.IsWhiteSpace(c)))
				{
					// The builder is created lazily at the first character that needs escaping and
					// seeded with the i characters before it; the capacity 2 * Length - i covers
					// the case where every remaining character is escaped.
					if(sb == null)
						sb = new StringBuilder(text, 0, i, 2 * text.Length - i);
					
					sb.Append( (char)RefParser.EscapeCharacter ).Append(c);
				}
				else if(sb != null)
					sb.Append(c);
			}
			
			// When nothing needed escaping the same string instance is returned, with no copy.
			return sb != null ? sb.ToString() : text;
		}

		/// <summary>
		/// Allows you to determine if a specified character within a reference need to be escaped.
		/// </summary>
		/// <remarks>
		/// This method accepts a character and specifies whether that character needs to be escaped within a reference or not.
		/// </remarks>
		/// <param name="c">The character to evaluate.</param>
		/// <param name="withinQuotes">Specifies whether the string was found inside quotes.
		/// Things like forward slashes need not be escaped if they are inside quotes.</param>
		/// <returns>True if the character needs to be escaped; otherwise false.</returns>
		internal static bool DoesCharNeedEscaping(char c, bool withinQuotes)
		{
			if (!withinQuotes)
			{
				return DoesCharNeedEscaping(c);
			}
			else
			{
				return DoesCharNeedEscapingWithinQuotes(c);
			}
		}

		/// <summary>
		/// Allows you to determine if a specified character within a reference need to be escaped.
		/// </summary>
		/// <remarks>
		/// This method accepts a character and specifies whether that character needs to be escaped within a reference or not.
		/// </remarks>
		/// <param name="c">The character to evaluate.</param>
		/// <returns>True if the character needs to be escaped; otherwise false.</returns>
		internal static bool DoesCharNeedEscaping(char c)
		{
			// The modulo test is only a quick filter: a code that divides the product is not
			// always in the list, so IndexOf confirms it. A nonzero remainder rejects the
			// character without scanning the string.
			return (0 == mask_specialCharacters % c && -1 != SPECIAL_CHARACTERS.IndexOf(c));
		}

		internal static bool DoesCharNeedEscapingWithinQuotes(char c)
		{
			// Same filter as above over only the backslash and quote codes; with a zero mask every
			// character goes on to IndexOf.
			return (0 == mask_specialCharactersWithinQuotes % c && -1 != SPECIAL_CHARACTERS_WITHIN_QUOTES.IndexOf(c));
		}

		/// <summary>
		/// Remove all escapes from a string.
		/// </summary>
		/// <remarks>
		/// This utility function removes all escape characters from the specified string passed in.
		/// </remarks>
		/// <param name="text">The string to evaluate.</param>
		/// <returns>A non-escaped version of the specified input string.</returns>
		public static string UnEscapeString (string text)
		{
			StringBuilder sb = null;
	
			for(int i=0; i < text.Length; i++)
			{
				char c = text[i];
	
				if( RefParser.EscapeCharacter == c )
				{
					// Capacity Length - 1 is enough because at least one escape character is
					// dropped.
					if(sb == null)
						sb = new StringBuilder(text, 0, i, text.Length - 1);

					// skip over escape character
					i++;
					
					// add the character that was escaped if in string and not just an escape
					if( i < text.Length )
					{
						sb.Append( text[i] );
					}
				}
				else if(sb != null)
				{
					// add the current character
					sb.Append(c);
				}
			}
			
			return sb != null ? sb.ToString() : text;
		}

		/// <summary>
		/// Converts the specified input text into an escaped representation.
		/// </summary>
		/// <remarks>
		/// FOR INTERNAL USE ONLY.  THIS SHOULD ONLY BE USED BY SUBCLASSES.
		/// </remarks>
		/// <param name="text">The text to evaluate.</param>
		/// <param name="withinQuotes">Specifies whether the string was found inside quotes.
		/// Things like forward slashes need not be escaped if they are inside quotes.</param>
		/// <returns>An escaped representation of the specified input string.</returns>
		public string NormalizeEscapement (string text, bool withinQuotes)
		{
			// un-escape then escape the text
			return EscapeString(UnEscapeString(text), withinQuotes);
		}

		/// <summary>
		/// Remove any unescaped space characters from a string
		/// </summary>
		/// <remarks>
		/// This internal utility function removes an spaces in a string that are not escaped.
		/// Escaped spaces are retained.  If the last character is escaped, it is removed if necessary.<BR><BR>
		/// Examples:<BR><BR>
		/// ' abc' becomes 'abc' due to an unescaped space.<BR>
		/// 'abc ' becomes 'abc' due to an unescaped space.<BR>
		/// '\ abc' remains '\ abc' since the space is escaped<BR>
		/// 'abc\ ' remains 'abc\ ' since the space is escaped<BR>
		/// '\\ abc' becomes '\\abc' since the space isn't escaped, the backslashes are escaped<BR>
		/// 'abc\\ ' becomes 'abc\\' since the space isn't escaped the backslashes are escaped<BR>
		/// ' abc\' becomes 'abc' since the trailing backslash is undone<BR>
		/// ' abc\\' remains 'abc\\' since the backslashes are specified as escaped<BR>
		/// 'abc\' remains 'abc\' since it needs to be escaped<BR></remarks>
		/// <param name="sb">The reference to a StringBuilder object that is to be modified.</param>
		internal static void TrimUnEscapedSpaces(StringBuilder sb)
		{
			int begin;
			int end;

			/// remove any preceding spaces
			for (begin = 0;
				begin < sb.Length && char.IsWhiteSpace(sb[begin]);
				begin++)
			{
			}
			// Text made only of whitespace becomes empty rather than leaving begin past end.
			if (begin == sb.Length)
			{
				sb.Length = 0;
				return;
			}
			
			/// remove any trailing spaces
			for(end = sb.Length - 1;
				end > begin && char.IsWhiteSpace(sb[end]);
				end--)
			{
			}
			/// check for escaped
			if (sb[end] == RefParser.EscapeCharacter)
			{
				/// next is an escape character
				int escapes = 1;
				for( ; end - escapes >= 0 && sb[end - escapes] == RefParser.EscapeCharacter; escapes++)
				{
					/// get count of escape characters
				}
				if( escapes % 2 == 1)
				{
					/// more escapes left over
					end++;
				}
			}

			/// remove characters
			if (1 + end < sb.Length)
			{
				sb.Remove(1 + end, sb.Length - (1 + end));
			}
			if (begin > 0)
			{
				sb.Remove(0, begin);
			}
		}

		/// <summary>
		/// Parse the specified name value pair string and return the parse results in an array of NameValuePair objects.
		/// </summary>
		/// <remarks>
		/// This method accepts a name value pair string and parses it into a NameValuePair array.
		/// If there is any errors parsing it, they will be returned via the out string parameter.
		/// Otherwise, it will return null in that parameter.  The method itself always returns the
		/// parse results if the parse succeded and null otherwise.
		/// </remarks>
		/// <param name="pairs">The text to evaluate</param>
		/// <param name="error">Reference to an error string that will be filled with any problems generated during parsing.</param>
		/// <returns>An array of NameValuePair objects if the name value pairs parse succeeded; otherwise null.</returns>
		public static NameValuePair [] ParseNameValuePairs (string pairs, out string error)
		{
			NameValuePair [] results;
			string nonNameValueScope;

			error = ParseScopeHelper (pairs, out results, out nonNameValueScope);
			return results;
		}

		/// <summary>
		/// This is an internal utility function that trims off any unescaped trailing white spaces from the input string builder.
		/// </summary>
		/// <remarks>
		/// Normally, unescaped trailing whitespace is ignored.<BR>
		/// This function trims off any trailing whitespace so that it is not inserted in the StringBuilder.
		/// </remarks>
		/// <param name="sb"></param>
		/// <param name="lastEscapedCharIndex"></param>
		internal static void TrimTrailingSpaces(StringBuilder sb, int lastEscapedCharIndex)
		{
			// Whitespace at or before lastEscapedCharIndex was escaped and counts as content, so
			// trimming stops there; -1 means nothing was escaped.
			for (int i = sb.Length - 1; i >= 0 && i > lastEscapedCharIndex; i --)
			{
				if (char.IsWhiteSpace(sb[i]) == false)
				{
					break;
				}

				sb.Remove(i, 1);
			}
		}

		/// <summary>
		/// An internal helper method that parses a scope that may or may not contain name/value pairs.
		/// </summary>
		/// <remarks>
		/// <p>
		/// If the method encounters an error, that is reported as the return value from the function call and no
		/// NameValuePair objects are filled in the out parameter that references nameValuePairs.
		/// <BR>
		/// This method will always succed in parsing a string of the form (stringOfSomeKind), because any string else that is not
		/// a name value pair will be assumed to have no name value pairs at all and all the string information as a scope.
		/// </p>
		/// </remarks>
		/// <param name="scope">The scope string to be parsed.</param>
		/// <param name="nameValuePairs">Output parameter that comes back filled with the parse results</param>
		/// <param name="nonNameValuePairScope"></param>
		/// <returns></returns>
		internal static string ParseScopeHelper(string scope, out NameValuePair[] nameValuePairs, out string nonNameValuePairScope)
		{
			nameValuePairs = null;
			nonNameValuePairScope = null;
			bool errorFound = false;
			string error = null;
			int i;
			char c;
			// The parse starts in Column state, so a name is expected first. Initial is only
			// reached after a closing quote, where only whitespace or a comma may follow.
			ScopeParseState state = ScopeParseState.Column;
			ArrayList pairs = new ArrayList(4);
			StringBuilder name = new StringBuilder();
			StringBuilder value = new StringBuilder();
			int lastEscapedCharIndex = -1;

			for (i = 0; i < scope.Length; i++)
			{
				c = scope[i];
			
				// An escaped character goes into whichever buffer is active, and its position is
				// recorded so that later trailing-space trimming keeps it.
				if (((int)ScopeParseState.Escape & (int)state) != 0)
				{
					if (((int)ScopeParseState.Column & (int)state) != 0)
					{
						// appending value always
						lastEscapedCharIndex = name.Length;
						name.Append(c);
					}
					else
					{
						// current column must be value
						lastEscapedCharIndex = value.Length;
						value.Append(c);
					}
					
					// turn of state variable
					state = state ^ ScopeParseState.Escape;
				}
				else if (RefParser.EscapeCharacter == c)
				{
					// set escape state variable
					state = state | ScopeParseState.Escape;
				}
				else if (ScopeParseState.Quote == state && RefParser.QuotesCharacter == c)
				{
					// end of quotes - immediately add name value pair and set state
					pairs.Add(new NameValuePair(name.ToString(), value.ToString()));
					name.Length = value.Length = 0;
					lastEscapedCharIndex = -1;
					state = ScopeParseState.Initial;
				}
				else if (ScopeParseState.Quote == state)
				{
					// append c to value no matter what it is
					value.Append(c);
				}
				else if (Char.IsWhiteSpace(c) 
						 && ((ScopeParseState.Column == state && 0 == name.Length) || (ScopeParseState.Value == state && 0 == value.Length) || ScopeParseState.Initial == state))
				{
					// ignore leading white space
				}
				else if (ScopeParseState.Column == state && RefParser.NameValueSeparatorCharacter == c)
				{
					if (0 == name.Length)
					{
						error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, scope, i);
						errorFound = true;
						break;
					}

					// trim off trailing spaces
					TrimTrailingSpaces(name, lastEscapedCharIndex);

					// set to value after encountering '='
					state = ScopeParseState.Value;
				}
				else if (ScopeParseState.Value == state && RefParser.QuotesCharacter == c)
				{
					if (value.Length > 0)
					{
						error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, scope, i);
						errorFound = true;
						break;
					}
					// begin quoted value
					state = ScopeParseState.Quote;
				}
				else if (ScopeParseState.Value == state && RefParser.NameValuePairSeparatorCharacter == c && value.Length > 0)
				{
					// end of name value pair

					// trim off trailing spaces
					TrimTrailingSpaces(value, lastEscapedCharIndex);
					
					// add name value pair and reset
					pairs.Add(new NameValuePair(name.ToString(), value.ToString()));
					name.Length = value.Length = 0;
					lastEscapedCharIndex = -1;
					state = ScopeParseState.Column;
				}
				else if (ScopeParseState.Initial == state && RefParser.NameValuePairSeparatorCharacter == c)
				{
					// begin a new value if there was leading white space
					state = ScopeParseState.Column;
				}
				else if (DoesCharNeedEscaping(c))
				{
					// if we reach this part of the code the states must be one of:
					// initial - white space or
					// value - value starts with =   or
					// column - below we know it is not a special character which is never part of a tuple name
					error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, scope, i);
					errorFound = true;
					break;
				}
				else
				{
					// retain text as scope only
					if (ScopeParseState.Column == state)
					{
						name.Append(c);
					}
					else if (ScopeParseState.Value == state)
					{
						value.Append(c);
					}
					else
					{
						error = SR.GetString("Error_RT_InvalidScope", scope);
						errorFound = true;
						break;
					}
				}
			}
			// After the loop, an unquoted last pair is closed at end of input. Any other
			// unfinished state is an error: a dangling escape, an open quote, or a name with no
			// "=".
			if (errorFound == false)
			{
				// trim off trailing spaces
				TrimTrailingSpaces(value, lastEscapedCharIndex);

				// complete final state parse
				if( i >= scope.Length && ScopeParseState.Value == state && name.Length > 0 && value.Length > 0 )
				{
					// end of name value pair
					pairs.Add(new NameValuePair(name.ToString(), value.ToString()));
				}
				else if( i < scope.Length || (ScopeParseState.Initial != state) )
				{
					errorFound = true;
					// An exact compare: a dangling escape is reported only when no Column or Value
					// bit is set along with it.
					if( ScopeParseState.Escape == state )
						error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter",  scope[scope.Length - 1], scope, scope.Length - 1);
					else if( ScopeParseState.Quote == state )
						error = SR.GetString("Error_RP_MissingEndQuotes", scope);
					else
						error = SR.GetString("Error_RT_InvalidScope", scope);
				}
			}

			// When no pair was parsed, the whole scope is parsed again as one plain value, such as
			// "all", "+1" or a quoted name. A first-pass error is replaced when this second parse
			// reaches the end of the input.
			if(pairs.Count <= 0)
			{
				// no pairs found so must be just a scope
				value.Length = 0;

				// R(My Scope( My Scope2)) is non-matching leading "(My Scope"
				// R("My Scope"  My Scope2) is fine
				state              = ScopeParseState.Value;
				i                  = 0;
				lastEscapedCharIndex = -1;

				while ( i < scope.Length )
				{
					c = scope[i];

					// The second parse has its own state machine: Value while collecting text,
					// Quote inside quotes, and Initial after the closing quote, where only
					// whitespace may follow.
					if(((int)ScopeParseState.Escape & (int)state) != 0)
					{
						// appending to value always in this case
						lastEscapedCharIndex = value.Length;
						value.Append(c);

						// set new state
						state = state ^ ScopeParseState.Escape;
					}
					else if (RefParser.EscapeCharacter == c)
					{
						// set new state
						state = state | ScopeParseState.Escape;
					}
					else if (RefParser.QuotesCharacter == c && ScopeParseState.Quote == state)
					{
						// finished
						state = ScopeParseState.Initial;
					}
					else if ((RefParser.QuotesCharacter == c && ScopeParseState.Value == state))
					{
						// signal error - paren "my" scope?
						if( value.Length > 0 )
						{
							error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, scope, i);
							break;
						}

						// set new state
						state = ScopeParseState.Quote;
					}
					else if (ScopeParseState.Initial != state)
					{
						if (ScopeParseState.Value == state 
							&& value.Length == 0 && Char.IsWhiteSpace(c))
						{
							// ignore leading white space
						}
						else
						{
							// Inside quotes special characters are taken literally; outside quotes
							// they must be escaped.
							if (ScopeParseState.Quote != state 
								&& DoesCharNeedEscaping(c))
							{
								error = SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, scope, i);
								errorFound = true;
								break;
							}

							value.Append(c);
						}
					}
					else if (!Char.IsWhiteSpace(c))
					{
						error = SR.GetString("Error_RT_InvalidScope_CharactersAfterClosingQuotes", scope, i);
						break;
					}

					// bump index plus
					i++;
				}

				// see if we succeeded the parse above
				if (i >= scope.Length)
				{
					// trim off trailing spaces
					TrimTrailingSpaces(value, lastEscapedCharIndex);

					nonNameValuePairScope = value.ToString();
					error = null;
				}
			}
			else if (!errorFound)
			{
				// return array as output variable
				nameValuePairs = (NameValuePair [])pairs.ToArray (typeof (NameValuePair));
			}
			
			// return the error results of the above test
			return error;
		}
		#endregion ParseName and Related Statics

		#region ParseReference (name parsing) function

		/// <summary>
		/// This internal method parses the reference string passed in into tuples.
		/// </summary>
		/// <remarks>
		/// This function is called by the constructor that accepts a reference name.
		/// </remarks>
		/// <param name="refName">The text to parse.</param>
		/// <returns>A string containing any parse error message or null if the parse succeded.</returns>
		private string ParseReference(string refName)
		{
			int		position, end;
			char	c;
			State	state;


			// A null name is reported as an error string and never throws here; the string
			// constructor turns any error into an UltraCalcException.
			if (refName == null)
			{
				return SR.GetString("Error_RT_NullRefName");
			}

			// check for prefix
			if (refName.StartsWith(RefParser.RefFullyQualifiedString))
			{
				// fully qualified reference
				this.flags = this.flags | RefParserFlags.FullyQualified | RefParserFlags.Root;
				end = RefParser.RefFullyQualifiedString.Length;
			}
			else 
			{
				if (0 < refName.Length && RefParser.RefSeperator == refName[0])
				{
					// root relative reference
					this.flags = this.flags & (~RefParserFlags.FullyQualified);
					this.flags = this.flags | RefParserFlags.Root;
					end = 1;
				}
				else
				{
					// relative reference
					this.flags = this.flags & (~RefParserFlags.FullyQualified) & (~RefParserFlags.Root);
					end = 0;
				}
			}

			// reset tuple list
			this.tuples.Clear();

			// 
			// read in a tuple in each loop
			//
			state    = State.Tuple;
			StringBuilder sb = new StringBuilder();
			while (end < refName.Length)
			{
				c = refName[end];
				#region escape character
				if (((int)State.Escape & (int)state) != 0)
				{
					// escaped character
					sb.Append(c);

					// clear escape
					state = state ^ State.Escape;
				}
				else if (RefParser.EscapeCharacter == c)
				{
					// set escape
					state = state | State.Escape;
					sb.Append(c);
				}
				#endregion escape character
				#region qouted character
				else if (((int)State.QuotedString & (int)state) != 0 && RefParser.QuotesCharacter == c)
				{
					// end of quotes

					sb.Append(c);

					// set escape
					state = state ^ State.QuotedString;
				}
				else if (((int)State.QuotedString & (int)state) != 0)
				{
					// within quotes
					sb.Append(c);
				}
				#endregion qouted character
				#region / in Tuple or TupleEnde
				else if ((RefParser.RefSeperatorString[0] == c) && (State.TupleEnded == state))
				{
					// seperator found after tuple
					state = State.Tuple;
				}
				else if ((RefParser.RefSeperatorString[0] == c) && (State.Tuple == state))
				{
					// An empty segment, as in "a//b" or a "/" just after the prefix, is rejected
					// with its position.
					if (0 == sb.Length)
					{
						return(SR.GetString("Error_RP_EmptyElement", refName, end));
					}
					// seperator after stuff
					this.tuples.Add(new RefTuple(sb.ToString()));
					sb.Length = 0;
				}
				#endregion / in Tuple or TupleEnde##
				#region begin quote
				else if (RefParser.RefBeginScope == c && (State.Tuple == state))
				{
					if (0 == sb.Length)
					{
						return(SR.GetString("Error_RP_EmptyElement", refName, end));
					}

					// record the begin scope
					sb.Append(c);

					// in a scoped section
					state = state | State.Scope;
				}

				else if (RefParser.RefEndScope == c && (State.Scope == (state & State.Scope)))
				{
					// tuple from begin scope to here
					sb.Append(c);

					this.tuples.Add(new RefTuple(sb.ToString()));
					sb.Length = 0;

					// clear bit fields
					state = state ^ (State.Tuple | State.Scope);

					// set ender
					state = state | State.TupleEnded;
				}
				else if (RefParser.QuotesCharacter == c && (State.Scope == (state & State.Scope)))
				{
					// in a scoped section begin quote
					sb.Append(c);

					// in quoted section
					state = state | State.QuotedString;
				}
				#endregion begin quote
				#region catchall
				else
				{
					// Outside a scope an unescaped special character is an error; inside a scope
					// it is kept in the text for the tuple's own scope parse.
					if(0 == ((int)State.Scope & (int)state))
					{
						if(DoesCharNeedEscaping(c))
						{
							return SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", c, refName, end);
						}
					}

					// in tuple
					sb.Append(c);
				}
				#endregion catchall

				// next character
				end++;
			}

			// A trailing lone backslash is reported at the last character.
			if((State.Escape & state) != 0)
			{
				// forced error - we are supposed to be reading escaped character
				return SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter",  refName[refName.Length - 1], refName, refName.Length - 1);
			}

			#region load last element if appropriate
			// A name ending in ")" is in TupleEnded state with an empty buffer, and nothing more
			// is added here. A trailing "/" leaves Tuple state with an empty buffer and is
			// reported as an empty element.
			if (State.Tuple == state)
			{
				// part after last /
				if (sb.Length == 0)
				{
					if (this.tuples.Count > 0)
					{
						return(SR.GetString("Error_RP_EmptyElement", refName, end));
					}
					return(SR.GetString("Error_RP_EmptyReference", refName));
				}
				else
				{
					// load last element
					this.tuples.Add(new RefTuple(sb.ToString()));
					sb.Length = 0;
				}
			}
			else
			{
				// leftover stuff means errors - we're still scoping
				if (sb.Length > 0)
				{
					// mismatched paren errors
					if ((State.QuotedString & state) != 0)
					{
						return (SR.GetString("Error_RP_MissingEndQuotes", refName));
					}
					if ((State.Scope & state) != 0)
					{
						return(SR.GetString("Error_RP_MissingCloseParenthesis", refName));
					}
				}					
			}
			#endregion load last element if appropriate

			// mark special tuple indices for quick lookup
			this.MarkIndices();

			// stop executing and signal that we are parsed
			return null;
		}
		#endregion ParseReference (name parsing) function

		#region Contains function

		/// <summary>
		/// Determine if the referenced object contains the input reference.
		/// </summary>
		/// <remarks>
		/// This method tests to see if the object represented by the base RefParser object contains the
		/// object represented by the input RefParser object.<BR>
		/// For example, ' ("a=1", "b=2", "c=3", ("all")) contains ( "a=1", "b=2" )'.
		/// </remarks>
		/// <param name="inputParsed">The RefParser object containing the reference to another cell that you are testing against.</param>
		/// <returns>True if the reference contains the input parsed reference.</returns>
		public bool Contains(RefParser inputParsed)
		{
			// A longer base can never contain a shorter input. Equal or longer inputs are compared
			// tuple by tuple only as far as the base reaches, so a base prefix contains any deeper
			// path under it.
			if (inputParsed.TupleCount < this.TupleCount)
			{
				return false;
			}
			else
			{
				
				IEnumerator baseTuplesEnumerator = GetEnumerator();
				IEnumerator targetTuplesEnumerator = inputParsed.GetEnumerator();

				bool moveNext = baseTuplesEnumerator.MoveNext();
				// Both throws here are reached only for a RefParser built with the empty
				// constructor, or through a merge that added no tuples.
				if (!moveNext)
				{
					// should not be in this case ever because the constructor does not allow empty string
					// thus there is always one element
					throw new UltraCalcException(SR.GetString("Error_RP_ContainsBase"));
				}

				moveNext = targetTuplesEnumerator.MoveNext();
				if (!moveNext)
				{
					// should not be in this case ever because the constructor does not allow empty string
					// thus there is always one element
					throw new UltraCalcException(SR.GetString("Error_RP_ContainsTarget"));
				}

				while (moveNext)
				{
					RefTuple tupleBase = (RefTuple)baseTuplesEnumerator.Current;
					RefTuple tupleTarget = (RefTuple)targetTuplesEnumerator.Current;

					if (false == tupleBase.Contains(tupleTarget))
					{
						return false;
					}

					moveNext = baseTuplesEnumerator.MoveNext();
					// The loop stops at whichever list runs out first, and both lists end when
					// base and input have the same number of tuples.
					if (!targetTuplesEnumerator.MoveNext())
					{
						break;
					}
				}
			}

			return true;
		}
		#endregion Contains function

		#region IsSubset function

		/// <summary>
		/// Determine if the referenced object is contained by the input reference.
		/// </summary>
		/// <remarks>
		/// This method tests to see if the object represented by the base RefParser object is contained by the
		/// object represented by the input (target) RefParser object.<BR>
		/// For example, ' ( "a=1", "b=2" ) is a subset of ("a=1", "b=2", "c=3", ("all"))'.
		/// </remarks>
		/// <param name="inputParsed">The RefParser object containing the reference to another cell that you are testing against.</param>
		/// <returns>True if the reference contains the input parsed reference.</returns>
		public bool IsSubset(RefParser inputParsed)
		{
			// Same walk as Contains, using RefTuple.IsSubset per tuple; this too needs the input
			// to be at least as long as the base.
			if (inputParsed.TupleCount < this.TupleCount)
			{
				return false;
			}
			else
			{
				IEnumerator baseTuplesEnumerator = GetEnumerator();
				IEnumerator targetTuplesEnumerator = inputParsed.GetEnumerator();

				bool moveNext = baseTuplesEnumerator.MoveNext();
				if (!moveNext)
				{
					// should not be in this case ever because the constructor does not allow empty string
					// thus there is always one element
					throw new UltraCalcException(SR.GetString("Error_RP_ContainsBase"));
				}

				moveNext = targetTuplesEnumerator.MoveNext();
				if (!moveNext)
				{
					// should not be in this case ever because the constructor does not allow empty string
					// thus there is always one element
					throw new UltraCalcException(SR.GetString("Error_RP_ContainsTarget"));
				}

				while (moveNext)
				{
					RefTuple tupleBase = (RefTuple)baseTuplesEnumerator.Current;
					RefTuple tupleTarget = (RefTuple)targetTuplesEnumerator.Current;

					if (false == tupleBase.IsSubset(tupleTarget))
					{
						return false;
					}

					moveNext = baseTuplesEnumerator.MoveNext();
					if (!targetTuplesEnumerator.MoveNext())
					{
						break;
					}
				}
			}

			return true;
		}
		#endregion IsSubset function

		#region ToString(StringBuilder) and ToString() for writting and object summary

		/// <summary>
		/// Returns a parsed reference string form of the object into the referenced StringBuilder object.
		/// </summary>
		/// <param name="sb">A reference to the StringBuilder object to place the text into.</param>
		public void ToString(StringBuilder sb)
		{
			if (IsFullyQualified)
			{
				sb.Append(RefParser.RefFullyQualifiedString);
			}
			else if (IsRoot)
			{
				sb.Append(RefParser.RefSeperatorString);
			}

			for (int tupleIndex = 0; tupleIndex < this.tuples.Count; tupleIndex++)
			{
				// A separator goes only between tuples; the prefix has already supplied any
				// leading "/" or "//".
				if (tupleIndex > 0)
				{
					sb.Append(RefParser.RefSeperator);
				}

				((RefTuple)this.tuples[tupleIndex]).ToString(sb);
			}
			return;
		}

		/// <summary>
		/// Returns a reference string for in String representation of the object.
		/// </summary>
		/// <returns>A text description of this object.</returns>
		public override string ToString()
		{
			StringBuilder sb = new StringBuilder();
			this.ToString(sb);
			return sb.ToString();
		}
		#endregion ToString(StringBuilder) and ToString() for writting and object summary


		#region IEnumerable Implementation

		/// <summary>
		/// Returns an ennumerator to the reference tuple items.
		/// </summary>
		/// <returns>An IEnumerator object to iterate through the reference tuple items.</returns>
		public IEnumerator GetEnumerator()
		{
			return this.tuples.GetEnumerator();
		}
		#endregion IEnumerable Implementation
	}
}
