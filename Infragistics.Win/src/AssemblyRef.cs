using System.Reflection;

#region AssemblyRef

/// <summary>
/// Assembly references used for milestoning
/// </summary>
internal class AssemblyRef
{
    /// <summary>
    /// Define the binder assembly name (typeof(AssemblyRef).Assembly.GetName().Name)
    /// </summary>
    internal const string BinderAssemblyName = "Infragistics.Win.v5.3";

    /// <summary>
    /// Define the base resources name for the english language
    /// </summary>
    public const string BaseResourceName = "Infragistics.Win.strings";

}
#endregion // AssemblyRef
