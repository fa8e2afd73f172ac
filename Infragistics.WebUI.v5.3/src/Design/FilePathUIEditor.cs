using System;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.ComponentModel;
using System.Drawing.Design;
using System.IO;
using Infragistics.WebUI.Shared;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting;
using Microsoft.Win32;




namespace Infragistics.WebUI.Design
{

    public sealed class FileEditorTypeAttribute : System.Attribute
    {
        private string title; 
        private string filter;
        private string defaultExt;

        public FileEditorTypeAttribute(FileTypes type)
        {
            // The FileTypes value selects either the "Img" or the "JS" resource keys; every value
            // other than Image uses the JS ones.
            title = SR.GetString("FilePathEditor_Title_" + (type == FileTypes.Image ? "Img" : "JS"));
            defaultExt = SR.GetString("FilePathEditor_Ext_" + (type == FileTypes.Image ? "Img" : "JS"));
            filter = SR.GetString("FilePathEditor_Filter_" + (type == FileTypes.Image ? "Img" : "JS"));
        }
        public FileEditorTypeAttribute(string title, string filter, string defaultExt)
        {
            this.title = title; 
            this.filter = filter;
            this.defaultExt = defaultExt;
        }
        public string DialogTitle
        {
            get { return title; }
        }
        public string FileFilter
        {
            get { return filter; }
        }
        public string DefaultFileExt
        {
            get { return defaultExt; }

        }
    }

	/// <summary>
	/// Infragistics.WebUI.Design.FilePathUIEditor provides a specialized open file dialog for a control's file path properties.
	/// </summary>
	public sealed class FilePathUIEditor : UITypeEditor
	{
		/// <summary>
		/// Static, so it is shared by every editor instance in the process.
		/// </summary>
		private static Form               parentForm;
		internal static void setDesignerForm(Form _parentForm)
		{
			parentForm = _parentForm;
		}

        IWindowsFormsEditorService edSvc = null;


		/// <summary>
		///    <para>Initializes a new instance of the Infragistics.WebUI.Design.FilePathUIEditor class.</para>
		/// </summary>
		public FilePathUIEditor()
		{}

		#region helpers

		/// <summary>
		/// Unlike CSSParser's version, this can return null when Path is not a string.
		/// </summary>
		private string getActiveDocumentPath(IServiceProvider provider) {

			Guid SID_SCommandFilter
				= new Guid("04a72314-32e9-48e2-9b87-a63603454f3e");
			Type SCommandFilterType = Type.GetTypeFromCLSID(SID_SCommandFilter,false);

			if (SCommandFilterType != null) 
			{
				object SCommandFilter = provider.GetService(SCommandFilterType);
				if (SCommandFilter != null)
				{
						object doc = SCommandFilterType.InvokeMember(
							"ActiveDocument",
							BindingFlags.GetProperty | BindingFlags.Public | BindingFlags.Instance,
							null,
							SCommandFilter,
							new object[0]);
						if (doc != null) {
							Type TextDocType = doc.GetType();
							object realPath = TextDocType.InvokeMember(
								"Path",
								BindingFlags.GetProperty | BindingFlags.Public | BindingFlags.Instance,
								null,
								doc,
								new object[0]);
                            return (realPath as String);
						}

				}
			}
			return null;
		}
        
		#endregion
        #region UITypeEditor overrides
        
		///<summary>
		/// <para>Shows an open file dialog and returns the path of the chosen file.</para>
		/// </summary>
		/// <returns>
		/// <para>The selected file path, or the unchanged value.</para></returns>
		/// <param name='context'> is the Context containing the control container and object instance of the field being edited.</param>
		///
		[ComVisible(false)]
        public override object EditValue(ITypeDescriptorContext context,  IServiceProvider provider, object value)
		{
			if (context != null && context.Instance != null && provider != null)
			{		
				edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				String vsPath = getActiveDocumentPath(provider);
				// Saved because the file dialog can change the process working directory; it is
				// put back after the dialog closes.
				String currentPath = Directory.GetCurrentDirectory();
				if(edSvc != null)
				{
					OpenFileDialog dialog = new OpenFileDialog();

					FileEditorTypeAttribute attrib = context.PropertyDescriptor.Attributes[typeof(FileEditorTypeAttribute)] as FileEditorTypeAttribute;
					if (attrib!=null)
					{
						dialog.Title = attrib.DialogTitle;
						dialog.DefaultExt = attrib.DefaultFileExt; 
						dialog.Filter = attrib.FileFilter;
					}
					else
					{
						dialog.Title = SR.GetString("FilePathEditor_Title_Img"); 
						dialog.DefaultExt = SR.GetString("FilePathEditor_Ext_Img"); 
						dialog.Filter = SR.GetString("FilePathEditor_Filter_Img"); 
					}

					// Paths under this folder are stored as "./" relative paths with forward
					// slashes.
					String d = vsPath != null ? vsPath : Directory.GetCurrentDirectory();
					// As with folder below, a trailing backslash makes the prefix test match whole folders.
					if (!d.EndsWith("\\"))
						d += "\\";
					dialog.InitialDirectory = d;
					if(dialog.ShowDialog() == DialogResult.OK)
					{
						String folder = Path.GetDirectoryName(dialog.FileName) + @"\";
						string fileName = null;

						// check whether there is an appropriate relative path
						//
						if(folder.ToLower(System.Globalization.CultureInfo.InvariantCulture).StartsWith(d.ToLower(System.Globalization.CultureInfo.InvariantCulture))) {
							string f = Path.GetFileName(dialog.FileName);
							fileName = folder.Substring(d.Length);
							if (fileName.Length==0) {
								fileName = "./" + f;
							} else {
								fileName = "./"+fileName+f;
							}
							fileName = fileName.Replace("\\", "/");
							value = fileName;

						} else {
							//Ask user if he wants to copy the file to current location(where VS.NET is)
							DialogResult result = MessageBox.Show( SR.GetString("FilePathEditor_CopyMessage"), SR.GetString("FilePathEditor_Title"), MessageBoxButtons.YesNo);
							if(result == DialogResult.Yes)
							{
								string str = d;
								// The chosen file is copied into the document folder and stored
								// relative to it.
								str = str + Path.DirectorySeparatorChar;
								str = str + Path.GetFileName(dialog.FileName);
								if (File.Exists(str))
								{
									result = MessageBox.Show(SR.GetString("FilePathEditor_FileOverwrite"), dialog.Title, MessageBoxButtons.YesNo);
									if (result == DialogResult.No)
									{
										fileName = dialog.FileName;
										fileName = fileName.Replace("\\", "/");
										return fileName;
									}
									
								}
								File.Copy(dialog.FileName, str,true);
								fileName = dialog.FileName;
								value = "./"+Path.GetFileName(fileName);

							}
							else
								value = dialog.FileName;
						}
					}
					// Runs only when an editor service was found and the dialog path was taken.
					Directory.SetCurrentDirectory(currentPath);

				}
			}
			return value;
		}
        
        ///<summary>
        /// <para>Gets the editing style of the EditValue method.</para>
        /// </summary>
        /// <returns> <see cref='System.Drawing.Design.UITypeEditorEditStyle'/>
        /// <para> UITypeEditorEditStyle.Modal</para></returns>
        /// <param name='context'> is an   <see cref='ITypeDescriptorContext'/>  that can be used to gain additional context information.
        ///</param>
        ///
		[ComVisible(false)]
        public override UITypeEditorEditStyle GetEditStyle ( ITypeDescriptorContext context)
        {
			// Without a context instance, the base style is used and no dialog is offered.
			if (context != null && context.Instance != null)
			{		
				return UITypeEditorEditStyle.Modal;
			}
			return base.GetEditStyle(context);
        }

		///<summary>
		/// <para>Returns whether or not this editor will add the specified graphic representation of the current value of the given field.</para>
		/// </summary>
		/// <returns>Always returns false.</returns>
		/// <param name='context'>A helper provided by the .NET framework Member Property Browser that contains additional design information.</param>
		[ComVisible(false)]
		public override bool GetPaintValueSupported(ITypeDescriptorContext context) 
		{
			return false;
		}

        #endregion
	}
}
