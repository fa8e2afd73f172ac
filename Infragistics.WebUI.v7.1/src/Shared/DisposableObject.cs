using System;
using System.Web;
using System.Reflection;
using System.Web.UI;
using System.ComponentModel;
using System.Globalization;
using System.Security;
using System.Security.Permissions;
using System.Security.Principal;
using System.Security.Cryptography;
using System.Text;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Xml.Schema;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using System.IO;
using System.Drawing.Design;




namespace Infragistics.WebUI.Shared
{
    #region DisposableObject Class

    /// <summary>
    /// Simple IDispose 
    /// </summary>
    public abstract class DisposableObject : MarshalByRefObject, IDisposable
    {
        /// <summary>
        /// Raised when Dispose is called
        /// </summary>
        protected abstract void OnDispose();


        /// <summary>
        /// Set once by Dispose and never cleared, so OnDispose runs at most once per instance even
        /// if Dispose is called again.
        /// </summary>
        private bool disposed = false; 

        private const string publicKeyTokenLiteral = "PublicKeyToken";

        /// <summary>
        /// Determines of the type was created in an assembly that has the same PublicKeyToken as the Infragistics.WebUI.Shared assembly.
        /// </summary>
        /// <param name="type">The type to investigate</param>
        /// <returns>True if both public key tokens are equal.</returns>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static bool HasSamePublicKey(Type type)
        {
            if (null == type)
                return false;

            // Both tokens come from the same parser, so an unsigned assembly on each side yields
            // two empty strings and this returns true.
            string typePublicKeyToken = GetPublicKeyToken(type);
            string thisPublicKeyToken = GetPublicKeyToken(typeof(DisposableObject));

            // GetPublicKeyToken never returns null, so Equals is always safe here; the comparison
            // is case-sensitive.
            return typePublicKeyToken.Equals(thisPublicKeyToken);
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static string GetPublicKeyToken (Type type)
        {
            if (null == type)
                throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_2"));

            Assembly assem = Assembly.GetAssembly(type);

            return GetPublicKeyToken (assem);
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static string GetPublicKeyToken(Assembly assem)
        {
            if (null == assem)
                throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_3"));

            string assemblyFullName = assem.FullName;

            // Split the string into its sections
            string[] assemblyTokens = assemblyFullName.Split(new char[] { '=' });

            // the public key token is the assebmlies last (but maybe not the only) 
            // key, so start at the end and look for the PublicKeyToken part

            for (int i = assemblyTokens.Length - 1; i > 0; i--)
            {
                // Skips sections shorter than the key name, because the Substring below would
                // throw on a negative start index.
                if (assemblyTokens[i - 1].Length < publicKeyTokenLiteral.Length)
                    // If the section doesn't have enough room to contain PublicKeyToken, 
                    // Don't try to compare it. It will cause a null ref exception 
                    // in the next test.
                    continue;

                // Get an equivelent 'PublicKeyToken' length string to compare to
                string compareString = assemblyTokens[i - 1].Substring(assemblyTokens[i - 1].Length - publicKeyTokenLiteral.Length);

                // Comparing only the tail of the section matches keys such as ", PublicKeyToken"
                // without trimming the leading separator.
                if (compareString.Equals(publicKeyTokenLiteral))
                {
                    // There might be more than one section after the token, there will always
                    // be a version section. Make sure that there is at leat enough room for 
                    // the token and get it.
                    if (assemblyTokens[i].Length < 17)
                        return assemblyTokens[i];
                    else
                        return assemblyTokens[i].Substring(0, 16);
                }
            }

            // Returned when no PublicKeyToken key is found, so callers never receive null.
            return string.Empty;
        }


        /// <summary>
        /// Serializes an object and then deserializes it, to perform a deep clone.
        /// </summary>
        /// <param name="source">The object to deep clone</param>
        /// <returns>a new object with the same state as this one</returns>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static object CloneSerializableObject(ISerializable source)
        {
            if (source == null)
                return null;

            // The deep copy works only if every object reachable from source can be serialized;
            // otherwise Serialize throws and the stream is left open.
            BinaryFormatter formatter = new BinaryFormatter();
            System.IO.MemoryStream memory = new System.IO.MemoryStream();

            // Simple assembly style records assembly names without full version detail, so the
            // clone can be read back if the version differs.
            formatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;

            formatter.Serialize(memory, source);

            // The stream must be rewound after writing, or Deserialize would start reading at the
            // end.
            memory.Position = 0;
            object result = formatter.Deserialize(memory);
            memory.Close();

            return result;
        }

        /// <summary>
        /// True if Dispose(void) has been called
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool Disposed
        {
            get { return this.disposed; }
        }

        #region Methods

            #region Public Methods

        /// <summary>
        /// Disposable objects should call Dispose when they are no longer needed..
        /// </summary>
        public void Dispose()
        {
            // Guard and flag are set before OnDispose, so a reentrant Dispose call from OnDispose
            // does nothing.
            if (!disposed)
            {
                disposed = true;
                this.OnDispose();
            }
        }

        /// <summary>
        /// Throws an ObjectDisposedException if the object has already been disposed.
        /// </summary>
        public void VerifyNotDisposed()
        {
            if (this.Disposed)
                throw new ObjectDisposedException(this.GetType().ToString());
        }

        /// <summary>
        /// ConverValue is called to convert the value object to the destination type using the type converter accociated with the destinationType.
        /// </summary>
        /// <param name="value">The value to convert</param>
        /// <param name="destinationType">The type of the result</param>
        /// <returns>The converted value object</returns>
        public static object ConvertValue(object value, Type destinationType)
        {
            if (null == value || null == destinationType)
                return null;

            Type originalType = value.GetType();
            // Same type is returned unchanged, and no converter lookup is done.
            if (originalType == destinationType)
                return value;

            TypeConverter converter = TypeDescriptor.GetConverter(destinationType);
            // When no conversion is possible the original value comes back unchanged, so callers
            // must check the result type.
            if (!converter.CanConvertFrom(originalType))
                return value;

            // Invariant culture keeps parsing of numbers and dates the same whatever the machine
            // locale is.
            return converter.ConvertFrom(null, CultureInfo.InvariantCulture, value);
        }

        #endregion // Public Methods

        #endregion //Methods

    }   // DisposableObject

    #endregion // DisposableObject

}
