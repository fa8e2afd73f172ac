/*
 * Holds one parsed name and value as mutable strings; ToString joins them with '=', so name "a"
 * and value "b" print as "a=b".
 */
namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Summary description for ParsedStyle.
	/// </summary>
	public class ParsedStyle
	{
		string _Name;
		string _Value;

		public ParsedStyle(string nam, string val){
			_Name = nam;
			_Value = val;
		}

		//Access property methods
		public string Name {
			get {return _Name;}
			set {_Name = value;}
		}
		public string Value {
			get {return _Value;}
			set {_Value = value;}
		}
		public override string  ToString() {
			return _Name+"="+_Value;
		}
	}
}
