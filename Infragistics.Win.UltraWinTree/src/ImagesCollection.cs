#region Using directives

using System;
using System.Collections;
using System.IO;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Windows.Forms.Design;
using Infragistics.Win;
using System.Runtime.Serialization;

#endregion

namespace Infragistics.Win.UltraWinTree
{	
	/// <summary>
	/// Collection used to store Images to display with node in the LeftImages and RightImages arrays.
	/// </summary>
	[Serializable()]
	[ListBindable( false )]
	[Editor( typeof( ImagesCollectionEditor ), typeof( System.Drawing.Design.UITypeEditor ) )]
	public class ImagesCollection :
		Infragistics.Shared.DisposableObjectCollectionBase,
		System.Collections.IList,
		System.Runtime.Serialization.ISerializable
	{
		/// <summary>
		/// The default of 5 is used only when no capacity is given; deserialization can raise it
		/// but never lowers it.
		/// </summary>
		private int initialCapacity = 5;

		internal ImagesCollection( int initialCapacity )
		{
			this.initialCapacity = initialCapacity;
		}

		#region ISerializable Members

		/// <summary>
		/// Special Constructor for deserializing the object.
		/// </summary>
		/// <param name="info">SerializationInfo</param>
		/// <param name="context">StreamingContext</param>
		protected ImagesCollection( SerializationInfo info, StreamingContext context )
		{
			// Image entries are found by type; other entries are matched by name, and names
			// starting with a digit are list items.
			foreach ( SerializationEntry entry in info )
			{
				// IsSubclassOf excludes Image itself; concrete types such as Bitmap pass.
				if ( entry.ObjectType.IsSubclassOf( typeof( System.Drawing.Image ) ) )
				{
                    object imageObject =
                        Infragistics.Shared.Serialization.Utils.DeserializeProperty(
                        entry, typeof( System.Drawing.Image ), null );

                    // Entries that deserialize to null are skipped, because AddImageHelper would
                    // throw on null.
                    if ( imageObject != null )
                    {
                        this.AddImageHelper( (Image)imageObject );
                    }
				}
				else
				{
					switch ( entry.Name )
					{
						case "Count":
							{
								// Max keeps the larger of the stored count and the current
								// capacity.
								this.initialCapacity = Math.Max( this.initialCapacity, (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( int ), this.initialCapacity ) );
							}
							break;
						case "Tag":
							{
								this.DeserializeTag( entry );
							}
							break;
					}

					// The index keys written by GetObjectData start with a digit; their order in
					// the stream sets the item order.
					if ( entry.Name != null &&
                        entry.Name.Length > 0 &&
                        Char.IsNumber( entry.Name, 0 ) )
					{
						object imageProperty = Infragistics.Shared.Serialization.Utils.DeserializeObjectProperty( entry );
						this.AddImageHelper( imageProperty );
					}
				}
			}
		}

		/// <summary>
		/// Method called for serializing the object.
		/// </summary>
		/// <param name="info">SerializationInfo</param>
		/// <param name="context">StreamingContext</param>
		void System.Runtime.Serialization.ISerializable.GetObjectData( SerializationInfo info, StreamingContext context )
		{
			// Count is written first so a reader can size its storage before items arrive.
			Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Count", this.Count );

			for ( int i = 0; i < this.Count; i++ )
			{
				object item = this[i];
				// Images and other objects are written in different ways, matching the two read
				// paths in the deserializing constructor.
				if ( item is System.Drawing.Image )
					Infragistics.Shared.Serialization.Utils.SerializeProperty( info, i.ToString(), this[i] );
				else
					Infragistics.Shared.Serialization.Utils.SerializeObjectProperty( info, i.ToString(), item );
			}

			// The tag is written last; the reader finds it by name, so its position is not
			// important.
			this.SerializeTag( info );
		}

		#endregion

		#region IList Member

		#region this[int]
		object System.Collections.IList.this[ int index ]
		{
			get { return this.GetItem( index ); }
			set
			{
				// A set is a remove followed by an insert, so it raises two change notifications.
				// Removal is by index, so the item at this index is the one replaced.
				this.RemoveAt( index );
				this.InsertImageHelper( index, value );
			}
		}
		#endregion //this[int]
		/// <summary>
		/// Inidcates if the collection is has a fixed size.
		/// </summary>
		public bool IsFixedSize
		{
			get { return false; }
		}

		#region Add
		/// <summary>
		/// Adds an image to the collection.
		/// </summary>
		/// <param name="value">Image to add.</param>
		/// <returns>Index at which the image was added.</returns>
		public int Add( object value )
		{
			int retValue = this.AddImageHelper( value );
			return retValue;
		}
		#endregion //Add

		#region Remove
		/// <summary>
		/// Removes an image from the collection.
		/// </summary>
		/// <param name="value">Value to be removed.</param>
		void System.Collections.IList.Remove( object value )
		{
			this.Remove( value );
		}
		#endregion //Remove

		#region RemovedAt
		/// <summary>
		/// Removes an image at a specified index.
		/// </summary>
		/// <param name="index">Index of the item to be removed.</param>
		public void RemoveAt( int index )
		{
			// Removal goes by index, so with duplicates the item at this index is the one removed.
			this.List.RemoveAt( index );
			this.NotifyPropChange( PropertyIds.LeftImages, null );
		}
		#endregion //RemovedAt

		#region GetImageFromObject
		/// <summary>
		/// Throws for any value that is not an Image, including null.
		/// </summary>
		private System.Drawing.Image GetImageFromObject( object value )
		{
			System.Drawing.Image image = value as System.Drawing.Image;
			if ( image == null )
				throw new ArgumentException( Shared.SR.GetString( "LE_ArgumentException_0" ) );

			return image;
		}
		#endregion //GetImageFromObject

		#region Insert
		/// <summary>
		/// Insets an image e at a specified index.
		/// </summary>
		/// <param name="index">Index at which the value is to be inserted.</param>
		/// <param name="value">Image to be inserted.</param>
		void System.Collections.IList.Insert( int index, object value )
		{
			this.InsertImageHelper( index, value );
		}
		#endregion //Insert

		#region Indexer( int index )
		/// <summary>
		/// Returns and instance of the image at a specified index.
		/// </summary>
		public object this[ int index ]
		{
			get { return this.GetItem( index ); }
			set
			{
				this.RemoveAt( index );
				this.InsertImageHelper( index, value );
			}
		}
		#endregion //Indexer( int index )

		#endregion //IList Members

		#region ToString
		/// <summary>
		/// Overrides Object.ToString. Returns an empty string.
		/// </summary>
		/// <returns>Empty string.</returns>
		public override string ToString()
		{
			return "";
		}
		#endregion //ToString

		#region InitialCapacity
		/// <summary>
		/// Returns the initital capacity of the Hashtable storing the Images.
		/// </summary>
		[Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		protected override int InitialCapacity
		{
			get { return this.initialCapacity; }
		}
		#endregion //InitialCapacity

		#region AddImageHelper
		internal int AddImageHelper( object image )
		{
			int index = this.InternalAdd( image );
			// Every change reports LeftImages, whether the collection holds left or right images.
			this.NotifyPropChange( PropertyIds.LeftImages );
			return index;
		}
		#endregion //AddImageHelper

        #region InternalAdd



        /// <summary>
        /// Adds an image to the collection.
        /// </summary>
        /// <param name="image">Iamge to be added.</param>
        /// <returns>Index at which the image was added.</returns>	
        protected int InternalAdd( object image )
        {
            // Null is rejected here, so every add path refuses null items.
            if ( image == null )
                throw new ArgumentNullException( Shared.SR.GetString( "LE_ArgumentNullException_1" ) );

            // Non-Image objects are accepted; only null is refused.
            return this.List.Add( image );
        }
        #endregion // InternalAdd

        #region InternalInsert
        /// <summary>
        /// Inserts an image at a specified index.
        /// </summary>
        /// <param name="index">Index to insert the image to.</param>
        /// <param name="image">Image to be inserted.</param>
        protected void InternalInsert( int index, object image )
        {
            // Null is rejected before the list is changed.
            if ( image == null )
                throw new ArgumentNullException( Shared.SR.GetString( "LE_ArgumentNullException_2" ) );

            this.List.Insert( index, image );
        }
        #endregion // InternalInsert
        #region InternalClear

        /// <summary>
        /// Clears the collection.
        /// </summary>
        protected void InternalClear()
        {
            this.List.Clear();
        }    		
        #endregion // InternalClear
        #region InternalRemove
        
		/// <summary>
        /// Removes an image from the collection.
        /// </summary>
        /// <param name="image">Image to be removed.</param>
        protected void InternalRemove( object image )
        {
            // Removing an object that is not in the list does nothing here, but Remove still
            // raises a notification.
            this.List.Remove( image );
        }
		#endregion // InternalRemove		       

		#region InsertImageHelper
		private void InsertImageHelper( int index, object image )
		{
			this.InternalInsert( index, image );
			this.NotifyPropChange( PropertyIds.LeftImages );
		}
		#endregion //InsertImageHelper

		#region Clear
		/// <summary>
		/// Clears the collection.
		/// </summary>
		public void Clear()
		{
			this.InternalClear();
			this.NotifyPropChange( PropertyIds.LeftImages );
		}
		#endregion //Clear

		#region Remove
		/// <summary>
		/// Removes an image from the collection.
		/// </summary>
		/// <param name="value">Image to be removed.</param>
		public void Remove( object value )
		{
			this.InternalRemove( value );
			// A notification is raised even if nothing was removed.
			this.NotifyPropChange( PropertyIds.LeftImages, null );
		}
		#endregion //Remove
		
		#region GetEnumerator
		/// <summary>
		/// Implements IEnumerator.
		/// </summary>
		/// <returns>Enumerator object.</returns>
		public ImageEnumerator GetEnumerator()
		{
			return new ImageEnumerator( this );
		}
		#endregion //GetEnumerator

		#region IsReadOnly
		/// <summary>
		/// Returns false indicating that the collection is not readonly.
		/// </summary>
		public override bool IsReadOnly
		{
			get { return false; }
		}
		#endregion //IsReadOnly

		#region OnSubObjectPropChanged
		/// <summary>
		/// Called when a notification is recieved that one of the properties
		/// of a sub object has changed.
		/// </summary>
		/// <param name="propChangeInfo">Describes the source of the notification.</param>
		protected override void OnSubObjectPropChanged( Infragistics.Shared.PropChangeInfo propChangeInfo )
		{
			// Changes in contained items are passed up under the same LeftImages id.
			this.NotifyPropChange( PropertyIds.LeftImages, propChangeInfo );
		}
		#endregion //OnSubObjectPropChanged

		#region CloneFrom
        /// <summary>
        /// Clones an ImagesCollection into the current instance.
        /// </summary>
        /// <param name="imagesClone" >ImagesCollection instance to clone.</param>  
        internal void CloneFrom( ImagesCollection imagesClone )
        {
            // The list is cleared first, so the result is an exact copy, not an append.
            if ( this.Count > 0 )
				this.Clear();

			if ( imagesClone.Count == 0 )
				return;

			// Images are cloned so the two collections do not share Image instances; other objects
			// are added by reference. InternalAdd raises no per-item notification.
			for ( int i = 0; i < imagesClone.Count; i++ )
				if ( imagesClone[ i ] as System.Drawing.Image == null )
					this.InternalAdd( imagesClone[ i ] );
				else
					this.InternalAdd( ( (System.Drawing.Image)imagesClone[ i ] ).Clone() );

        }
		#endregion //CloneFrom

        bool System.Collections.IList.Contains( object value )
        {
            return base.Contains( value );
        }        
	}

	#region ImageEnumerator Class
	/// <summary>
	/// Enumerator for ImagesCollection.
	/// </summary>
	public class ImageEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
	{
		#region Constructors
		internal ImageEnumerator( ImagesCollection images )
			: base( images )
		{
		}
		#endregion //Constructors

		#region IEnumerator Memebers

		#region Current
		/// <summary>
		/// Returns an instance of the image at current index of the enumerator.
		/// </summary>
		public object Current
		{
			// Calls through the explicit IEnumerator implementation of the base class.
			get { return ( (System.Collections.IEnumerator)this ).Current; }
		}
		#endregion //Current

		#endregion //IEnumerator Memebers
	}
	#endregion //ImageEnumerator Class

	/// <summary>
	/// This class is used to display a custom collection editor that is used to bring up the Open File
	/// Dialog to bring into the collection an instance of each image selected from the dialog.
	/// </summary>
	public class ImagesCollectionEditor : System.ComponentModel.Design.CollectionEditor
	{
		#region Constructor
		/// <summary>
		/// Creates an instance of the ImagesCollectionEditor.
		/// </summary>
		/// <param name="type">Type of the collection. It must always be ImagesCollection.</param>
		public ImagesCollectionEditor( Type type )
			: base( type )
		{
		}
		#endregion //Constructor

		#region CreateInstance
		/// <summary>
		/// Creates an instance of the image to be added into the ImagesCollection.
		/// </summary>
		/// <param name="itemType">The type of instance to be created.</param>
		protected override object CreateInstance( Type itemType )
		{
			System.Windows.Forms.OpenFileDialog openFileDialog = new System.Windows.Forms.OpenFileDialog();

			// RestoreDirectory puts the working directory back after the dialog closes, so
			// choosing a file does not change later relative paths.
			openFileDialog.InitialDirectory = @"c:\";
			openFileDialog.Filter = "All image files (*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.ico,*.emf,*.wmf)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.emf;*.wmf|Bitmap files (*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.ico)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico|Metafiles(*.emf,*.wmf)|*.emf;*.wmf";
			openFileDialog.FilterIndex = 1 ;
			openFileDialog.RestoreDirectory = true;

			Image img = null;

			System.Windows.Forms.DialogResult result = openFileDialog.ShowDialog();
	        // Cancel returns null, so no item is created.
	        if ( result == System.Windows.Forms.DialogResult.OK && openFileDialog.FileName != null )
			    img = new Bitmap( openFileDialog.FileName );

			return img;
		}
		#endregion //CreateInstance
	}//End of class ImageCollectionEditor
}
