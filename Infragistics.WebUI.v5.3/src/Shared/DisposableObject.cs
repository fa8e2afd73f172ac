/*
 * Abstract base that gives derived objects a Dispose that runs only once and a disposed check,
 * plus static helpers. The helpers compare assembly public key tokens, deep-copy serializable
 * objects through a binary round trip, and convert values with type converters. Dispose sets the
 * Disposed flag before calling the derived OnDispose. HasSamePublicKey relies on
 * GetPublicKeyToken(Type), which finds the type's assembly and passes it to the Assembly overload
 * that parses the full name.
 */
using System;
using System.Resources;
using System.Runtime.Serialization.Formatters;
using System.Runtime.Serialization.Formatters.Binary;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.IO;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// DisposableObject Root Class for all Object that need Cleanup
	/// </summary>
	public abstract class DisposableObject : MarshalByRefObject, System.IDisposable
	{
        private const string publicKeyTokenLiteral = "PublicKeyToken";

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static bool HasSamePublicKey(Type type)
        {
            if (type == null)
            {
                return false;
            }

            string publicKey1 = DisposableObject.GetPublicKeyToken(type);
            string publicKey2 = DisposableObject.GetPublicKeyToken(typeof(DisposableObject));

            // Two assemblies whose names both yield the same text, including both yielding an
            // empty string, compare equal.
            return publicKey1.Equals(publicKey2);
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static string GetPublicKeyToken(Type type)
        {
            if (type == null)
            {
                throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_2"));
            }

            System.Reflection.Assembly assem = System.Reflection.Assembly.GetAssembly(type);
            return DisposableObject.GetPublicKeyToken(assem);
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static string GetPublicKeyToken(System.Reflection.Assembly assem)
        {
            if (assem == null)
            {
                throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_3"));
            }
            string fullName = assem.FullName;
            string[] strs = fullName.Split(new char[] { '=' });
                //   from higher version to lower for performance boost
            for (int i = strs.Length - 1; i > 0; i--)
            {
                // Walks the pieces backwards, testing whether the previous piece ends with the
                // literal. In the example the first step, i=3, already matches 'neutral,
                // PublicKeyToken'.
                if (strs[i - 1].Length >= DisposableObject.publicKeyTokenLiteral.Length)
                {
						 string cur = strs[i-1];
						 cur = cur.Substring(cur.Length - DisposableObject.publicKeyTokenLiteral.Length);
                    if (cur.Equals(DisposableObject.publicKeyTokenLiteral))
                    {
                        // Only up to the first 16 characters of the following piece are returned,
                        // so 'abc' comes back whole and any longer piece is cut to 16.
                        if (strs[i].Length < 17)
                        {
                            return strs[i];
                        }
                        return strs[i].Substring(0, 16);
                    }
                }
        }

            // Reached when no piece ends with the key name, for instance a full name containing no
            // '='.
            return string.Empty;
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public static object CloneSerializableObject(System.Runtime.Serialization.ISerializable source)
        {
            if (source == null)
            {
                return null;
            }

            BinaryFormatter binaryFormatter = new BinaryFormatter();
            MemoryStream s = new MemoryStream();
            // Simple assembly style writes assembly names without their version, so the read-back
            // can bind to the loaded assembly of that name.
            binaryFormatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;
			
            binaryFormatter.Serialize((Stream)s, source);
            // Rewinds the stream so Deserialize starts at the first written byte; the returned
            // graph is built anew from those bytes.
            s.Position = 0;

            object result = binaryFormatter.Deserialize((Stream)s);
            s.Close();

            return result;
        }

		bool disposed = false;
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Disposed
		{
			get { return disposed;}
		}

		protected abstract void OnDispose();
		public void Dispose() {
			// The flag is set before OnDispose, so OnDispose runs at most once, even if it calls
			// Dispose again itself.
			if (!Disposed) {
				this.disposed = true;
				OnDispose();
			}
		}
		/// <summary>
		/// Throws ObjectDisposedException, named by the runtime type, once Dispose has run.
		/// </summary>
		public void VerifyNotDisposed() {
			if (Disposed) {
				throw new ObjectDisposedException(this.GetType().ToString());
			}
		}
        
        #region TypeConverter Routine Extested from DESK

		/// <summary>
		/// Returns null for a null value or type. It returns the value unchanged when it already
		/// has the target type or when the target's converter cannot read the source type.
		/// Otherwise it returns the converter's result in invariant culture; for example, the
		/// string "12" with typeof(int) yields the integer 12.
		/// </summary>
		public static object ConvertValue(object value, Type destinationType)
		{
			if (value == null || destinationType == null)
			{
                return null;
			}

			Type sourceType = value.GetType();
			if (sourceType == destinationType)
				return value;

            TypeConverter converter = TypeDescriptor.GetConverter(destinationType)  ;
            if (! converter.CanConvertFrom(sourceType) )
            {
                return value;
            }

            return converter.ConvertFrom(null,System.Globalization.CultureInfo.InvariantCulture,value ) ;        
            

		}
	

        #endregion
	}
}
