namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// An interface that defines the methods/properties that object that use images, based on a settings hierarchy, need to provide so that nested settings
	/// can use the proper image directory
	/// </summary>
	public interface IProvideImageDirectoryResolution
	{
		/// <summary>
		/// The string path that is used to resolve image urls that include a ~. 
		/// If empty, then the ImageDirectory of the parent is used in its place.
		/// </summary>
		string ImageDirectory{ get;}

		/// <summary>
		/// A read only property that returns a resolved image directory. 
		/// This is a function of the ImageDirectory and the resolved image directory of the parent and 
		/// is the value that should be used when creating a fully resolved url.
		/// </summary>
		string ImageDirectoryResolved{ get;}

		/// <summary>
		/// A method used to resolve a full image url using the values stored in asp.net 'space' and the suppported
		/// extensions of property sets.
		/// </summary>
		/// <param name="url"></param>
		/// <returns></returns>
		string ResolveImageUrl(string url);
	}
}
