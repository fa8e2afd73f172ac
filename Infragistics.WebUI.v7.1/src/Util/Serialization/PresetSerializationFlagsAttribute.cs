using System;

namespace Infragistics.WebUI.Util.Serialization
{
	#region PresetSerializationFlagsAttribute

    /// <summary>
    /// Used in conjunction with <see cref="PresetPropertyAttribute"/> to optimize property value serialization
    /// </summary>
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
    public class PresetSerializationFlagsAttribute : Attribute
    {
        private PresetSerializationFlags _Flags;

        /// <summary>
        /// Initializes a new instance of the PresetSerializationFlagsAttribute class
        /// </summary>
        /// <param name="flags"></param>
        public PresetSerializationFlagsAttribute(PresetSerializationFlags flags)
        {
            // The flags value is the only state, so Equals and GetHashCode are based on it alone.
            this._Flags = flags;
        }

        internal PresetSerializationFlags Flags
        {
            get { return this._Flags; }
        }

        #region GetHashCode

        /// <summary>
        /// Gets a hash code corresponding to the enum value's value.
        /// </summary>
        /// <returns>A hash code</returns>
		public override int GetHashCode()
		{
            // Matches Equals: two attributes with equal flags hash alike, as attribute lookups
            // that compare instances require.
            return this.Flags.GetHashCode();
        }

        #endregion //GetHashCode
        
        #region Equals

        /// <summary>
        /// Determines if another <see cref="PresetSerializationFlagsAttribute"/> has the same value as this instance.
        /// </summary>
        /// <param name="obj">The object (other instance) with which we are comparing this instance.</param>
        /// <returns>True if another <see cref="PresetSerializationFlagsAttribute"/> is not null and has the same value as this instance; false otherwise.</returns>
        public  override bool Equals(object obj)
        { 
			// compare based on: reference, types, and value
			if (obj == this)
				return true;

            PresetSerializationFlagsAttribute other = obj as PresetSerializationFlagsAttribute;
            // Instances of a subclass compare equal when their flags match.
            return null != other && other.Flags == this.Flags;
        }
        #endregion //Equals

        #region Static Members

        private static PresetSerializationFlagsAttribute _ResetReadOnly;
    	private static PresetSerializationFlagsAttribute _EncodeImages;

    	/// <summary>
    	/// Shared instances are built once so callers can compare against ResetReadOnly and
    	/// EncodeImages without allocating.
    	/// </summary>
    	static PresetSerializationFlagsAttribute()
		{
			_ResetReadOnly = new PresetSerializationFlagsAttribute(PresetSerializationFlags.ResetReadOnlyProperties);
			_EncodeImages = new PresetSerializationFlagsAttribute(PresetSerializationFlags.EncodeImages);
		}

		/// <summary>
		/// Gets an instance of PresetSerializationFlagsAttribute with the <see cref="PresetSerializationFlags.ResetReadOnlyProperties"/> flag set
		/// </summary>
        public static PresetSerializationFlagsAttribute ResetReadOnly
        {
            get { return _ResetReadOnly; }
        }

        /// <summary>
        /// Gets an instance of PresetSerializationFlagsAttribute with the <see cref="PresetSerializationFlags.EncodeImages"/> flag set
        /// </summary>
        public static PresetSerializationFlagsAttribute EncodeImages
        {
            get { return _EncodeImages; }
        }

        #endregion //Static Members

    }

	#endregion //PresetSerializationFlagsAttribute
}
