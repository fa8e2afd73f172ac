using System;
using System.Globalization;
using System.Text;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.CalcEngine
{

	public class RefTuple
	{
		private string _refName = null;
		private RefType _refType = RefType.Unknown;
		private string _scopeIdentifier = null;
		private RefScope _scopeType = RefScope.Unknown;
		private int _scopeIndex = 0;

		/// <summary>
		/// <see cref="RefTupleFlags"/>
		/// </summary>
		private RefTuple.RefTupleFlags _flags = RefTuple.RefTupleFlags.None;

		const System.String PARENT_TYPE = "..";
		const System.String EXPLICIT_THIS_TYPE = ".";
		const System.String ALL_SCOPE = "*";

		/// <summary>
		/// Creates a copy of the passed in RefTuple.
		/// </summary>
		/// <param name="clone">RefTuple to copy</param>
		public RefTuple(RefTuple clone)
		{
			// All state, including the Marked, Last and NextToLast flags, is copied.
			_refType = clone._refType;
			_refName = clone._refName;
			_scopeIdentifier = clone._scopeIdentifier;
			_scopeType = clone._scopeType;
			_scopeIndex = clone._scopeIndex;
			_flags = clone._flags;
		}

		/// <summary>
		/// Creates a RefTuple based on a passed in refName.
		/// </summary>
		/// <param name="refName">refName to parse</param>
		public RefTuple(string refName)
		{
			this._refType = RefType.Unknown;
			this._scopeType = RefScope.Unknown;
			// Parse writes fields as it goes, so a failure throws instead of leaving a half-filled
			// tuple in use.
			string error = this.Parse(refName);
			if (null != error)
				throw new UltraCalcException(error);
		}

		/// <summary>
		/// Type of reference tuple.
		/// </summary>
		public RefType Type
		{
			get { return this._refType; }
		}

		/// <summary>
		/// Scope of the tuple.
		/// </summary>
		public RefScope Scope
		{
			get { return this._scopeType; }
			set { this._scopeType = value; }
		}

		/// <summary>
		/// Reference name portion of the tuple.
		/// </summary>
		public string Name { get { return _refName; } }      // Can be null

		/// <summary>
		/// Returns true if the tuple is marked.
		/// </summary>
		public bool Marked
		{
			get
			{
                    // The flag setters below toggle with XOR only when the value changes, so
                    // setting the same value twice leaves the bit as it is.
                    return RefTuple.RefTupleFlags.None != (this._flags & RefTuple.RefTupleFlags.Marked);
			}
			set
			{
				if (Marked != value)
				{
                    this._flags ^= RefTuple.RefTupleFlags.Marked;
				}
			}
		}

		/// <summary>
		/// Returns true if the tuple is the last tuple in the reference string.
		/// </summary>
		public bool Last
		{
			get
			{
                    return RefTuple.RefTupleFlags.None != (this._flags & RefTuple.RefTupleFlags.Last);
			}
			set
			{
				if (Last != value)
				{
                    this._flags ^= RefTuple.RefTupleFlags.Last;
				}
			}
		}

		/// <summary>
		/// Returns true if the tuple is the next to last tuple in the reference string.
		/// </summary>
		public bool NextToLast
		{
			get
			{
                return RefTuple.RefTupleFlags.None != (this._flags & RefTuple.RefTupleFlags.NextToLast);
			}
			set
			{
				if (NextToLast != value)
				{
                    this._flags ^= RefTuple.RefTupleFlags.NextToLast;
				}
			}
		}

		/// <summary>
		/// Returns true if the tuple's ScopeID string requires double quote due to embedded
		/// whitespaces, commas or double quotes.
		/// </summary>
		private bool ScopeIDRequiresQuotes
		{
			get
			{
                return RefTuple.RefTupleFlags.None != (RefTuple.RefTupleFlags.ScopeIDRequiresQuotes & this._flags);
			}
			set
			{
				if (ScopeIDRequiresQuotes != value)
				{
                    this._flags ^= RefTuple.RefTupleFlags.ScopeIDRequiresQuotes;
				}
			}
		}

		/// <summary>
		/// Returns the scope identifier if one exists (Identifier scope type only).
		/// </summary>
		public string ScopeID { get { return _scopeIdentifier; } }

		/// <summary>
		/// Returns the scope index if one exists on the tuple (index or relative index scope types)
		/// </summary>
		public int ScopeIndex
		{
			get
			{
				return this._scopeIndex;
			}
			set
			{
				this._scopeIndex = value;
			}
		}

		/// <summary>
		/// Returns true if the tuple is an absolute reference.
		/// </summary>
		public bool IsAbsolute
		{
			get
			{
				// Only identifiers with a fixed scope are absolute; Parent, ExplicitThis, Any and
				// RelativeIndex scopes are not.
				if (this._refType == RefType.Identifier)
				{
					switch (this._scopeType)
					{
						case RefScope.Index:
						case RefScope.Identifier:
						case RefScope.SummaryValue:
						case RefScope.All:
							return true;
						case RefScope.RelativeIndex:
						default:
							return false;
					}
				}
				return false;
			}
		}

		/// <summary>
		/// Parse the scope portion and return the error or null if no errors.
		/// </summary>
		/// <param name="scopePortion">Scope portion of tuple to parse</param>
		/// <param name="normalizedScopePortion">Normalized scope portion</param>
		/// <returns>The error message associated with failure or null if no error</returns>
		private string ParseAndNormalizeScope(string scopePortion, out string normalizedScopePortion)
		{
			string error = null;
			normalizedScopePortion = null;
			RefParser.NameValuePair[] pairs;
			string opaqueScopeID;
			error = RefParser.ParseScopeHelper(scopePortion, out pairs, out opaqueScopeID);
			if (null != error)
				return error;

			// Key/value pairs are written with lower-cased keys and quoted, escaped values, so "Id
			// = 5" and "id=\"5\"" normalize to the same string and compare equal as ScopeID text.
			if (null != pairs && pairs.Length > 0)
			{
				// Key value pairs are stored in the ScopeID portion
				// We need to normalize them to this format: "key="value",key="value""
				StringBuilder sb = new StringBuilder(scopePortion.Length);
				for (int count = 0; count < pairs.Length; count++)
				{
					if (count > 0)
						sb.Append(',');
					RefParser.NameValuePair pair = pairs[count];
					sb.Append(RefParser.EscapeString(pair.Name.ToLower(CultureInfo.InvariantCulture), false));
					sb.Append('=');
					sb.Append('\"');
					sb.Append(RefParser.EscapeString(pair.Value, true));
					sb.Append('\"');
				}
				this.ScopeIDRequiresQuotes = false;
				normalizedScopePortion = sb.ToString();
			}
			else if (null != opaqueScopeID)
			{
				this.ScopeIDRequiresQuotes = true;
				normalizedScopePortion = RefParser.EscapeString(opaqueScopeID, true);
			}
			else
			{
				error = SR.GetString("Error_RT_InvalidScope", scopePortion);
			}
			return error;
		}

		/// <summary>
		/// Parse the initially passed in refName val. This routine is primarily a scanner in front of the RefParser parser.
		/// </summary>
		/// <param name="refName">refName to parse</param>
		/// <returns>The error string if a decoding failure, or null if no error</returns>
		private string Parse(string refName)
		{
			if (null == refName || refName.Length == 0)
				return SR.GetString("Error_RT_NullRefName");

			// Decode refName
			string decodedRefName = null;
			string decodedScopePortion = null;

			// For trimming trailing spaces and the scope length check.
			int lastUnescapedChar = -1;

			StringBuilder sb = new StringBuilder(refName.Length);
			State state = State.TupleNamePortion;
			for (int count = 0; count < refName.Length; count++)
			{
				// The loop is a state machine over State flags: Escape and QuotedString are OR-ed
				// onto a base state, so the base state must be compared with masks; after the ')'
				// the state becomes TupleScopeEnded and only whitespace may follow.
				char ch = refName[count];

				if (State.Escape == (state & State.Escape))
				{
					// Reset escape state and append char to tuple string
					state &= ~State.Escape;

					// '(', '[' ']', and ',' need \ escaping as well as regular operator chars
					// Don't trim escaped spaces.
					if (state == State.TupleScopePortion || RefParser.DoesCharNeedEscaping(ch))
						sb.Append('\\');  // Reinsert \ to what got there before the tuple was parsed

					// Recording the position of the escaped char stops TrimTrailingSpaces from
					// removing an escaped trailing space.
					lastUnescapedChar = sb.Length;
					sb.Append(ch);
				}
				else if ('\\' == ch)
				{
					// Set escape state
					state |= State.Escape;
				}
				else if ('(' == ch && state == State.TupleNamePortion)
				{
					// Start of scope.
					// Also,transition from identifier name to scope
					RefParser.TrimTrailingSpaces(sb, lastUnescapedChar);
					decodedRefName = sb.ToString();
					sb.Length = 0; // Reset for next portion of string.

					if (decodedRefName.Length == 0)
						return SR.GetString("Error_RT_InvalidTuple_NamePortionEmpty", refName);
					state = State.TupleScopePortion;
				}
				else if (')' == ch && state == State.TupleScopePortion)
				{
					// End of scope
					if (count + 1 != refName.Length && refName.Substring(count + 1).Trim().Length != 0)
						return SR.GetString("Error_RT_InvalidTuple_CharactersAfterScopeEnd", refName);

					RefParser.TrimTrailingSpaces(sb, lastUnescapedChar);
					decodedScopePortion = sb.ToString();
					state = State.TupleScopeEnded;
				}
				else if (State.TupleScopeEnded == state)
				{
					if (char.IsWhiteSpace(ch) == false)
						return SR.GetString("Error_RT_InvalidTuple_CharactersAfterScopeEnd", refName);
				}
				// Trim leading whitespace
				// Don't trim whitespace preceding scope open paren
				else if (0 != sb.Length || State.QuotedString == (state & State.QuotedString) || !char.IsWhiteSpace(ch))
				{
					// Entering quoted string
					if ('"' == ch && state == State.TupleScopePortion)
					{
						// This extra test allows just allows pair of quotes back to back
						// even if only one portion has been received. This is the same way the other opaque
						// scopes behave when you do "costcenter=" and the costcenter scope isn't fully defined
						state |= State.QuotedString;
						sb.Append(ch);
					}
					// Exiting quoted string
					else if ('"' == ch && State.QuotedString == (state & State.QuotedString))
					{
						state &= ~State.QuotedString;
						sb.Append(ch);
					}
					// No escaping inside quotes
					else if (State.QuotedString == (state & State.QuotedString))
					{
						sb.Append(ch);
					}
					// || && etc.escaping. Need \ escaping outside the scope portion
					else if (State.TupleScopePortion != (state & State.TupleScopePortion) && RefParser.DoesCharNeedEscaping(ch))
					{
						return SR.GetString("Error_RT_UnescapedCharacterInTuple", ch, refName, count);
					}
					else
					{
						// Append char
						sb.Append(ch);
					}
				}
			}

			// Paranoia checks (no name portion and didn't see end of scope etc.)
			if (State.Escape == (state & State.Escape))
				return SR.GetString("Error_RT_InvalidTuple_UnescapedCharacter", '\\', refName, refName.Length - 1);
			if (State.QuotedString == (state & State.QuotedString))
				return SR.GetString("Error_RT_InvalidTuple_MissingEndQuotes", refName);
			if (State.TupleScopePortion == (state & State.TupleScopePortion))
				return SR.GetString("Error_RT_InvalidTuple_MissingCloseParenthesis", refName);

			// Case of just one reference with no scope portion. Trim any trailing whitespace
			if (state == State.TupleNamePortion)
			{
				RefParser.TrimTrailingSpaces(sb, lastUnescapedChar);

				if (0 == sb.Length)
					return SR.GetString("Error_RT_NullRefName");
				decodedRefName = sb.ToString();
			}

			// Decode reference type.
			if (string.Equals(decodedRefName, PARENT_TYPE))
			    _refType = RefType.Parent;
			else if (string.Equals(decodedRefName, EXPLICIT_THIS_TYPE))
				_refType = RefType.ExplicitThis;
			else
			{
                _refName = decodedRefName.ToLower(CultureInfo.InvariantCulture);
                _refType = RefType.Identifier;
			}
            // Decode the scope
            if (null == decodedScopePortion)
            {
                _scopeType = RefScope.Any;
            }
            else if (0 == decodedScopePortion.Length)
            {
                _scopeType = RefScope.SummaryValue;
            }
            else if (string.Equals(ALL_SCOPE, decodedScopePortion))
            {
                _scopeType = RefScope.All;
            }
            else
            {
                // A leading sign marks a relative index: "+2" and "-1" become RelativeIndex 2 and
                // -1, while "5" becomes Index 5. A lone "+" also reaches Convert.ToInt32 and fails
                // there.
                bool isPlus = ('+' == (decodedScopePortion[0])) || ('-' == (decodedScopePortion[0]));
                int index = isPlus ? 1 : 0; // Skip parse of "-" or "+" symbol

                while (index < decodedScopePortion.Length && char.IsDigit(decodedScopePortion, index))
                    ++index;

                if (index == decodedScopePortion.Length)
                {
                    // Digits only were checked, so the only expected failure is a value outside
                    // the Int32 range, such as "99999999999".
                    try
                    {
                        _scopeIndex = System.Convert.ToInt32(decodedScopePortion, CultureInfo.InvariantCulture);
                    }
                    catch (System.Exception e)
                    {
                        return SR.GetString("Error_RT_InvalidTuple_ScopeIndexLarge", refName, decodedScopePortion, e.Message);
                    }
                    _scopeType = isPlus ? RefScope.RelativeIndex : RefScope.Index;
                }
                else
                {
                    // Anything not purely numeric, such as "key=value" or a quoted text, is an
                    // identifier scope and is stored in normalized form.
                    _scopeType = RefScope.Identifier;

                    string error = ParseAndNormalizeScope(decodedScopePortion, out _scopeIdentifier);

                    if (null != error)
                        return error;
                }
            }

            return null;
        }

        /// <summary>
        /// Compares reference name and reference tuple type. Could be identifying information for equality.
        /// </summary>
        /// <param name="tuple"></param>
        /// <returns></returns>
        public bool IsSameTuple(RefTuple tuple)
        {
            // Reference names compare case-insensitively; ScopeID below compares case-sensitively,
            // which works because keys are lower-cased when parsed.
            if (_refType == tuple.Type)
            {
                if (_refType == RefType.Identifier)
                {
                    if (String.Compare(_refName, tuple.Name, true) == 0)
                        return IsSameScope(tuple);
                }
                else
                {
                    return IsSameScope(tuple);
                }
            }
            return false;
        }

        /// <summary>
        /// Compares reference name and reference tuple type as well as the scope if it is not an opaque or summary scope.
        /// Could be identifying information for equality.
        /// </summary>
        /// <param name="tuple"></param>
        /// <returns></returns>
        public bool IsSameIdentifier(RefTuple tuple)
        {
            if (_refType == tuple.Type)
            {
                if (_refType == RefType.Identifier)
                {
                    // Any scope except SummaryValue matches any other non-summary scope; a
                    // SummaryValue scope matches only another SummaryValue.
                    if (String.Compare(_refName, tuple.Name, true) == 0 &&
                        ((this._scopeType != RefScope.SummaryValue && tuple.Scope != RefScope.SummaryValue) ||
                         this._scopeType == tuple.Scope))
                        return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Compares if a tuple contains another.
        /// For identifier reference types, checks if the reference identifiers are the same
        /// and if scopes are the same scope or one of them umbrellas the other one.
        /// For non identifier types, checks if the scopes are the same or one of them umbrellas the other one.
        /// Could be identifying information for containment.
        /// </summary>
        /// <param name="tuple"></param>
        /// <returns></returns>
        public bool Contains(RefTuple tuple)
        {
            if (_refType == tuple.Type)
            {
                if (_refType == RefType.Identifier)
                {
                    if (String.Compare(_refName, tuple.Name, true) == 0)
                        return ContainsScope(tuple);
                }
                else
                {
                    return ContainsScope(tuple);
                }
            }
            return false;
        }

        /// <summary>
        /// Compares if a tuple is subset of another.
        /// For identifier reference types, checks if the reference identifiers are the same
        /// and if one of them umbrellas the other one.
        /// For non identifier types, checks if one of them umbrellas the other one.
        /// Could be identifying information for subset.
        /// </summary>
        /// <param name="tuple"></param>
        /// <returns></returns>
        public bool IsSubset(RefTuple tuple)
        {
            if (_refType == tuple.Type)
            {
                if (_refType == RefType.Identifier)
                {
                    if (String.Compare(_refName, tuple.Name, true) == 0)
                        return IsScopeSubset(tuple);
                }
                else
                {
                    return IsScopeSubset(tuple);
                }
            }
            return false;
        }

        private bool IsSameScope(RefTuple tuple)
        {
            // SummaryValue and All match only themselves here; Any equals Any through the default
            // branch.
            if (this._scopeType == RefScope.SummaryValue || tuple.Scope == RefScope.SummaryValue)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == RefScope.All || tuple.Scope == RefScope.All)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == tuple.Scope)
            {
                switch (this._scopeType)
                {
                    case RefScope.Identifier:
                        return String.Compare(this._scopeIdentifier, tuple.ScopeID) == 0;
                    case RefScope.Index:
                    case RefScope.RelativeIndex:
                        return this._scopeIndex == tuple.ScopeIndex;
                    default:
                        return true;
                }
            }
            return false;
        }

        private bool ContainsScope(RefTuple tuple)
        {
            // Unlike IsSameScope, Any here contains every scope except SummaryValue and Unknown,
            // and All contains and is contained by any of them.
            if (this.Scope == RefScope.Unknown || tuple.Scope == RefScope.Unknown)
                return false;

            if (this._scopeType == RefScope.SummaryValue || tuple.Scope == RefScope.SummaryValue)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == RefScope.Any || tuple.Scope == RefScope.Any)
                return true;

            if (this._scopeType == RefScope.All || tuple.Scope == RefScope.All)
                return true;

            if (this._scopeType == RefScope.Identifier && tuple.Scope == RefScope.Identifier)
                return String.Compare(this._scopeIdentifier, tuple.ScopeID) == 0;

            if (this._scopeType == RefScope.Index && tuple.Scope == RefScope.Index)
                return this._scopeIndex == tuple.ScopeIndex;

            if (this._scopeType == RefScope.RelativeIndex && tuple.Scope == RefScope.RelativeIndex)
                return this._scopeIndex == tuple.ScopeIndex;

            return false;
        }

        /// <summary>
        /// One-sided version of ContainsScope: only this tuple's Any or All covers the other, so
        /// a.IsSubset(b) can differ from b.IsSubset(a).
        /// </summary>
        private bool IsScopeSubset(RefTuple tuple)
        {
            if (this._scopeType == RefScope.Unknown || tuple.Scope == RefScope.Unknown)
                return false;

            if (this._scopeType == RefScope.SummaryValue || tuple.Scope == RefScope.SummaryValue)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == RefScope.Any)
                return true;

            if (this._scopeType == RefScope.All)
                return true;

            if (this._scopeType == RefScope.Identifier && tuple.Scope == RefScope.Identifier)
                return String.Compare(this._scopeIdentifier, tuple.ScopeID) == 0;

            if (this._scopeType == RefScope.Index && tuple.Scope == RefScope.Index)
                return this._scopeIndex == tuple.ScopeIndex;

            if (this._scopeType == RefScope.RelativeIndex && tuple.Scope == RefScope.RelativeIndex)
                return this._scopeIndex == tuple.ScopeIndex;

            return false;
        }

        /// <summary>
        /// Any and All scopes answer true before the names and types are compared, so tuples of
        /// different names can pass this test.
        /// </summary>
        public bool IsNumericScopeLTE(RefTuple tuple)
        {
            if (this._scopeType == RefScope.SummaryValue || tuple.Scope == RefScope.SummaryValue)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == RefScope.Any || tuple.Scope == RefScope.Any)
                return true;

            if (this._scopeType == RefScope.All || tuple.Scope == RefScope.All)
                return true;

            if (this._refType != tuple.Type)
                return false;

            if (_refType == RefType.Identifier && String.Compare(_refName, tuple.Name, true) != 0)
                return false;

            if (this._scopeType == RefScope.Index)
            {
                if (tuple.Scope == RefScope.Index)
                    return _scopeIndex <= tuple.ScopeIndex;
                // A relative index is taken as an offset from this tuple's index; with index 3 and
                // offset -1 the test is 3 <= 2, false.
                if (tuple.Scope == RefScope.RelativeIndex)
                    return _scopeIndex <= _scopeIndex + tuple.ScopeIndex;
            }
            else if (this._scopeType == RefScope.RelativeIndex)
            {
                if (tuple.Scope == RefScope.Index)
                    return (_scopeIndex + tuple.ScopeIndex) <= tuple.ScopeIndex;
                if (tuple.Scope == RefScope.RelativeIndex)
                    return _scopeIndex <= tuple.ScopeIndex;
            }

            return false;
        }

        public bool IsNumericScopeGTE(RefTuple tuple)
        {
            if (this._scopeType == RefScope.SummaryValue || tuple.Scope == RefScope.SummaryValue)
                return this._scopeType == tuple.Scope;

            if (this._scopeType == RefScope.Any || tuple.Scope == RefScope.Any)
                return true;

            if (this._scopeType == RefScope.All || tuple.Scope == RefScope.All)
                return true;

            if (this._refType != tuple.Type)
                return false;

            if (_refType == RefType.Identifier && String.Compare(_refName, tuple.Name, true) != 0)
                return false;

            if (this._scopeType == RefScope.Index)
            {
                if (tuple.Scope == RefScope.Index)
                    return _scopeIndex >= tuple.ScopeIndex;
                if (tuple.Scope == RefScope.RelativeIndex)
                    return _scopeIndex >= _scopeIndex + tuple.ScopeIndex;
            }
            else if (this._scopeType == RefScope.RelativeIndex)
            {
                if (tuple.Scope == RefScope.Index)
                    return (_scopeIndex + tuple.ScopeIndex) >= tuple.ScopeIndex;
                if (tuple.Scope == RefScope.RelativeIndex)
                    return _scopeIndex >= tuple.ScopeIndex;
            }

            return false;
        }

        /// <summary>
        /// Returns false and changes nothing for scopes without a number.
        /// </summary>
        public bool IncrementScope()
        {
            switch (this._scopeType)
            {
                case RefScope.Index:
                case RefScope.RelativeIndex:
                    ++_scopeIndex;
                    return true;
                default: return false;
            }
        }

        private int CompareScopeID(string one, string two)
        {
            try
            {
                // Double.Parse uses the current culture, so numeric ids may parse differently
                // across cultures. The difference is truncated, so 1.5 and 1.2 compare as equal
                // (0).
                double done = Double.Parse(one);
                double dtwo = Double.Parse(two);
                return ((int)(done - dtwo));
            }
            catch
            {
            }
            return String.Compare(one, two);
        }

        public void ToString(StringBuilder sb)
        {
            switch (this._refType)
            {
                case RefType.ExplicitThis:
                    sb.Append(EXPLICIT_THIS_TYPE);
                    break;
                case RefType.Parent:
                    sb.Append(PARENT_TYPE);
                    break;
                case RefType.Identifier:
                    sb.Append(this._refName);
                    break;
                case RefType.Unknown:
                    sb.Append("?unknown?");
                    break;
                default:
                    sb.Append("?default?");
                    break;
            }

            // Any scope writes no parentheses, so parsing the output gives Any again; SummaryValue
            // writes "()".
            if (this._scopeType != RefScope.Any)
            {
                sb.Append('(');
                switch (this._scopeType)
                {
                    case RefScope.Identifier:
                        if (this.ScopeIDRequiresQuotes)
                        {
                            sb.Append('"').Append(this._scopeIdentifier).Append('"');
                        }
                        else
                        {
                            sb.Append(this._scopeIdentifier);
                        }
                        break;
                    case RefScope.All:
                        sb.Append(ALL_SCOPE);
                        break;
                    case RefScope.Index:
                        sb.Append(this._scopeIndex);
                        break;
                    case RefScope.RelativeIndex:
                        // Positive offsets need an explicit '+' to parse back as RelativeIndex;
                        // negatives carry '-' from the number. Offset 0 is written "0" and parses
                        // back as Index.
                        if (this._scopeIndex > 0)
                            sb.Append('+');
                        sb.Append(this._scopeIndex);
                        break;
                    case RefScope.Unknown:
                        sb.Append("?unknown?");
                        break;
                    case RefScope.SummaryValue:
                        break;
                    default:
                        sb.Append("?default?");
                        break;
                }
                sb.Append(')');
            }
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            this.ToString(sb);
            return sb.ToString();
        }

        /// <summary>
        /// Must match inner order as used in the formula parser
        /// </summary>
        public enum RefType
        {
            Parent,
            ExplicitThis,
            Identifier,
            Unknown
        }

        // Must match inner order as used in the formula parser and as defined above.
        // DON'T CHANGE THE ORDER!
        public enum RefScope
        {
            Any,
            Index,
            RelativeIndex,
            Identifier,
            SummaryValue,
            All,
            Unknown
        }

        [System.Flags]
        private enum RefTupleFlags
        {
            /// <summary>
            /// Bit values must stay distinct powers of two because the properties toggle them with
            /// XOR.
            /// </summary>
            None = 0x00,
            Marked = 0x01,
            Last = 0x02,
            NextToLast = 0x04,
            ScopeIDRequiresQuotes = 0x08
        }

        /// <summary>
        /// Used for internal decoding of the reference name.
        /// </summary>
        [System.Flags]
		enum State
		{
			/// <summary>
			/// Values are distinct bits so Escape and QuotedString can be combined with a base
			/// state.
			/// </summary>
			TupleNamePortion = 0x01,
			Escape = 0x02,
			TupleScopePortion = 0x04,
			QuotedString = 0x08,
			TupleScopeEnded = 0x10
		}
	}

}
