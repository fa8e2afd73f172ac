using System;
using System.Drawing;
using System.Drawing.Design;
using System.IO;
using System.Resources;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using System.Globalization;
using System.Reflection;
using Infragistics.WebUI.Shared;
using Microsoft.Win32;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Imaging;


namespace Infragistics.WebUI.Design
{
	/// <summary>
	/// Used to tell the html editor which kind of file chooser editor to launch
	/// </summary>
	public sealed class FileEditorTypeAttribute : System.Attribute 
	{
		string title;
		string filter;
		string defaultExt;
		/// <summary>
		/// Creates an editor with the specified dialog title.
		/// </summary>
		/// <param name="type">The editor type</param>
		public FileEditorTypeAttribute(FileTypes type)
		{
			// The type chooses a resource key suffix: Image gives "Img" and every other value
			// gives "JS".
			this.title = SR.GetString("FilePathEditor_Title_"+(type == FileTypes.Image ? "Img" : "JS"));
			this.defaultExt = SR.GetString("FilePathEditor_Ext_"+(type == FileTypes.Image ? "Img" : "JS"));
			this.filter = SR.GetString("FilePathEditor_Filter_"+(type == FileTypes.Image ? "Img" : "JS"));
		}

		public FileEditorTypeAttribute(string title, string filter, string defaultExt)
		{
			this.title = title;
			this.filter = filter;
			this.defaultExt = defaultExt;
		}

		/// <summary>
		/// Gets the title used by the file dialog.
		/// </summary>
		public string DialogTitle
		{
			get
			{
				return this.title;
			}
		}

		/// <summary>
		/// Gets the filter used by the file dialog.
		/// </summary>
		public string FileFilter
		{
			get
			{
				return this.filter;
			}
		}

		/// <summary>
		/// Gets the defaultEXT used by the file dialog.
		/// </summary>
		public string DefaultFileExt
		{
			get
			{
				return this.defaultExt;
			}
		}
	}

	/// <summary>
	/// Type editor to allow user to browse for a file
	/// </summary>
	public sealed class FilePathUIEditor : UITypeEditor
	{
		IWindowsFormsEditorService edSvc = null;
		/// <summary>
		/// Static, so one form set through setDesignerForm is shared by all editor instances.
		/// </summary>
		static Form parentForm;
		
		internal static void setDesignerForm(Form _parentForm)
		{
			FilePathUIEditor.parentForm = _parentForm;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="FilePathUIEditor"/> class.
		/// </summary>
		public FilePathUIEditor()
		{
		}

		string getActiveDocumentPath(IServiceProvider provider)
		{
			// get the Document Manager Service from the host.
			Guid guidDocManager = new Guid("04a72314-32e9-48e2-9b87-a63603454f3e");
			// Returns null instead of throwing when the class is not registered, so the editor
			// still works without this host service.
			Type typeDocManager = Type.GetTypeFromCLSID(guidDocManager, false);
			if (typeDocManager != null)
			{
				// get a reference to the Document Manager Object.
				object CurDocManager = provider.GetService(typeDocManager);
				if (CurDocManager != null)
				{

					// The property is read by late binding through reflection, so no compile-time
					// reference to the host type is needed.
					object objActiveDoc =  typeDocManager.InvokeMember ("ActiveDocument", BindingFlags.GetProperty | BindingFlags.Public | BindingFlags.Instance, null, CurDocManager, new object[]{});
					if (objActiveDoc != null)
					{
                        Type typeActiveDoc = objActiveDoc.GetType();

						return typeActiveDoc.InvokeMember ("Path", BindingFlags.GetProperty | BindingFlags.Public | BindingFlags.Instance, null, objActiveDoc, new object[]{}) as string;
					}
				}
			}
			// An empty path means no active document was found.
			return string.Empty;
		}

		/// <exclude />
		[ComVisible(false)]
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// Exit if the following two conditions aren't met. This designer requires the owner instance,
			// and it requires the service provider so it can access the IService.
			if (context == null || context.Instance == null || provider == null) 
			{
				return value; 
			}
			
			// get the editor service.
			edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));

			string path = this.getActiveDocumentPath(provider);
			// The current directory is saved here and restored after the dialog, because a file
			// dialog can change it.
			string cur = Directory.GetCurrentDirectory();

			// If the editor is supported,
			if (edSvc != null)
			{
				OpenFileDialog dialog = new OpenFileDialog();

 
 
				dialog.CheckFileExists = true;


				// Properties can pick an image or script dialog through FileEditorTypeAttribute;
				// otherwise the image settings are used.
				FileEditorTypeAttribute attrib = context.PropertyDescriptor.Attributes[typeof(FileEditorTypeAttribute)] as FileEditorTypeAttribute;
				
				if (attrib != null)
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

				// getActiveDocumentPath returns null only when the Path property is not a string;
				// an empty path also falls back to the current directory.
				string imgDir = (path != null && path.Length > 0 ? path : Directory.GetCurrentDirectory());
				// As with dialogDir below, a trailing backslash makes the prefix test match whole folders.
				if (!imgDir.EndsWith("\\"))
					imgDir += "\\";

				dialog.InitialDirectory = imgDir;
				
				// Show the editor.
				DialogResult result = dialog.ShowDialog();
				if (result == DialogResult.OK)
				{
					// A trailing backslash is added so that the prefix test and the Substring
					// below work on whole directory names.
					string dialogDir = Path.GetDirectoryName(dialog.FileName) + "\\";
					string imagePath = null;
					// The case-insensitive prefix test treats a file under the document folder as
					// relative, for example folder "C:\Site\" and file "C:\Site\img\a.gif" give
					// "./img/a.gif".
					if (dialogDir.ToLower(CultureInfo.InvariantCulture).StartsWith(imgDir.ToLower(CultureInfo.InvariantCulture)))
					{
						// ok...the file is in the document's folder, so just return the relative path
						string fileName = Path.GetFileName(dialog.FileName);

						// only want the last part of the path...remove the common segment
						imagePath= dialogDir.Substring(imgDir.Length);

						if (imagePath.Length == 0)
							imagePath = "./"+fileName;
						else
							imagePath = "./"+ imagePath + fileName;

						// Backslashes become forward slashes so the result can be used as a URL.
						imagePath = imagePath.Replace("\\","/");

						value = imagePath;
					}
					else
					{
						// Ask the user if they want ot copy the file to the document's folder
						DialogResult questionResult = MessageBox.Show(
							SR.GetString("FilePathEditor_CopyMessage"),
							SR.GetString("FilePathEditor_Title"),
							MessageBoxButtons.YesNoCancel);

						if (questionResult == DialogResult.Yes)
						{
							// determine the destination path, to see if the file is going to exist
							string destinationPath = imgDir;
							// Path.DirectorySeparatorChar is appended without checking whether
							// imgDir already ends with one.
							destinationPath += Path.DirectorySeparatorChar;
							destinationPath += Path.GetFileName(dialog.FileName);

							// if the destination path doesn't exist, the copy won't be overwriting something
							// so just do it
							if (File.Exists(destinationPath))
							{
								questionResult = MessageBox.Show(
									SR.GetString("FilePathEditor_FileOverwrite"),
									dialog.Title,
									MessageBoxButtons.YesNoCancel);

								if (questionResult == DialogResult.No)
								{
									imagePath = dialog.FileName;

									imagePath = imagePath.Replace("\\","/");

									value = imagePath;

									return value;
								}
								if (questionResult == DialogResult.Cancel)
								{
									Directory.SetCurrentDirectory(cur);
									return value;
								}
							}
							// The copy overwrites the target: by this point either no file exists
							// there or the user chose Yes.
							File.Copy(dialog.FileName, destinationPath, true);

							// return the name of the copied file
							imagePath = dialog.FileName;
							// The value is relative to the document folder, where the file now
							// sits.
							value = "./"+Path.GetFileName(imagePath);		

																

						}
						else
						{
							// nothing will be copied....just use the file in the new location
							value = dialog.FileName;
						}
					}

				}
				// Runs even when the dialog was cancelled, so the current directory is always
				// restored.
				Directory.SetCurrentDirectory(cur);
			}

			return value;

		}


		/// <exclude />
		[ComVisible(false)]
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			if (context != null && context.Instance != null)
			{
				// Modal shows the browse button that opens the file dialog through EditValue.
				return UITypeEditorEditStyle.Modal;
			}
			return base.GetEditStyle(context);
		}

		/// <exclude />
		[ComVisible(false)]
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			return false;
		}

	}
}
