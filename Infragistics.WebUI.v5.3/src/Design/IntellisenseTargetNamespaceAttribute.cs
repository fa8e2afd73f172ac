/*
 * Marks a class with a namespace string, which the constructor stores and the read-only
 * TargetNamespace property returns unchanged.
 */
using System;

namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// Summary description for IntellisenseTargetNamespaceAttribute.
	/// </summary>
    [AttributeUsage(AttributeTargets.Class,AllowMultiple=false)] 
	public class IntellisenseTargetNamespaceAttribute:System.Attribute
	{
		string targetNamespace = "";
		public IntellisenseTargetNamespaceAttribute(string targetNamespace)
		{
			this.targetNamespace = targetNamespace;
		}

		public string TargetNamespace
		{
			get { return targetNamespace;}
		}
	}
}
