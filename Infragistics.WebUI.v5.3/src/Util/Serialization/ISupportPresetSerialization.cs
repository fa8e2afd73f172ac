using System.Xml;

namespace Infragistics.WebUI.Util.Serialization
{
	/// <summary>
	/// Defines an interface to support the serialization of a 'preset'. 
	/// If an object implements this interface, the <see cref="FilterDocument"/> property will be used when filtered serialization is requested.
	/// </summary>
	public interface ISupportPresetSerialization
	{
		/// <summary>
		/// Returns an XmlElement that represents the filtering document used when filtered serialization is requested.
		/// This XmlDocument is processed by the persistence classes to filter out any unwanted properties when appearance or other 
		/// types of filtering is requested.
		/// </summary>
		/// <seealso cref="SerializationFilter"/>
        XmlDocument FilterDocument { get; }
	}

}
