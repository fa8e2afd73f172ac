/*
 * Extends IDictionary with per-key dirty flags, tracking, StateBag access and a flush operation.
 */
using System.Collections;
using System.Web.UI;

namespace Infragistics.WebUI.UltraWebToolbar {
	public interface IStatefulDictionary : IDictionary {
		bool IsTracking { get; }
		void SetItemDirty(string key, bool isDirty);
		StateBag GetStateBag();
		void Track();
		void Flush();
	}
}
