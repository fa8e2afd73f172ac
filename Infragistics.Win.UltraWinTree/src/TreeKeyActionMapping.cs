using System;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// A special type of <see cref="KeyActionMappingBase"/> that can be mapped to 
	/// a <see cref="UltraTreeAction"/>
	/// </summary>
	public class TreeKeyActionMapping : KeyActionMappingBase
	{
		#region Constructors
		
		/// <summary>
		/// Constructor
		/// </summary>
		public TreeKeyActionMapping( Keys keyCode,
										UltraTreeAction actionCode,
										UltraTreeState stateDisallowed,
										UltraTreeState stateRequired,
										SpecialKeys specialKeysDisallowed,
										SpecialKeys specialKeysRequired )
			: base(keyCode, actionCode, (long)stateDisallowed, (long)stateRequired, specialKeysDisallowed, specialKeysRequired)
		{ }

		#endregion Constructors

		#region Properties

		/// <summary>
		/// Specifies the <see cref="UltraTreeAction"/> which the <see cref="KeyActionMappingBase.KeyCode"/> is mapped to.
		/// </summary>
		public new UltraTreeAction ActionCode
		{
			get { return (UltraTreeAction)base.ActionCode; }
			set
			{
				// Rejects any value that is not a named member of UltraTreeAction before it
				// reaches the base class.
				if (!Enum.IsDefined(typeof(UltraTreeAction), value))
					throw new ArgumentException(Shared.SR.GetString("LE_ArgumentException_13"));
				base.ActionCode = value;
			}
		}

		/// <summary>
		/// Specifies the set of <see cref="UltraTreeState"/>s that not allowed
		/// </summary>
		public new UltraTreeState StateDisallowed
		{
			get { return (UltraTreeState)base.StateDisallowed; }
			// The state value is stored widened to long in the base class. The getters cast it
			// back to UltraTreeState.
			set { base.StateDisallowed = (long)value; }
		}

		/// <summary>
		/// Specifies the set of <see cref="UltraTreeState"/>s that are required in order for the 
		/// <see cref="KeyActionMappingBase.KeyCode"/> to be mapped to <see cref="KeyActionMappingBase.ActionCode"/>.
		/// </summary>
		public new UltraTreeState StateRequired
		{
			get { return (UltraTreeState)base.StateRequired; }
			set { base.StateRequired = (long)value; }
		}

		#endregion Properties

	} // End of class TreeKeyActionMapping : KeyActionMappingBase
}
