using System;
using System.IO;
using System.Text;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using System.Reflection;
using System.Net;
using Infragistics.WebUI.WebControls;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// CSSParser
	/// </summary>
	public class CSSParser
	{
        /// <summary>
        /// Thrown by Infragistics.WebUI.Shared.CSSParser.CheckForCssStyleSheet() method
        /// when permission set is not sufficient for getting access to the stylesheet file.
        /// </summary>
        internal class CannotParseCssException : Exception {
            bool resetProperty;
            /// <summary>
            /// resetStyleSheetFileName tells the caller whether the stylesheet file name should be
            /// reset.
            /// </summary>
            internal CannotParseCssException(string errorMessage, Exception innerException, bool resetStyleSheetFileName) : base(errorMessage, innerException) {
                resetProperty = resetStyleSheetFileName;
            }
            internal bool ResetStyleSheetFileName{
                get { return resetProperty; }
            }
        }

		private ParsedStyleCollection _ParsedItems = new ParsedStyleCollection();

		/// <summary>
		/// CTOR
		/// </summary>
		public CSSParser()
		{
		}

		/// <summary>
		/// Parses CSS into .Includes collection
		/// </summary>
		public void Initialize (string stylesString)
		{
			//empty previous stuff
			_ParsedItems.Clear();

			StringBuilder sb = new StringBuilder(stylesString);

			//remove all unnecessary chars
			int pos = sb.Length;
			// Control characters such as newlines and tabs are removed, so a block spread over
			// several lines reads as one line.
			while(pos-->0)
				if ((int)sb[pos]<32)
					sb.Remove(pos,1);

			//init variables
			pos = sb.Length;
			char c;					//character processed at the moment
			bool isDone;
			int startPos = pos;
			int endPos;

			//cycle
			while(startPos>2)
			{
				// search for the end of the block
                isDone = false;
				// Returns when fewer than 3 characters are left, which is too few for ".a{}"-sized
				// content before this point.
				while(sb[pos=pos-1] != '}')
					if(pos<3)
						return;
						
				// search for the begining of the block 
				startPos = pos-1;
				while(!isDone)
				{
					c=sb[startPos];

					if(c=='{')
						break;

					// an upper block end symbol (shouldn't happen) invalidates the block
					isDone = (c == '}');

					// if we got to the beginning of the buffer, stop processing
					if((startPos = startPos-1) < 2)
						return;
				}

				//search for a '.' symbol
				bool wasNothingButSpaces = true;
				endPos = startPos-1;
				while(!isDone)
				{
					c = sb[endPos];
					
					if (c== '.')
						break;
					
					// Spaces between the brace and the name are allowed, but a space inside the
					// name, as in ".a b{", rejects the block.
					if (char.IsWhiteSpace(c) || c==' ') //whitespace or 'space' char
					{
						isDone = !wasNothingButSpaces;
					} 
					else 
					{
						wasNothingButSpaces = false;
						// Any character other than a letter, digit or underscore rejects the
						// block, including '#', ':' and ','.
						isDone = !(char.IsLetterOrDigit(c) || c== '_');
					}

					if ((endPos = endPos-1)<0)
						return;
				}

				if (!isDone) 
				{
					//designated block is good enough - add it
					string parName = sb.ToString(endPos+1,startPos-endPos-1).Trim();
					string parValue = sb.ToString(startPos+1,pos-startPos-1).Trim();
					// A body of 2 characters or fewer is skipped, so "{}" or "{ }" are never
					// added.
					if(parName.Length > 0 && parValue.Length > 2)
						_ParsedItems.Add(new ParsedStyle(parName, parValue));
				}
			}
		}

		/// <summary>
		/// This method is called *only* by the web control hosted by the VS.NET. 
		/// That's because the access to the stylesheet file would be performed 
		/// by Web service. The call takes site of the designer as a service provider.
		/// </summary>
		public void CheckForCssStyleSheet(SmartWebControl smartWebControl){
			// Designer-only: reads the stylesheet and stores the parsed classes on the control,
			// asking the user in a dialog whether to retry if reading fails.
			Exception exn = null;

			string fileName = smartWebControl.StyleSheetFileName; 
			string styleText = null;
			string errMessage = null;

			bool needRetry = false;

            do {
                needRetry = false;
                errMessage = null;

                // differ between file system & web access
                if (fileName.StartsWith(".")) {

                    // local file system - ignore webservice
                    string  docBase = getCurrentDocumentPath(smartWebControl.Site);

                    StreamReader sr = null;
                    try {
                        sr = new System.IO.StreamReader(Path.Combine(docBase, fileName));
                        styleText = sr.ReadToEnd();
                        sr.Close();
                    } catch (Exception excpt) {
                        errMessage = excpt.Message;
                        exn = excpt;
                    }
                } else {

                    // web access
                    if (!(fileName.ToLower().StartsWith("http:") ||
                        fileName.ToLower().StartsWith("https:") ||
                        fileName.ToLower().StartsWith("file:") ||
                        fileName.StartsWith("."))) {
                        // insert the protocol in front of the name 
                        if (fileName.StartsWith("/")) {
                            fileName = "http://localhost" + fileName;
                        } else {
                            fileName = "http://localhost/" + fileName;
                        }
                    }
                    try {
                        WebClient webClient = new WebClient();
                        webClient.Credentials = System.Net.CredentialCache.DefaultCredentials;

                        Stream stream = webClient.OpenRead(fileName);

                        StreamReader sr = new StreamReader(stream);
                        styleText = sr.ReadToEnd();
                        sr.Close();
                        stream.Close();
                    } catch (Exception expt) {
                        errMessage = expt.Message;
                        exn = expt;
                    }

                }
                // clean up to allow CLASS-based properties retrieval
                smartWebControl.ParsedStyles = null;

                // report errors
                if (errMessage != null) {
                    errMessage = String.Format("{0}\n{1}\n{2}", SR.GetString("CssParser_Permissions_Error"), fileName, errMessage);
                    DialogResult diaRes = DialogResult.Cancel;
                    // With notifications turned off, diaRes stays Cancel and the exception is
                    // thrown without showing a dialog.
                    if (!smartWebControl.stopCssParseErrorNotifications) {
                        diaRes = MessageBox.Show(errMessage, SR.GetString("CssParser_Permissions_Error_Caption"), MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2);
                    }

                    if (diaRes == DialogResult.Retry) {
                        needRetry = true;
                    } else if (diaRes == DialogResult.Cancel)
                      {
                        throw new CannotParseCssException(errMessage, exn, true);
                    } else {
                        return;
                    }
                }
            } while (needRetry);

            // Text shorter than 5 characters cannot hold a class block, so it is not parsed.
            if (styleText == null || styleText.Length < 5) {
                return;
            }

            Initialize(styleText);
            smartWebControl.ParsedStyles = ParsedItems;
		}

		/// <summary>
		/// Parsed CSS into a name-value pairs 
		/// </summary>
		public ParsedStyleCollection ParsedItems {
			get {return _ParsedItems;}
		}

		public override string  ToString() {
			return _ParsedItems.ToString();
		}

		#region .NET Guids for IIS as Web Server

		/// <summary>
		/// Asks the designer host for its command-filter service by COM class id and reads
		/// ActiveDocument.Path through late binding; gives an empty string when any step yields
		/// nothing.
		/// </summary>
		private String getCurrentDocumentPath(IServiceProvider provider) {
			String path = null;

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
						path = (realPath as String);
						if (path == null || path.Length == 0)
							return String.Empty;
                        return path;
					}
				}
			}
			return String.Empty;
		}
		#endregion .NET Guids for IIS as Web Server
    }
}
