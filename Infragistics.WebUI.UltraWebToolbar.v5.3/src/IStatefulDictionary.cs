using System.Collections;
using System.Web.UI;

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Dictionary whose entries can be tracked for view state; Track records initial values before
	/// API changes, Flush writes entries to the StateBag.
	/// </summary>
	public interface IStatefulDictionary : IDictionary
	{
		// must implement standard IDictionary interface

		// allow the caller to determine if the stateful dictionary is tracking changes
		bool IsTracking { get; }
		
		// allow the caller to mark a key-value pair as tracked or untracked
		void SetItemDirty(string key, bool isDirty);

		// supports StateBag reference model for fast tracking
		StateBag GetStateBag();

		// allows us to do a first-time track of initial values prior to using API
		void Track();

		// flush the dictionary to the page's StateBag
		void Flush();
	}
}
