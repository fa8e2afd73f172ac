using System;
using System.ComponentModel;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Runtime.Serialization;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win;
using Infragistics.Win.Design;
using Infragistics.Win.Pager;

namespace Infragistics.Win.UltraWinToolbars
{
	/// <summary>
	/// An <see cref="UltraToolbar"/> which is used by the <see cref="UltraToolbarsManager"/> to display Task Panes.
	/// </summary>
	/// <remarks>
	/// <para class="body">The <b>UltraTaskPaneToolbar</b> is an <see cref="UltraToolbar"/> which is used by the <see cref="UltraToolbarsManager"/> to display Task Panes. When the <see cref="UltraToolbarsManager"/> is displaying its user interface, the UltraTaskPaneToolbar will be contained within an <see cref="UltraToolbarsDockArea"/>.</para>
	/// <seealso cref="UltraTaskPaneToolbar"/>
	/// <seealso cref="UltraToolbarsManager"/>
	/// </remarks>
	[Serializable]
	[TypeConverter(typeof(UltraTaskPaneToolbar.TaskPaneToolbarConverter))]
	public class UltraTaskPaneToolbar : UltraToolbar, IToolsCollectionOwner, IDeserializationCallback
	{
		internal const int SplitterExtent = 3;

		private const int DockedContentExtentDefault = 125;
		private const int DockedContentExtentMinMaxDefault = 0;
		private const bool AllowResizeDefault = true;
		private static readonly Size FloatingContentSizeDefault = Size.Empty;
		private const int MaxHorizontalDockedMenuWidth = 200;
		private const int CachedValueIsNotSet = 0;

		internal const int PreContentAreaPaddingY = 1;

		internal const int PreNavigationButtonPadding = 3;
		internal const int PostNavigationButtonPadding = 5;
		internal const int PreNavigationSeparatorSpacing = 3;
		internal const int PostNavigationSeparatorSpacing = 3;
		internal const int NavigationSeparatorWidth = 2;
    
		internal const int PreNavigationToolSpacing = 2;

		#region History class

		[Serializable]
		internal class HistoryList : ICloneable, ISerializable
		{
			#region Constants

			private const int PositionDefault = -1;
			private const int CountDefault = 0;
			private const int MaxDepthDefault = 0;
			private const int DefaultCapacity = 16;

			#endregion // Constants

			#region Private Members

			private string[] items;
			private int position = PositionDefault;
			private int count = CountDefault;
			private int maxDepth = MaxDepthDefault;

			#endregion // Private Members

			#region Constructors

			internal HistoryList()
				: this(DefaultCapacity)
			{

			}

			internal HistoryList(int capacity)
			{
				this.Capacity = capacity;
			}

			#endregion // Constructors

			#region ISerializable Deserialization Constructor

			/// <summary>
			/// Deserialization Constructor
			/// </summary>
			/// <param name="info">The object to populate with serialization information.</param>
			/// <param name="context">The destination context of the serialization.</param>
			protected HistoryList(SerializationInfo info, StreamingContext context)
			{
				// Entries not present in the stream keep their field defaults: position -1, count
				// 0, maxDepth 0.
				foreach (SerializationEntry entry in info)
				{
					switch (entry.Name)
					{
						case "Items":
							items = (string[])Utils.DeserializeProperty(entry, typeof(string[]), items);
							break;
						case "MaxDepth":
							maxDepth = (int)Utils.DeserializeProperty(entry, typeof(int), maxDepth);
							break;
						case "Count":
							count = (int)Utils.DeserializeProperty(entry, typeof(int), count);
							break;
						case "Position":
							position = (int)Utils.DeserializeProperty(entry, typeof(int), position);
							break;

					}
				}

				// The array is only serialized when non-empty, so a missing entry gets a fresh
				// default-sized array. Capacity and CurrentItem rely on a non-null array.
				if (items == null)
					items = new string[DefaultCapacity];
			}

			#endregion ISerializable Deserialization Constructor

			#region Properties
        

			#region CanMoveBack

			public bool CanMoveBack
			{
				get
				{ 
					// Position 0 is the oldest entry, so back is possible only from index 1
					// onward. An empty list (position -1) cannot move.
					return position > 0; 
				}
			}

			#endregion CanMoveBack

			#region CanMoveForward

			public bool CanMoveForward
			{
				get
				{
					// On an empty list this is -1 < -1, which is false.
					return position < count - 1; 
				}
			}

			#endregion CanMoveForward

			#region Capacity

			public int Capacity
			{
				get
				{
					return items.Length;
				}
				set
				{
					// Setting the same length is a no-op. This also guards the first call from the
					// constructor, when items is still null.
					if (items != null && value == items.Length)
						return;

					// Shrinking below the number of stored entries would lose history, so it is
					// rejected.
					if (value < count)
						throw new ArgumentOutOfRangeException();

					// A capacity of 0 or less falls back to DefaultCapacity (16), so the array is
					// never empty. TrimToSize on an empty list therefore leaves 16 slots, not 0.
					if (value > 0)
					{
						string[] newItems = new string[value];

						if (count > 0)
							Array.Copy(items, 0, newItems, 0, count);

						items = newItems;
					}
					else
						items = new string[DefaultCapacity];
				}
			}

			#endregion Capacity

			#region Count

			public int Count
			{
				get
				{
					return count;
				}
			}

			#endregion Count

			#region CurrentItem

			public string CurrentItem
			{
				get
				{
					// Position is -1 only before the first Add or after Clear or Remove emptied
					// the list.
					return ( position >= 0 )
						? items[position]
						: null;
				}
			}

			#endregion CurrentItem

			#region MaxDepth

			public int MaxDepth
			{
				get
				{
					return maxDepth;
				}
				set
				{
					if ( value < 0 )
						throw new ArgumentOutOfRangeException();

					maxDepth = value;

					this.EnforceMaxDepth();
				}
			}

			#endregion MaxDepth

			#endregion Properties

			#region Methods

			#region Public Methods

			#region Add
        
			/// <summary>
			/// Adding while positioned before the end drops every forward entry first, like a
			/// browser history. With A,B,C at position 0, adding D gives A,D with position 1. When
			/// already at the last item and the array is full, the array grows instead.
			/// </summary>
			public int Add( string item )
			{
				if (position == count - 1 && count == items.Length)
					EnsureCapacity(count + 1);
				else if (position < count - 1)
				{
					// Clears the discarded forward slots so the array holds no stale keys past
					// count.
					Array.Clear(items, position+1, count-1-position);
					count = position + 1;
				}

				position++;
				// Count always becomes position + 1, so after an Add there is nothing to move
				// forward to.
				count = position + 1;
				items[position] = item;

				// Trimming runs after the add, so a MaxDepth of 3 holding A,B,C becomes B,C,D
				// after adding D.
				this.EnforceMaxDepth();

				return position;
			}

			#endregion Add

			#region Clear

			public void Clear()
			{
				Array.Clear(items, 0, count);
				count = 0;
				position = PositionDefault;
			}

			#endregion Clear

			#region Clone
			
			public object Clone()
			{
				// The clone starts with a default array that is immediately replaced by a copy of
				// this one. Later edits to either list do not affect the other.
				HistoryList clone = new HistoryList();

				clone.items = (string[])this.items.Clone();
				clone.count = this.count;
				clone.maxDepth = this.maxDepth;
				clone.position = this.position;

				return clone;
			}

			#endregion Clone
        
			#region EnforceMaxDepth

			/// <summary>
			/// Keeps only the newest maxDepth entries. A maxDepth of 0 means unlimited, and a list
			/// already within the limit is left alone.
			/// </summary>
			private void EnforceMaxDepth()
			{
				if ( maxDepth == MaxDepthDefault || maxDepth >= count )
					return;

				// Example: count 5, maxDepth 3 gives startIndex 2. With position 4, entries 2..4
				// are kept and position becomes 2.
				int startIndex = count - maxDepth;
				// If the current position is older than startIndex, copying starts at the position
				// instead, so the current item is never trimmed away. Example: count 5, maxDepth
				// 3, position 1 copies entries 1..3 and position becomes 0.
				int minimumPositionNotChanged = Math.Min( position, startIndex );

				string[] newItems = new string[maxDepth];

				// The copy length is capped by both maxDepth and the number of entries left after
				// the start, so it never reads past count.
				Array.Copy( items, minimumPositionNotChanged, newItems, 0, Math.Min( maxDepth, count - minimumPositionNotChanged  ) );

				position -= minimumPositionNotChanged;

				items = newItems;
				// Count is set to maxDepth even when fewer entries were copied. In that case the
				// trailing slots are null.
				count = maxDepth;
			}

			#endregion EnforceMaxDepth

			#region EnsureCapacity

			private void EnsureCapacity( int min )
			{
				if ( items.Length >= min )
					return;

				// Capacity doubles as the list grows, for example 16 to 32. It only jumps straight
				// to min when doubling is still too small.
				int newCapacity = items.Length == 0
					? DefaultCapacity
					: items.Length * 2;

				if ( newCapacity < min )
				{
					newCapacity = min;
				}

				this.Capacity = newCapacity;
			}

			#endregion EnsureCapacity

			#region MoveBack

			public void MoveBack()
			{
				if ( position > 0 )
				{
					position--;
				}
			}

			#endregion MoveBack

			#region MoveForward

			public void MoveForward()
			{
				if ( position < count - 1 )
				{
					position++;
				}
			}

			#endregion MoveForward

			#region TrimToSize

			public void TrimToSize()
			{
				this.Capacity = count;
			}

			#endregion TrimToSize

			#region Remove
        
			/// <summary>
			/// Removes every entry equal to text and compacts the list in place. When
			/// removeDuplicateConsecutiveItems is set, it also collapses entries that would end up
			/// adjacent and equal after the removal. Example: A,B,A with B removed gives A.
			/// </summary>
			public void Remove( string text, bool removeDuplicateConsecutiveItems )
			{
				if ( count == 0 )
					return;

				int newCount = 0;

				for ( int i = 0; i < count; i++ )
				{
					// The flag means "drop this entry". It is set either when the entry matches
					// text or when it equals the last entry kept.
					bool identicalToPrevious = items[i] == text;

					if ( !identicalToPrevious && removeDuplicateConsecutiveItems && newCount > 0 )
						identicalToPrevious = items[newCount - 1] == items[i];

					if ( identicalToPrevious )
					{
						items[i] = null;

						// If the current item is dropped, the position moves to the slot the next
						// kept entry will occupy. The clamp after the loop handles the case where
						// nothing follows.
						if ( position == i )
							position = newCount;

						continue;
					}

					if ( i != newCount )
						items[newCount] = items[i];

					// A kept entry that was current keeps the position pointing at its new,
					// compacted index.
					if ( position == i )
						position = newCount;

					newCount++;
				}

				count = newCount;

				// After removals the position may point past the end. Clamping leaves -1 when the
				// list became empty, so CurrentItem returns null.
				if ( position > count - 1 )
					position = count - 1;
			}

			#endregion Remove

			#endregion Public Methods

			#region ISerializable Members

			/// <summary>
			/// Only non-default values are written. The deserialization constructor restores the
			/// defaults for anything left out.
			/// </summary>
			void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
			{
				if ( items.Length > 0 )
					Utils.SerializeProperty(info, "Items", items);

				if ( maxDepth != MaxDepthDefault )
					Utils.SerializeProperty(info, "MaxDepth", maxDepth);

				if ( count != CountDefault )
					Utils.SerializeProperty(info, "Count", count);

				if ( position != PositionDefault )
					Utils.SerializeProperty(info, "Position", position);
			}

			#endregion ISerializable Members

			#endregion Methods
		}

		#endregion // History class
    
		#region TaskPaneToolPropertyUITypeEditor class

		/// <summary>
		/// The UITypeEditor for the <see cref="UltraTaskPaneToolbar.SelectedTaskPaneTool"/> property.
		/// </summary>
		public sealed class TaskPaneToolPropertyUITypeEditor : UITypeEditorListBase
		{
			#region GetListItems

			protected override object[] GetListItems(ITypeDescriptorContext context, IServiceProvider provider, object value, ref object currentEntry)
			{
				UltraTaskPaneToolbar ownerComponent = context == null ? null : context.Instance as UltraTaskPaneToolbar;

				if (ownerComponent == null)
					return new object[0];

				ArrayList items = new ArrayList();

				// Lists only visible tools. The current selection is preselected in the list when
				// it is among them.
				foreach (ToolBase tool in ownerComponent.Tools)
				{
					if (tool.VisibleResolved)
					{
						items.Add(tool);

						if (tool == ownerComponent.SelectedTaskPaneTool)
							currentEntry = tool;

					}
				}

				object[] returnValue = (object[])items.ToArray(typeof(object));
				return returnValue;
			}

			#endregion // GetListItems

			#region ValidateEditItem

			protected override object ValidateEditItem(ITypeDescriptorContext context, IServiceProvider provider, object value,
				object selectedEntry)
			{
				return selectedEntry;
			}

			#endregion // ValidateEditItem
		}

		#endregion // TaskPaneToolPropertyUITypeEditor class

		#region TaskPaneToolPropertyTypeConverter class

		/// <summary>
		/// The type converter for properties which set tools.
		/// </summary>
		public sealed class TaskPaneToolPropertyTypeConverter : TypeConverter
		{
		}

		#endregion // TaskPaneToolPropertyTypeConverter class

		#region TaskPaneToolbarConverter class

		/// <summary>
		/// A type converter for <see cref="UltraTaskPaneToolbar"/> to expose designable properties.
		/// </summary>
		/// <seealso cref="UltraTaskPaneToolbar"/>
		///
		public class TaskPaneToolbarConverter : UltraToolbar.ToolbarConverter
		{
			#region GetPropertiesHelper

			/// <summary>
			/// Hides IsMainMenuBar from the property grid for task pane toolbars.
			/// </summary>
			private bool FilterOutProperty(PropertyDescriptor pd)
			{
				switch (pd.DisplayName)
				{

					case "IsMainMenuBar": return true;

					default: return false;
				}

			}

			#endregion GetPropertiesHelper

			#region GetProperties

			/// <summary>
			/// Gets the collection of properties supported by <see cref="UltraTaskPaneToolbar"/>.
			/// </summary>
			/// <param name="context"></param>
			/// <param name="value">The <see cref="UltraTaskPaneToolbar"/> whose properties are to be returned.</param>
			/// <param name="attributes"></param>
			/// <returns></returns>
			public override PropertyDescriptorCollection GetProperties(System.ComponentModel.ITypeDescriptorContext context, object value, Attribute[] attributes)
			{
				// get the base properties
				//
				PropertyDescriptorCollection pdc = base.GetProperties(context, value, attributes);

				int count = 0;
				int i;

				// Counts first so the descriptor array is allocated at its exact size.
				for (i = 0; i < pdc.Count; i++)
					if (FilterOutProperty(pdc[i]) == false)
						count++;

				System.ComponentModel.PropertyDescriptor[] pds = new System.ComponentModel.PropertyDescriptor[count];

				int n = 0;

				for (i = 0; i < pdc.Count; i++)
					if (FilterOutProperty(pdc[i]) == false)
					{
						pds[n] = pdc[i];
						n++;
					}

				return new PropertyDescriptorCollection(pds);
			}

			#endregion GetProperties
		}

		#endregion // TaskPaneToolbarConverter class

		#region Member Variables

		private string selectedTaskPaneToolKey = null;
		private string homeTaskPaneToolKey = null;

		private int dockedContentExtent = DockedContentExtentDefault;
		private int dockedContentExtentMin = DockedContentExtentMinMaxDefault;
		private int dockedContentExtentMax = DockedContentExtentMinMaxDefault;

		private Size floatingContentSize = FloatingContentSizeDefault;
		private Size floatingContentSizeMin = FloatingContentSizeDefault;
		private Size floatingContentSizeMax = FloatingContentSizeDefault;
    
		private ToolBase homeTaskPaneTool = null;
		private ToolBase selectedTaskPaneTool = null;

		// Store settings so we can serialize the menu dropdown button's settings
		// when it's actually used instead at design/run-time.
		// 
		private MenuSettings serializedMenuSettings;

		private NavigationButtonStyle navigationButtonStyle = NavigationButtonStyle.Default;
		private DefaultableBoolean allowNavigationViaMenu = DefaultableBoolean.Default;
		private bool allowResize = AllowResizeDefault;
		private DefaultableBoolean showHomeButton = DefaultableBoolean.Default;

		private bool wasEnterInvokedForContentControl = false;

		#region Appearance Properties

		private AppearanceHolder activeCaptionAppearanceHolder = null;
		private AppearanceHolder appearanceHolder = null;
		private AppearanceHolder hotTrackScrollButtonAppearanceHolder = null;
		private AppearanceHolder navigationButtonAreaAppearanceHolder = null;
		private AppearanceHolder scrollButtonAppearanceHolder = null;

		#endregion // Appearance Properties

		#region Navigation Area Properties

		private TaskPaneToolbarMenuTool navigationMenuTool = null;
		private TaskPaneToolbarLabelTool navigationLabelTool = null;

		#endregion // Navigation Area Properties

		private UltraToolbar headerToolbar = null;
		private ToolbarCloseButtonTool closeButtonTool = null;

		#region Navigation Button Properties

		private TaskPaneNavigationTool navigateHomeTool = null;
		private TaskPaneNavigationTool navigatePreviousTool = null;
		private TaskPaneNavigationTool navigateNextTool = null;

		#endregion // Navigation Button Properties

		private PagerInfo pagerInfo = null;

		private HistoryList history = null;

		// Used for mdi merge tools.
		//
		private HistoryList snapShotMdiMergedHistoryList = null;
		private HistoryList snapShotNonMdiMergeHistoryList = null;

		// Cached values used while resizing.
		//
		private int cachedMinimumHeaderWidth = CachedValueIsNotSet;
		private int cachedHeaderHeight = CachedValueIsNotSet;

		private TaskPaneToolResizeMode toolResizeMode = TaskPaneToolResizeMode.Default;

		#endregion // Member Variables

		#region Constructor
		/// <summary>
		/// Initializes a new <see cref="UltraTaskPaneToolbar"/>.
		/// </summary>
		/// <param name="key">The toolbar key.</param>
		/// <remarks>
		/// <p><seealso cref="UltraTaskPaneToolbar"/> for an example.</p>
		/// </remarks>
		public UltraTaskPaneToolbar(string key)
			: base(key)
		{
		}
		#endregion //Constructor

		#region Ctor (Deserialization)

		/// <summary>
		/// Deserialization Constructor
		/// </summary>
		/// <param name="info">The object to populate with serialization information.</param>
		/// <param name="context">The destination context of the serialization.</param>
		protected UltraTaskPaneToolbar(SerializationInfo info, StreamingContext context)
			: base(info, context)
		{
			// Every setting starts from its default, so values absent from the stream, which are
			// only written when non-default, read back as defaults.
			this.dockedContentExtent = DockedContentExtentDefault;
			this.dockedContentExtentMin = DockedContentExtentMinMaxDefault;
			this.dockedContentExtentMax = DockedContentExtentMinMaxDefault;
			this.floatingContentSize = FloatingContentSizeDefault;
			this.floatingContentSizeMin = FloatingContentSizeDefault;
			this.floatingContentSizeMax = FloatingContentSizeDefault;
			this.navigationButtonStyle = NavigationButtonStyle.Default;
			this.allowNavigationViaMenu = DefaultableBoolean.Default;
			this.allowResize = AllowResizeDefault;
			this.showHomeButton = DefaultableBoolean.Default;

			this.wasEnterInvokedForContentControl = false;

			this.cachedMinimumHeaderWidth = CachedValueIsNotSet;
			this.cachedHeaderHeight = CachedValueIsNotSet;

			// Mdi Related.
			//
			this.snapShotMdiMergedHistoryList = null;
			this.snapShotNonMdiMergeHistoryList = null;

			this.toolResizeMode = TaskPaneToolResizeMode.Default;
			
			foreach (SerializationEntry entry in info)
			{
				switch (entry.Name)
				{

					#region Appearance

					case "Appearance":
						this.appearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry,
							typeof(AppearanceHolder),
							null);
						break;
					case "NavigationButtonAreaAppearance":
						this.navigationButtonAreaAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry,
							typeof(AppearanceHolder),
							null);
						break;
					case "ActiveCaptionAppearance":
						this.activeCaptionAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry,
							typeof(AppearanceHolder),
							null);
						break;
					case "ScrollButtonAppearance":
						this.scrollButtonAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry,
							typeof(AppearanceHolder),
							null);
						break;
					case "HotTrackScrollButtonAppearance":
						this.hotTrackScrollButtonAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry,
							typeof(AppearanceHolder),
							null);
						break;

					#endregion // Appearance

					#region Behaior

					case "AllowResize":
						this.allowResize = (bool)Utils.DeserializeProperty(entry, typeof(bool),
							this.allowResize);
						break;
					case "AllowNavigationViaMenu":
						this.allowNavigationViaMenu = (DefaultableBoolean)Utils.DeserializeProperty(entry, typeof(DefaultableBoolean),
							this.allowNavigationViaMenu);
						break;

					#endregion // Behaior

					#region ContentExtent

					case "DockedContentExtent":
						this.dockedContentExtent = (int)Utils.DeserializeProperty(entry,
							typeof(int),
							this.dockedContentExtent);
						break;
					case "DockedContentExtentMin":
						this.dockedContentExtentMin = (int)Utils.DeserializeProperty(entry,
							typeof(int),
							this.dockedContentExtentMin);
						break;
					case "DockedContentExtentMax":
						this.dockedContentExtentMax = (int)Utils.DeserializeProperty(entry,
							typeof(int),
							this.dockedContentExtentMax);
						break;

					#endregion // ContentExtent

					#region FloatingContentSize

					case "FloatingContentSize":
						this.floatingContentSize = (Size)Utils.DeserializeProperty(entry,
							typeof(Size),
							this.floatingContentSize);
						break;
					case "FloatingContentSizeMin":
						this.floatingContentSizeMin = (Size)Utils.DeserializeProperty(entry,
							typeof(Size),
							this.floatingContentSizeMin);
						break;
					case "FloatingContentSizeMax":
						this.floatingContentSizeMax = (Size)Utils.DeserializeProperty(entry,
							typeof(Size),
							this.floatingContentSizeMax);
						break;

					#endregion // FloatingContentSize

					#region Tools

					case "HomeTaskPaneToolKey":
						this.homeTaskPaneToolKey = (string)Utils.DeserializeProperty(entry,
							typeof(string),
							this.homeTaskPaneToolKey);
						break;
					case "SelectedTaskPaneToolKey":
						this.selectedTaskPaneToolKey = (string)Utils.DeserializeProperty(entry,
							typeof(string),
							this.selectedTaskPaneToolKey);
						break;

					#endregion // Tools

					#region NavigationAreaAppearance

					case "NavigationButtonStyle":
						this.navigationButtonStyle = (NavigationButtonStyle)Utils.DeserializeProperty(entry,
							typeof(NavigationButtonStyle),
							this.navigationButtonStyle);
						break;

					case "NavigationMenuSettings":
						this.serializedMenuSettings = (MenuSettings)Utils.DeserializeProperty(entry, typeof(MenuSettings), this.serializedMenuSettings);
						break;

					case "ShowHomeButton":
						this.showHomeButton = (DefaultableBoolean)Utils.DeserializeProperty(entry,
							typeof(DefaultableBoolean),
							this.showHomeButton);
						break;

					#endregion // NavigationAreaAppearance

					case "ToolResizeMode":
						this.toolResizeMode = (TaskPaneToolResizeMode)Utils.DeserializeProperty(entry,
							typeof(TaskPaneToolResizeMode), this.toolResizeMode);
						break;

					#region Mdi Related

					// The merged snapshot goes to its own field. "HistoryList" becomes the active
					// history.
					case "MdiMergedHistoryList":
						this.snapShotMdiMergedHistoryList = (HistoryList)Utils.DeserializeProperty(entry, typeof(HistoryList), this.snapShotMdiMergedHistoryList);
						break;
					case "HistoryList":
						this.history = (HistoryList)Utils.DeserializeProperty(entry, typeof(HistoryList), this.history);
						break;

					#endregion // Mdi Related

				}
			}

		}

		#endregion //Ctor (Deserialization)		

		#region Appearance Properties

		#region Appearance
		/// <summary>
		/// Provides access to the <see cref="Infragistics.Win.AppearanceBase"/> object that contains the visual settings for the object.
		/// </summary>
		/// <remarks>
		/// <para class="body">The <b>Appearance</b> object determines the visual properties for theobject.</para>
		/// </remarks>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase Appearance
		{
			get
			{
				if (this.appearanceHolder == null)
					this.CreateAppearanceHolder(ref this.appearanceHolder);

				return this.appearanceHolder.Appearance;
			}
			set
			{
				this.SetAppearanceHolder(ref this.appearanceHolder, value);

				this.NotifyPropChange(PropertyIds.Appearance);
			}
		}

		/// <summary>
		/// Returns true if the <see cref="Appearance"/> object has been allocated.
		/// </summary>
		/// <remarks>
		/// <p class="body">Checking the value of this property before referencing the Appearance property allows you to avoid allocating an object unnecessarily.</p>
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasAppearance
		{
			get
			{
				return this.appearanceHolder != null &&
					this.appearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="Appearance"/> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeAppearance()
		{
			return this.appearanceHolder != null &&
				this.appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the Appearance to its default state.
		/// </summary>
		public void ResetAppearance()
		{
			if (this.HasAppearance)
			{
				this.appearanceHolder.Reset();

				this.NotifyPropChange(PropertyIds.Appearance);
			}
		}

		#endregion // Appearance

		#region NavigationButtonAreaAppearance

		/// <summary>
		/// Provides access to the <see cref="Infragistics.Win.AppearanceBase"/> object that contains the visual settings for the object.
		/// </summary>
		/// <remarks>
		/// <para class="body">The <b>Appearance</b> object determines the visual properties for theobject.</para>
		/// </remarks>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_NavigationButtonAreaAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase NavigationButtonAreaAppearance
		{
			get
			{
				if (this.navigationButtonAreaAppearanceHolder == null)
					this.CreateAppearanceHolder(ref this.navigationButtonAreaAppearanceHolder);

				return this.navigationButtonAreaAppearanceHolder.Appearance;
			}
			set
			{
				this.SetAppearanceHolder(ref this.navigationButtonAreaAppearanceHolder, value);

				this.NotifyPropChange(PropertyIds.NavigationButtonAreaAppearance);
			}
		}

		/// <summary>
		/// Returns true if the <see cref="NavigationButtonAreaAppearance" /> object has been allocated.
		/// </summary>
		/// <remarks>
		/// <p class="body">Checking the value of this property before referencing the Appearance property allows you to avoid allocating an object unnecessarily.</p>
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasNavigationButtonAreaAppearance
		{
			get
			{
				return this.navigationButtonAreaAppearanceHolder != null &&
					this.navigationButtonAreaAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="NavigationButtonAreaAppearance" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeNavigationButtonAreaAppearance()
		{
			return this.navigationButtonAreaAppearanceHolder != null &&
				this.navigationButtonAreaAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the NavigationButtonAreaAppearance to its default state.
		/// </summary>
		public void ResetNavigationButtonAreaAppearance()
		{
			if ( this.HasNavigationButtonAreaAppearance )
			{
				this.navigationButtonAreaAppearanceHolder.Reset();

				this.NotifyPropChange(PropertyIds.NavigationButtonAreaAppearance);
			}
		}

		#endregion // NavigationButtonAreaAppearance

		#region ActiveCaptionAppearance

		/// <summary>
		/// Provides access to the <see cref="Infragistics.Win.AppearanceBase"/> object that contains the visual settings for the object.
		/// </summary>
		/// <remarks>
		/// <para class="body">The <b>Appearance</b> object determines the visual properties for theobject.</para>
		/// </remarks>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_ActiveCaptionAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ActiveCaptionAppearance
		{
			get
			{
				if (this.activeCaptionAppearanceHolder == null)
					this.CreateAppearanceHolder(ref this.activeCaptionAppearanceHolder);

				return this.activeCaptionAppearanceHolder.Appearance;
			}
			set
			{
				this.SetAppearanceHolder(ref this.activeCaptionAppearanceHolder, value);

				this.NotifyPropChange(PropertyIds.ActiveCaptionAppearance);
			}
		}

		/// <summary>
		/// Returns true if the <see cref="ActiveCaptionAppearance" /> object has been allocated.
		/// </summary>
		/// <remarks>
		/// <p class="body">Checking the value of this property before referencing the Appearance property allows you to avoid allocating an object unnecessarily.</p>
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasActiveCaptionAppearance
		{
			get
			{
				return this.activeCaptionAppearanceHolder != null &&
					this.activeCaptionAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ActiveCaptionAppearance" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeActiveCaptionAppearance()
		{
			return this.activeCaptionAppearanceHolder != null &&
				this.activeCaptionAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the ActiveCaptionAppearance to its default state.
		/// </summary>
		public void ResetActiveCaptionAppearance()
		{
			if ( this.HasActiveCaptionAppearance )
			{
				this.activeCaptionAppearanceHolder.Reset();
				this.NotifyPropChange(PropertyIds.ActiveCaptionAppearance);
			}
		}

		#endregion // ActiveCaptionAppearance

		#region ScrollButtonAppearance

		/// <summary>
		/// Provides access to the <see cref="Infragistics.Win.AppearanceBase"/> object that contains the visual settings for the object.
		/// </summary>
		/// <remarks>
		/// <para class="body">The <b>Appearance</b> object determines the visual properties for theobject.</para>
		/// </remarks>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_ScrollButtonAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ScrollButtonAppearance
		{
			get
			{
				if (this.scrollButtonAppearanceHolder == null)
					this.CreateAppearanceHolder(ref this.scrollButtonAppearanceHolder);

				return this.scrollButtonAppearanceHolder.Appearance;
			}
			set
			{
				this.SetAppearanceHolder(ref this.scrollButtonAppearanceHolder, value);

				this.NotifyPropChange(PropertyIds.ScrollButtonAppearance);
			}
		}

		/// <summary>
		/// Returns true if the <see cref="Appearance" /> object has been allocated.
		/// </summary>
		/// <remarks>
		/// <p class="body">Checking the value of this property before referencing the Appearance property allows you to avoid allocating an object unnecessarily.</p>
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasScrollButtonAppearance
		{
			get
			{
				return this.scrollButtonAppearanceHolder != null &&
					this.scrollButtonAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ScrollButtonAppearance" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeScrollButtonAppearance()
		{
			return this.scrollButtonAppearanceHolder != null &&
				this.scrollButtonAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the ScrollButtonAppearance to its default state.
		/// </summary>
		public void ResetScrollButtonAppearance()
		{
			if ( this.HasScrollButtonAppearance )
			{
				this.scrollButtonAppearanceHolder.Reset();

				this.NotifyPropChange(PropertyIds.ScrollButtonAppearance);
			}
		}

		#endregion // ScrollButtonAppearance

		#region HotTrackScrollButtonAppearance

		/// <summary>
		/// Provides access to the <see cref="Infragistics.Win.AppearanceBase"/> object that contains the visual settings for the object.
		/// </summary>
		/// <remarks>
		/// <para class="body">The <b>Appearance</b> object determines the visual properties for theobject.</para>
		/// </remarks>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_HotTrackScrollButtonAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase HotTrackScrollButtonAppearance
		{
			get
			{
				if ( this.hotTrackScrollButtonAppearanceHolder == null )
					this.CreateAppearanceHolder( ref this.hotTrackScrollButtonAppearanceHolder );

				return this.hotTrackScrollButtonAppearanceHolder.Appearance;
			}
			set
			{
				this.SetAppearanceHolder( ref this.hotTrackScrollButtonAppearanceHolder, value );
				this.NotifyPropChange( PropertyIds.HotTrackScrollButtonAppearance );
			}
		}

		/// <summary>
		/// Returns true if the <see cref="Appearance" /> object has been allocated.
		/// </summary>
		/// <remarks>
		/// <p class="body">Checking the value of this property before referencing the Appearance property allows you to avoid allocating an object unnecessarily.</p>
		/// </remarks>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasHotTrackScrollButtonAppearance
		{
			get
			{
				return this.hotTrackScrollButtonAppearanceHolder != null && 
					this.hotTrackScrollButtonAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="HotTrackScrollButtonAppearance" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeHotTrackScrollButtonAppearance()
		{
			return this.hotTrackScrollButtonAppearanceHolder != null &&
				this.hotTrackScrollButtonAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the HotTrackScrollButtonAppearance to its default state.
		/// </summary>
		public void ResetHotTrackScrollButtonAppearance()
		{
			if ( this.HasHotTrackScrollButtonAppearance )
			{
				this.hotTrackScrollButtonAppearanceHolder.Reset();
				this.NotifyPropChange( PropertyIds.HotTrackScrollButtonAppearance );
			}
		}
		#endregion // HotTrackScrollButtonAppearance
		
		#endregion // Appearance Properties
		
		#region AllowNavigationViaMenu

		/// <summary>
		/// Determines whether the user can navigate between tools using a drop-down menu on the content header.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <see cref="AllowNavigationViaMenu"/> property determines whether the user can navigate between tools using a drop-down menu on the content header.</p>
		/// <para class="body">By default, the <b>AllowNavigationViaMenu</b> is set to <b>Default</b>, which means that <see cref="AllowNavigationViaMenuResolved"/> is determined based on the <see cref="HasMultipleVisibleTaskPaneTools"/> property.</para>
		/// <para class="body">If <b>AllowNavigationViaMenu</b> is set to <b>True</b>, the user can navigate between tools using the drop-down menu on the content header even if <see cref="HasMultipleVisibleTaskPaneTools"/> is <b>False</b> (which means there is only one task pane tool and the user therefore only has access to it).</para>
		/// <seealso cref="AllowNavigationViaMenuResolved"/> <seealso cref="NavigationButtonStyle"/> <seealso cref="NavigationButtonStyleResolved"/>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_AllowNavigationViaMenu")]
		[LocalizedCategory("LC_Behavior")]
		public DefaultableBoolean AllowNavigationViaMenu
		{
			get
			{
				return this.allowNavigationViaMenu;
			}
			set
			{
				if (value == this.allowNavigationViaMenu)
					return;

				this.VerifyCanBeModified();

				this.allowNavigationViaMenu = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.AllowNavigationViaMenu );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="AllowNavigationViaMenu" /> property needs to be serialized.
		/// </summary>		
		protected bool ShouldSerializeAllowNavigationViaMenu()
		{
			return this.allowNavigationViaMenu != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the AllowNavigationViaMenu to its default state.
		/// </summary>		
		public void ResetAllowNavigationViaMenu()
		{
			this.AllowNavigationViaMenu = DefaultableBoolean.Default;
		}

		/// <summary>
		/// Returns true if drop-down buttons are enabled for navigation.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool AllowNavigationViaMenuResolved
		{
			get
			{
				// At design time or without a manager the menu is always allowed. With Default, it
				// is allowed only when more than one task pane tool is visible.
				if ( this.ToolbarsManager == null || this.ToolbarsManager.IsDesignMode )
					return true;
				switch ( this.allowNavigationViaMenu )
				{
					case DefaultableBoolean.True:
						return true;

					case DefaultableBoolean.False:
						return false;

					default:
					case DefaultableBoolean.Default:
						return this.HasMultipleVisibleTaskPaneTools;
				}
			}
		}

		#endregion // AllowNavigationViaMenu

		#region AllowResize

		/// <summary>
		/// Determines whether the user can resize the docked task pane.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property determines whether the user can resize the task pane toolbar when it is docked to an edge of the client area.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_AllowResize")]
		[LocalizedCategory("LC_Behavior")]
		public bool AllowResize
		{
			get
			{
				return this.allowResize;
			}
			set
			{
				if (value == this.allowResize)
					return;

				this.VerifyCanBeModified();

				this.allowResize = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.AllowResize );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="AllowResize" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeAllowResize()
		{
			return this.allowResize != AllowResizeDefault;
		}

		/// <summary>
		/// Resets the AllowResize to its default state.
		/// </summary>
		public void ResetAllowResize()
		{
			this.AllowResize = AllowResizeDefault;
		}

		internal bool AllowResizeResolved
		{
			get
			{
				// At design time, resizing is allowed unless the toolbar is inherited. At run time
				// the setting is used as is.
				bool isDesignMode = this.ToolbarsManager != null && this.ToolbarsManager.IsDesignMode;

				if ( isDesignMode )
					return !this.Inherited;
			
				
				return this.allowResize;
			}
		}

		#endregion // AllowResize

		#region DockedContentExtent

		/// <summary>
		/// Determines the size of the client area of the task pane when it is docked.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property determines the size of the client area of the task pane when it is docked.</p>
		/// <p class="body">In this context, the extent can be thought of as the height (if docked to the top or bottom of the client area) or the width (if docked to the left or right) of the toolbar.</p>
		/// <seealso cref="DockedContentExtentMin"/>
		/// <seealso cref="DockedContentExtentMax"/>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_DockedContentExtent")]
		[LocalizedCategory("LC_Appearance")]
		public int DockedContentExtent
		{
			get
			{
				return this.dockedContentExtent;
			}
			set
			{
				if (value == this.dockedContentExtent)
					return;

				this.VerifyCanBeModified();

				// Verify docked content extent
				//
				if ( value < 0 )
					throw new ArgumentOutOfRangeException( "DockedContentExtentMax", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "DockedContentExtentMax", DockedContentExtentMinMaxDefault));

				// Assign new docked content extent
				//
				this.dockedContentExtent = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.DockedContentExtent );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="DockedContentExtent" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeDockedContentExtent()
		{
			return this.dockedContentExtent != DockedContentExtentDefault;
		}

		/// <summary>
		/// Resets the DockedContentExtent to its default state.
		/// </summary>		
		public void ResetDockedContentExtent()
		{
			this.DockedContentExtent = DockedContentExtentDefault;
		}

		#endregion // DockedContentExtent

		#region DockedContentExtentMin

		/// <summary>
		/// Indicates the minimum size of the client area of the task pane when docked.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property indicates the minimum size of the client area of the task pane when it is docked.</p>
		/// <p class="body">In this context, the extent can be thought of as the height (if docked to the top or bottom of the client area) or the width (if docked to the left or right) of the toolbar.</p>
		/// <seealso cref="DockedContentExtent"/>
		/// <seealso cref="DockedContentExtentMax"/>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_DockedContentExtentMin")]
		[LocalizedCategory("LC_Appearance")]
		public int DockedContentExtentMin
		{
			get
			{
				return this.dockedContentExtentMin;
			}
			set
			{
				this.VerifyCanBeModified();
			
				// Verify docked content extent
				//
				if ( value < 0 )
					throw new ArgumentOutOfRangeException( "DockedContentExtentMax", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "DockedContentExtentMax", DockedContentExtentMinMaxDefault));

				// Assign new docked content extent
				//
				this.dockedContentExtentMin = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.DockedContentExtentMin );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="DockedContentExtentMin" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeDockedContentExtentMin()
		{
			return this.dockedContentExtentMin != DockedContentExtentMinMaxDefault;
		}

		/// <summary>
		/// Resets the DockedContentExtentMin to its default state.
		/// </summary>		
		public void ResetDockedContentExtentMin()
		{
			this.DockedContentExtentMin = DockedContentExtentMinMaxDefault;
		}

		#endregion // DockedContentExtentMin

		#region DockedContentExtentMax

		/// <summary>
		/// Indicates the maximum extent of the client area of the task pane when docked.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property indicates the maximum extent of the client area of the task pane when it is docked.</p>
		/// <p class="body">In this context, the extent can be thought of as the height (if docked to the top or bottom of the client area) or the width (if docked to the left or right) of the toolbar.</p>
		/// <seealso cref="DockedContentExtent"/>
		/// <seealso cref="DockedContentExtentMin"/>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_DockedContentExtentMax")]
		[LocalizedCategory("LC_Appearance")]
		public int DockedContentExtentMax
		{
			get
			{
				return this.dockedContentExtentMax;
			}
			set
			{
				this.VerifyCanBeModified();

				// Verify docked content extent
				//
				if ( value < 0 )
					throw new ArgumentOutOfRangeException( "DockedContentExtentMax", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "DockedContentExtentMax", DockedContentExtentMinMaxDefault));

				// Assign new docked content extent
				//
				this.dockedContentExtentMax = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.DockedContentExtentMax );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="DockedContentExtentMax" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeDockedContentExtentMax()
		{
			return this.dockedContentExtentMax != DockedContentExtentMinMaxDefault;
		}

		/// <summary>
		/// Resets the DockedContentExtentMax to its default state.
		/// </summary>		
		public void ResetDockedContentExtentMax()
		{
			this.DockedContentExtentMax = DockedContentExtentMinMaxDefault;
		}

		#endregion // DockedContentExtentMax

		#region FloatingContentSize

		/// <summary>
		/// Indicates the size of the client area of the floating task pane toolbar.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property indicates the size of the client area of the floating task pane toolbar.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_FloatingContentSize")]
		[LocalizedCategory("LC_Appearance")]
		[RefreshProperties(RefreshProperties.Repaint)]
		public Size FloatingContentSize
		{
			get
			{
				return this.floatingContentSize;
			}
			set
			{
				this.VerifyCanBeModified();

				// Verify size
				//
				if ( value.Width < 0 || value.Height < 0 )
					throw new ArgumentOutOfRangeException( "FloatingContentSize", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "FloatingContentSize", Size.Empty));

				// Reset the size set by the user if it was bigger than the new content size
				base.InternalSetFloatingSize( Size.Empty );

				// Assign new size
				//
				this.floatingContentSize = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.FloatingContentSize );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="FloatingContentSize" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeFloatingContentSize()
		{
			return this.floatingContentSize != FloatingContentSizeDefault;
		}

		/// <summary>
		/// Resets the FloatingContentSize to its default state.
		/// </summary>		
		public void ResetFloatingContentSize()
		{
			this.FloatingContentSize = FloatingContentSizeDefault;
		}

		#endregion // FloatingContentSize

		#region FloatingContentSizeMin

		/// <summary>
		/// Indicates the minimum size of the client area of the floating task pane toolbar.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property indicates the minimum size of the client area of the floating task pane toolbar.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_FloatingContentSizeMin")]
		[LocalizedCategory("LC_Behavior")]
		public Size FloatingContentSizeMin
		{
			get
			{
				return this.floatingContentSizeMin;
			}
			set
			{
				if (value == this.floatingContentSizeMin)
					return;

				// Verify size
				//
				if ( value.Width < 0 || value.Height < 0 )
					throw new ArgumentOutOfRangeException( "FloatingContentSizeMin", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "FloatingContentSizeMin", Size.Empty));

				// Assign new size
				//
				this.floatingContentSizeMin = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.FloatingContentSizeMin );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="FloatingContentSizeMin" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeFloatingContentSizeMin()
		{
			return this.floatingContentSizeMin != FloatingContentSizeDefault;
		}

		/// <summary>
		/// Resets the FloatingContentSizeMin to its default state.
		/// </summary>		
		public void ResetFloatingContentSizeMin()
		{
			this.FloatingContentSizeMin = FloatingContentSizeDefault;
		}

		#endregion // FloatingContentSizeMin

		#region FloatingContentSizeMax

		/// <summary>
		/// Indicates the biggest size of the client area of the floating task pane toolbar.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property indicates the biggest size of the client area of the floating task pane toolbar.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_FloatingContentSizeMax")]
		[LocalizedCategory("LC_Behavior")]
		public Size FloatingContentSizeMax
		{
			get
			{
				return this.floatingContentSizeMax;
			}
			set
			{
				if (value == this.floatingContentSizeMax)
					return;

				// Verify size
				//
				if ( value.Width < 0 || value.Height < 0 )
					throw new ArgumentOutOfRangeException( "FloatingContentSizeMax", value, 
						SR.GetString("LE_ArgumentOutOfRange_ValueTooLow", "FloatingContentSizeMax", Size.Empty));

				// Assign new size
				//
				this.floatingContentSizeMax = value;

				// Notify property changed
				//
				this.NotifyPropChange( PropertyIds.FloatingContentSizeMax );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="FloatingContentSizeMax" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeFloatingContentSizeMax()
		{
			return this.floatingContentSizeMax != FloatingContentSizeDefault;
		}

		/// <summary>
		/// Resets the FloatingContentSizeMax to its default state.
		/// </summary>		
		public void ResetFloatingContentSizeMax()
		{
			this.FloatingContentSizeMax = FloatingContentSizeDefault;
		}

		#endregion // FloatingContentSizeMax
		
		#region HomeTaskPaneTool

		/// <summary>
		/// Determines the <see cref="ToolBase"/> which is displayed when the user navigates to the 'home' tool.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property determines the <see cref="ToolBase"/> which is displayed when the user navigates to the 'home' tool.</p>
		/// </remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_HomeTaskPaneTool")]
		[LocalizedCategory("LC_Behavior")]
		[TypeConverter(typeof(TaskPaneToolPropertyTypeConverter))]
		[Editor(typeof(TaskPaneToolPropertyUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		public ToolBase HomeTaskPaneTool
		{
			get
			{
				return this.homeTaskPaneTool;
			}
			set
			{
				if (this.homeTaskPaneTool == value)
					return;

				// Verify the Tool.
				//
				if ( value != null && !(value is TaskPaneTool) && !(value.UnderlyingTool is TaskPaneTool) )
				{
					// A merge placeholder that has no underlying tool yet is accepted, so layouts
					// can load before the merge supplies the real tool.
					if ( !(value is MdiMergePlaceholderTool) || value.UnderlyingTool != null )
						throw new ArgumentException(SR.GetString("LE_V2_Exception_125", "HomeTaskPaneTool"));
				}
                
				// Ensure that the tool is a member of the ToolsCollection
				//
				if (value != null)
				{
					int index = this.Tools.IndexOf(value.Key);
					if (index < 0 && this.ToolbarsManager != null)
						throw new ArgumentException(SR.GetString("LE_V2_Exception_126"));

					// The collection's instance for that key is stored, not the caller's.
					value = this.Tools[index];
				}

				this.homeTaskPaneTool = value;
				// A live tool replaces any key waiting from deserialization.
				this.homeTaskPaneToolKey = null;

				this.VerifyNavigateButtonState();
                
				this.NotifyPropChange(PropertyIds.HomeTaskPaneTool);
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="HomeTaskPaneTool" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeHomeTaskPaneTool()
		{
			return this.HomeTaskPaneTool != null;
		}

		/// <summary>
		/// The <see cref="ToolBase.Key"/> of the <see cref="HomeTaskPaneTool"/> .
		/// </summary>
		/// <remarks>
		/// This property is useful when searching for a Tool can be a time-consuming process. The <see cref="ToolBase.Key"/> property of the Tool 
		/// is a unique identifier which will return the <see cref="HomeTaskPaneTool"/> instantly.
		/// </remarks>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[DefaultValue(null)]        
		public string HomeTaskPaneToolKey
		{
			get
			{
				if ( this.homeTaskPaneTool != null )
					return this.homeTaskPaneTool.Key;
				else
					return this.homeTaskPaneToolKey;
			}
			set
			{
				this.homeTaskPaneToolKey = value;

				// The key is resolved right away when a manager and a matching tool exist.
				// Otherwise it is kept and resolved later by Initialize or OnAddedToCollection.
				this.InitializeSerializedToolsFromKey();
			}
		}

		#endregion // HomeTaskPaneTool        

		#region IsActive

		/// <summary>
		/// Returns true if the associated content control is currently visible.
		/// </summary>
		[Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public bool IsActive
		{
			get
			{
				if ( this.ToolbarsManager == null )
					return false;

				return this.ToolbarsManager.IsTaskPaneToolbarActive( this );
			}
		}

		#endregion // IsActive

		#region NavigationButtonStyle

		/// <summary>
		/// Determines the style of navigation button displayed in the navigation area (NavigateNextTool tool and NavigatePreviousTool tool).
		/// </summary>
		/// <remarks>
		/// The <see cref="NavigationButtonStyle"/> property determines the style of the navigation buttons displayed in the navigation area of the task pane. By default, the NavigationButtonStyle is set to <b>Default</b>, which means that <see cref="NavigationButtonStyleResolved"/> will return <see cref="NavigationButtonStyle.None"/> if there is only one visible <see cref="TaskPaneTool"/> in the Tools collection, or <see cref="NavigationButtonStyle.History"/> otherwise.
		/// <p class="body">When the <see cref="NavigationButtonStyle"/> is set to <b>History</b>, the tools correspond to the user's history list and function like the back and forward buttons in Internet Explorer.</p> <p class="body">When the <see cref="NavigationButtonStyle"/> is set to <b>Linear</b>, the back and forward buttons step through the tools in a linear fashion. There is no differentiation between what the user has seen and has not seen. Instead, the tools are simply stepped through in the order that they appear in the Tools collection.</p> <seealso cref="NavigationButtonStyle"/>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_NavigationButtonStyle")]
		[LocalizedCategory("LC_Behavior")]
		public NavigationButtonStyle NavigationButtonStyle
		{
			get
			{
				return this.navigationButtonStyle;
			}
			set
			{
				if (this.navigationButtonStyle == value)
					return;

				if (!Enum.IsDefined(typeof(NavigationButtonStyle), value))
					throw new System.ComponentModel.InvalidEnumArgumentException("NavigationButtonStyle", (int)value, typeof(NavigationButtonStyle));

				this.navigationButtonStyle = value;

				this.VerifyNavigateButtonState();
                
				this.NotifyPropChange(PropertyIds.NavigationButtonStyle);
			}
		}

		/// <summary>
		/// Returns <see cref="NavigationButtonStyle"/> based of the setting of <see cref="NavigationButtonStyle"/>.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public NavigationButtonStyle NavigationButtonStyleResolved
		{
			get
			{
				if (this.navigationButtonStyle != NavigationButtonStyle.Default)
					return this.navigationButtonStyle;

				// If we are windows.form.desinging we don't want to call a Tools property because it may convert placeholdet to mdi merge tools
				// which may not be available when windows.forms.designing, but are available
				// when the designer is closed.
				if (this.ToolbarsManager != null  &&
					!this.ToolbarsManager.IsDesignMode  &&
					!this.HasMultipleVisibleTaskPaneTools)
					return NavigationButtonStyle.None;
				
				return NavigationButtonStyle.History;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="NavigationButtonStyle" /> object contains any property changes that need to be serialized.
		/// </summary>		
		protected bool ShouldSerializeNavigationButtonStyle()
		{
			return this.NavigationButtonStyle != NavigationButtonStyle.Default;
		}

		/// <summary>
		/// Resets the NavigationButtonStyle to its default state.
		/// </summary>		
		public void ResetNavigationButtonStyle()
		{
			this.NavigationButtonStyle = NavigationButtonStyle.Default;
		}

		#endregion // NavigationButtonStyle

		#region NavigationMenuSettings
		/// <summary>
		/// Indicates a value indicating how items on its menu should display.
		/// </summary>
		/// <seealso cref="MenuSettings"/>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_NavigationMenuSettings")]
		[LocalizedCategory("LC_Appearance")]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		public MenuSettings NavigationMenuSettings
		{
			get
			{
				return this.NavigationMenuTool.Settings;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="NavigationMenuSettings"/> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeNavigationMenuSettings()
		{
			return this.navigationMenuTool != null && this.navigationMenuTool.ShouldSerializeSettings();
		}

		/// <summary>
		/// Resets the NavigationMenuSettings to its default state.
		/// </summary>
		public void ResetNavigationMenuSettings()
		{
			if (this.navigationMenuTool != null)
				this.navigationMenuTool.ResetSettings();
		}
		#endregion Menu
		
		#region ScrollPosition

		/// <summary>
		/// Returns or sets the position of the scroll control.
		/// </summary>
		/// <remarks>
		/// <p class="body">If setting the value, ensure that it is a valid value that is less than or equal to <see cref="UltraTaskPaneToolbar.ScrollPositionMaximum"/> and greater than or equal to <see cref="UltraTaskPaneToolbar.ScrollPositionMinimum"/>.</p>
		/// <seealso cref="ScrollPositionMinimum"/> <seealso cref="ScrollPositionMaximum"/>
		/// </remarks>
		[Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int ScrollPosition
		{
			get
			{
				// Reading the position does not create the pager info. Without one it returns 0.
				if ( this.pagerInfo == null )
					return 0;

				return this.PagerInfo.Position;
			}
			set
			{
				if ( this.PagerInfo.Position != value )
				{
					this.PagerInfo.Position = value;

					if ( this.ToolbarsManager != null )
					{
						// The dock area's child elements are marked dirty so the scrolled content
						// is laid out again.
						UltraToolbarsDockArea dockArea = this.ToolbarsManager.GetToolbarDockArea( this );
						
						dockArea.DirtyChildElements();
					}
				}
			}
		}

		/// <summary>
		/// Returns the minimum scroll position.
		/// </summary>
		/// <remarks>
		/// <p class="body">Always returns zero.</p>
		/// <seealso cref="ScrollPositionMaximum"/>
		/// </remarks>
		[Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int ScrollPositionMinimum
		{
			get
			{
				return 0;
			}
		}

		/// <summary>
		/// Returns the upper limit for <see cref="UltraTaskPaneToolbar.ScrollPosition"/>.
		/// </summary>
		/// <remarks>
		/// <p class="body">Returns the largest value to which the scroll control can be set. Attempts to set <see cref="UltraTaskPaneToolbar.ScrollPosition"/> to values greater than this value will result in the setting being coerced to this value.</p>
		/// <seealso cref="ScrollPositionMinimum"/>
		/// </remarks>
		[Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int ScrollPositionMaximum
		{
			get
			{
				return this.PagerInfo.MaximumScrollPosition;
			}
		}

		#endregion // ScrollPosition

		#region SelectedTaskPaneTool

		/// <summary>
		/// Determines the selected <see cref="ToolBase"/>.
		/// </summary>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_SelectedTaskPaneTool")]
		[LocalizedCategory("LC_Behavior")]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[TypeConverter(typeof(TaskPaneToolPropertyTypeConverter))]
		[Editor(typeof(TaskPaneToolPropertyUITypeEditor), typeof(System.Drawing.Design.UITypeEditor))]
		public ToolBase SelectedTaskPaneTool
		{
			get
			{
				return this.selectedTaskPaneTool;
			}
			set
			{
				SetSelectedTaskPaneTool( value, true );
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="SelectedTaskPaneTool" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeSelectedTaskPaneTool()
		{
			return this.SelectedTaskPaneTool != null;
		}

		/// <summary>
		/// The <see cref="ToolBase.Key"/> of the <see cref="SelectedTaskPaneTool"/> .
		/// </summary>
		/// <remarks>
		/// This property is useful when searching for a Tool can be a time-consuming process. The <see cref="ToolBase.Key"/> property of the Tool 
		/// is a unique identifier which will return the <see cref="SelectedTaskPaneTool"/> instantly.
		/// </remarks>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[DefaultValue(null)]
		public string SelectedTaskPaneToolKey
		{
			get
			{
				if ( this.selectedTaskPaneTool != null )
					return this.selectedTaskPaneTool.Key;
				else
					return this.selectedTaskPaneToolKey;
			}
			set
			{
				this.selectedTaskPaneToolKey = value;

				this.InitializeSerializedToolsFromKey();
			}
		}

		#endregion // SelectedTaskPaneTool
        
		#region ShowHomeButton

		/// <summary>
		/// Indicates whether the <see cref="HomeTaskPaneTool"/> should be displayed in the Navigation Area.
		/// </summary>
		/// <remarks>
		/// <p class="body">If <b>Default</b>, the display of the HomeTaskPaneTool depends on the <see cref="UltraToolbarsManager.Style">Toolbar Style</see> - OfficeXP and Office2000 hide the button; other styles display it.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_ShowHomeButton")]
		[LocalizedCategory("LC_Appearance")]
		public DefaultableBoolean ShowHomeButton 
		{
			get
			{
				return this.showHomeButton;
			}
			set
			{
				if (this.showHomeButton == value)
					return;

				this.VerifyCanBeModified();

				if (!Enum.IsDefined(typeof(DefaultableBoolean), value))
					throw new System.ComponentModel.InvalidEnumArgumentException("ShowHomeButton", (int)value, typeof(DefaultableBoolean));

				this.showHomeButton = value;

				this.NotifyPropChange(PropertyIds.ShowHomeButton);
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ShowHomeButton" /> object contains any property changes that need to be serialized.
		/// </summary>
		protected bool ShouldSerializeShowHomeButton()
		{
			return this.ShowHomeButton != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the ShowHomeButton to its default state.
		/// </summary>
		public void ResetShowHomeButton()
		{
			this.ShowHomeButton = DefaultableBoolean.Default;
		}

		/// <summary>
		/// Returns true if the <see cref="ShowHomeButton"/> is set to <see cref="DefaultableBoolean.True"/>.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ShowHomeButtonResolved
		{
			get
			{
				switch (this.showHomeButton)
				{
					case DefaultableBoolean.True:	return true;
					case DefaultableBoolean.False:	return false;

					default:
						{
							if (this.ToolbarsManager == null)
								return false;

							// If we are windows.form.desinging we don't want to call a Tools property because it may convert placeholdet to mdi merge tools
							// which may not be available when windows.forms.designing, but are available
							// when the designer is closed.
							if (!this.ToolbarsManager.IsDesignMode  &&  !this.HasMultipleVisibleTaskPaneTools)
								return false;

							switch (this.ToolbarsManager.Style)
							{
								case ToolbarStyle.OfficeXP:
								case ToolbarStyle.Office2000:
									return false;

								default:
									return true;
							}
						}
				}
			}
		}

		#endregion // ShowHomeButton

		#region ToolResizeMode

		/// <summary>
		/// Returns or sets a value indicating how the control should be sized within the task pane toolbar's content area.
		/// </summary>
		[LocalizedDescription("LD_UltraTaskPaneToolbar_P_ToolResizeMode")]
		[LocalizedCategory("LC_Behavior")]
		public TaskPaneToolResizeMode ToolResizeMode
		{
			get { return this.toolResizeMode; }
			set
			{
				if (this.toolResizeMode == value)
					return;

				this.VerifyCanBeModified();

				if (!Enum.IsDefined(typeof(TaskPaneToolResizeMode), value))
					throw new System.ComponentModel.InvalidEnumArgumentException("ToolResizeMode", (int)value, typeof(TaskPaneToolResizeMode));

				this.toolResizeMode = value;

				this.NotifyPropChange(PropertyIds.ToolResizeMode);
			}
		}
		
		internal protected bool ShouldSerializeToolResizeMode()
		{
			return this.ToolResizeMode != TaskPaneToolResizeMode.Default;
		}

		/// <summary>
		/// Resets the <see cref="ToolResizeMode"/> to its default value.
		/// </summary>
		public void ResetToolResizeMode()
		{
			this.ToolResizeMode = TaskPaneToolResizeMode.Default;
		}

		#endregion //ToolResizeMode

		#region Internal Properties

		internal ToolbarCloseButtonTool CloseButtonTool
		{
			get
			{
				if ( this.closeButtonTool == null )
					this.closeButtonTool = new ToolbarCloseButtonTool(this);

				return this.closeButtonTool;
			}
		}
		
		/// <summary>
		/// True between the content control's Enter and its Leave or disposal.
		/// </summary>
		internal bool WasEnterInvokedForContentControl
		{
			get { return this.wasEnterInvokedForContentControl; }
		}

		internal string HeaderMenuCaption
		{
			get
			{
				if ( this.ShowHeaderLabelInToolbar )
					return null;

				return this.SelectedToolHeaderCaption;
			}
		}


		internal string HeaderLabelCaption
		{
			get
			{
				if ( this.ShowHeaderLabelInToolbar == false )
					return null;

				if ( this.ShowInsertNewToolMessage )
					return SR.GetString( "NewToolPlaceHolderCaption" );

				return this.SelectedToolHeaderCaption;

			}
		}


		internal string HeaderMenuToolToolTipText
		{
			get
			{
				return SR.GetString("TaskPaneNavigationMenuToolTip");
			}
		}

		internal UltraToolbar HeaderToolbar
		{
			get
			{
				if ( this.headerToolbar == null )
				{
					// The header toolbar shares this toolbar's settings.
					// InternalSetToolbarSettings keeps it in step when they are replaced.
					this.headerToolbar = new UltraToolbar(this);
					this.headerToolbar.InternalSetToolbarSettings(this.Settings);
				}

				return this.headerToolbar;
			}
		}

		/// <summary>
		/// Returns the header toolbar height.
		/// </summary>
		internal int HeaderToolbarHeight
		{
			get
			{
				// While resizing, the height cached by OnResizeBegin is returned as is. It already
				// includes the 25-pixel floor, since it was read through this same property.
				if (this.cachedHeaderHeight != CachedValueIsNotSet)
					return this.cachedHeaderHeight;

				int height = this.HeaderToolbar.Height;

				// The MS colors header is always at least 25 pixels.
				//
				if (null != this.ToolbarsManager && null != this.ToolbarsManager.MSColors)
					return Math.Max(25, height);

				return height;
			}
		}



		internal int HeaderAreaHeight
		{
			get
			{
				int headerAreaHeight = this.HeaderToolbarHeight;

				if ( this.ShowNavigationArea )
					headerAreaHeight += this.NavigationAreaHeight;

				// Add 1 pixel padding above the content area.
				// 
				headerAreaHeight += PreContentAreaPaddingY;

				return headerAreaHeight;
			}
		}

		internal int InternalDockedContentExtent
		{
			get
			{
				return this.dockedContentExtent;
			}
		}

		internal int NavigationAreaHeight
		{
			get
			{
				return this.NavigateHomeTool.MinimumSize.Height;
			}
		}

		internal int NavigationAreaWidth
		{
			get
			{
				// Example, history style with separators: 2 + back + (3 + 2 + 3) + 2 + forward,
				// then 8 + 2 + home, plus 3 + 5 of outer padding.
				int navigationAreaWidth = 0;

				if ( this.ShowNextPreviousButtons )
				{
					navigationAreaWidth += PreNavigationToolSpacing +
						this.NavigatePreviousTool.CalculateLogicalSizeOfToolInstance().Width;
					
					if ( this.NavigateNextTool.IsFirstInGroupResolved )
						navigationAreaWidth += PreNavigationSeparatorSpacing + NavigationSeparatorWidth + PostNavigationSeparatorSpacing;
					
					navigationAreaWidth += PreNavigationToolSpacing +
						this.NavigateNextTool.CalculateLogicalSizeOfToolInstance().Width;
				}

				if ( this.ShowHomeButtonResolved )
				{
					// The separator before home is added only when other buttons precede it, so a
					// home-only area has no leading separator.
					if ( navigationAreaWidth != 0 && this.NavigateHomeTool.IsFirstInGroupResolved )
						navigationAreaWidth += PreNavigationSeparatorSpacing + NavigationSeparatorWidth + PostNavigationSeparatorSpacing;
					
					navigationAreaWidth += PreNavigationToolSpacing +
						this.NavigateHomeTool.CalculateLogicalSizeOfToolInstance().Width;
				}

				// Outer padding is always added, so even an area with no buttons reports 8.
				navigationAreaWidth += PreNavigationButtonPadding + PostNavigationButtonPadding;

				return navigationAreaWidth;
			}
		}

		internal TaskPaneNavigationTool NavigateHomeTool
		{
			get
			{
				if ( this.navigateHomeTool == null )
				{
					this.navigateHomeTool = new TaskPaneNavigationTool( this, TaskPaneNavigationToolType.Home ); 
					// Home always starts a group, so a separator is drawn before it whenever other
					// buttons precede it.
					this.navigateHomeTool.InstanceProps.IsFirstInGroup = true;
					this.navigateHomeTool.SharedProps.Enabled = this.CanNavigateToHomeTool;
				}

				return this.navigateHomeTool;
			}
		}

		internal TaskPaneNavigationTool NavigatePreviousTool
		{
			get
			{
				if ( this.navigatePreviousTool == null )
				{
					this.navigatePreviousTool = new TaskPaneNavigationTool(this, TaskPaneNavigationToolType.Back); 
					this.navigatePreviousTool.InstanceProps.IsFirstInGroup = true;
					// The initial enabled state comes from history. VerifyNavigateButtonState
					// adjusts it for Linear and None.
					this.navigatePreviousTool.SharedProps.Enabled = this.History.CanMoveBack;
				}

				return this.navigatePreviousTool;
			}
		}

		internal TaskPaneNavigationTool NavigateNextTool
		{
			get
			{
				if ( this.navigateNextTool == null )
				{
					this.navigateNextTool = new TaskPaneNavigationTool(this, TaskPaneNavigationToolType.Forward); 
					this.navigateNextTool.InstanceProps.IsFirstInGroup = true;
					this.navigateNextTool.SharedProps.Enabled = this.History.CanMoveForward;
				}

				// Refreshed on every access, so a change of toolbar style takes effect. Under
				// Office2000 and OfficeXP, forward sits in the same group as back, so no separator
				// is drawn between them.
				if ( this.ToolbarsManager != null )
				{
					// Office2000 style does not have the non-last buttons
					// in toolbars have the first in group flag set to true.
					// 
					if ( this.ToolbarsManager.Style == ToolbarStyle.Office2000 || 
						this.ToolbarsManager.Style == ToolbarStyle.OfficeXP )
						this.navigateNextTool.InstanceProps.IsFirstInGroup = false;
					else
						this.navigateNextTool.InstanceProps.IsFirstInGroup = true;
				}

				return this.navigateNextTool;
			}
		}

		internal TaskPaneToolbarLabelTool NavigationLabelTool
		{
			get
			{
				if ( this.navigationLabelTool == null )
				{
					this.navigationLabelTool = new TaskPaneToolbarLabelTool( this );
					this.navigationLabelTool.SubObjectPropChanged += this.SubObjectPropChangeHandler;
					this.navigationLabelTool.SharedProps.Spring = true;
				}

				return this.navigationLabelTool;
			}
		}

		internal TaskPaneToolbarMenuTool NavigationMenuTool
		{
			get
			{
				if ( this.navigationMenuTool == null )
				{
					this.navigationMenuTool = new TaskPaneToolbarMenuTool( this );
					this.navigationMenuTool.SubObjectPropChanged += this.SubObjectPropChangeHandler;
					this.navigationMenuTool.SharedProps.Spring = true;

					// Same width rule as on DockedPosition changes, applied at creation for the
					// current position.
					switch ( this.DockedPosition )
					{
						case DockedPosition.Top:
						case DockedPosition.Bottom:
							this.navigationMenuTool.SharedProps.MaxWidth = MaxHorizontalDockedMenuWidth;
							break;
					}
			
					this.navigationMenuTool.InstanceProps.IsFirstInGroup = true;
					this.navigationMenuTool.InternalSetTools(this.Tools);
				}

				return this.navigationMenuTool;
			}
		}

		internal int MaximumDockedExtent
		{
			// A max of 0 means unlimited and yields int.MaxValue. Otherwise the result is a full
			// docked extent. Example: max 200 docked top, with a header of 25 and resizing on,
			// gives 25 + 3 + 200 = 228.
			get
			{
				if (this.dockedContentExtentMax == DockedContentExtentMinMaxDefault)
					return int.MaxValue;

				int size = 0;

				switch ( this.DockedPosition )
				{
					case DockedPosition.Top:
					case DockedPosition.Bottom:
						size += this.HeaderToolbarHeight;
						break;
				}

				if (this.AllowResize)
					size += SplitterExtent;

				size += this.dockedContentExtentMax;

				return size;
			}
		}

		internal int MinimumDockedExtent
		{
			// Docked left or right, the header does not add to the width. Instead the width is
			// raised to fit the header tools and the navigation area. Example: min 0, header width
			// 120 and resizing on gives 123.
			get
			{
				int size = this.dockedContentExtentMin;

				switch ( this.DockedPosition )
				{
					case DockedPosition.Top:
					case DockedPosition.Bottom:
						size += this.HeaderToolbarHeight;
						break;
					case DockedPosition.Left:
					case DockedPosition.Right:
						size = Math.Max( size, this.MinimumHeaderToolbarWidth );

						if ( this.ShowNavigationArea )
							size = Math.Max( size, this.NavigationAreaWidth );
						break;
				}

				if (this.AllowResize)
					size += SplitterExtent;

				return size;
			}
		}

		internal Infragistics.Win.Pager.UltraPagerContentControl PagerContentControl
		{
			get
			{
				if ( null == this.ToolbarsManager )
					return null;
				
				UltraPagerContentControl pagerControl = this.ToolbarsManager.GetToolbarPagerControl( this );
				return pagerControl;
			}
		}

		internal PagerInfo PagerInfo
		{
			get
			{
				if ( this.pagerInfo == null )
				{
					this.pagerInfo = new PagerInfo();

					this.pagerInfo.SubObjectPropChanged += this.SubObjectPropChangeHandler;
					this.pagerInfo.PositionInfoChanged += this.OnPagerPositionChanged;
					this.pagerInfo.Scrolling += this.OnPagerScrolling;
					this.pagerInfo.PagerControlResize += this.OnPagerInitializeControlSize;
					this.pagerInfo.PaintContentArea += this.OnPagerContentAreaPaint;
					this.pagerInfo.ScrollButtonResolveCallback = this.OnResolvePagerScrollButtonAppearance;
					this.pagerInfo.HotTrackScrollButtonResolveCallback = this.OnResolvePagerHotTrackScrollButtonAppearance;
				}

				// The pager display style follows the manager's style on every access. Other
				// styles keep whatever was set last.
				if ( this.ToolbarsManager != null )
				{
					switch ( this.ToolbarsManager.Style )
					{
						case ToolbarStyle.Office2000:
							this.pagerInfo.DisplayStyle = PagerDisplayStyle.Standard;
							break;
						case ToolbarStyle.OfficeXP:
							this.pagerInfo.DisplayStyle = PagerDisplayStyle.OfficeXP;
							break;
						case ToolbarStyle.Office2003:
							this.pagerInfo.DisplayStyle = PagerDisplayStyle.Office2003;
							break;
						case ToolbarStyle.VisualStudio2005:
							this.pagerInfo.DisplayStyle = PagerDisplayStyle.VisualStudio2005;
							break;
					}
                }
				
				return this.pagerInfo;
			}
		}

		internal bool ShowHeaderLabelInToolbar
		{
			get
			{
				// If no drop down is set, then the label is displayed
				//
				if ( this.AllowNavigationViaMenuResolved == false )
					return true;
				
				if ( null == this.ToolbarsManager )
					return true;

				if ( this.ShowInsertNewToolMessage )
					return true;

				switch ( this.ToolbarsManager.Style )
				{
					case ToolbarStyle.OfficeXP:
					case ToolbarStyle.Office2000:
						return true;
				}

				return false;
			}
		}

		internal bool ShowInsertNewToolMessage
		{
			get
			{
				// At design time an empty toolbar shows an insert-new-tool message instead of a
				// caption.
				return null != this.ToolbarsManager 
					&& this.ToolbarsManager.IsDesignMode 
					&& this.Tools.Count == 0;
			}
		}

		internal bool ShowNavigationMenuInToolbar
		{
			get
			{
				return AllowNavigationViaMenuResolved;
			}
		}

		internal bool ShowHomeButtonInToolbar
		{
			get
			{
				if ( ! this.ShowHomeButtonResolved )
					return false;

				return !this.ShowNavigationArea;
			}

		}

		internal bool ShowNavigationArea
		{
			get
			{
				// The separate navigation area exists only when docked left, right or floating and
				// an MS color table is in use. Otherwise the buttons go into the header toolbar.
				if ( this.DockedPosition == DockedPosition.Top || this.DockedPosition == DockedPosition.Bottom )
					return false;

				if ( null == this.ToolbarsManager || null == this.ToolbarsManager.MSColors )
					return false;

				// If either the ShowHomeButton property is set or if we need next/previous
				// buttons, then return true;
				return this.ShowHomeButtonResolved || this.ShowNextPreviousButtons;
			}
		}

		internal bool ShowNextPreviousButtons
		{
			get
			{
				return NavigationButtonStyle.None != this.NavigationButtonStyleResolved;
			}
		}

		internal bool ShowNextPreviousButtonInToolbar
		{
			get
			{
				// If the buttons aren't displayed anywhere, return false
				//
				if ( false == this.ShowNextPreviousButtons )
					return false;
				
				return !this.ShowNavigationArea;
			}

		}

		internal UltraTaskPaneToolbar UnderlyingTaskPaneToolbar
		{
			get
			{
				// A toolbar that is its own underlying toolbar is treated as having none, so its
				// appearances are not merged twice.
				if ( this.UnderlyingToolbar == null || this.UnderlyingToolbar == this )
					return null;

				return this.UnderlyingToolbar as UltraTaskPaneToolbar;
			}
		}

		#endregion // Internal Properties

		#region Private Properties

		/// <summary>
		/// The docked size along the docking axis: the content extent, plus the splitter when
		/// resizing is allowed, plus the header height when docked top or bottom. Example: 125 + 3
		/// + 25 = 153.
		/// </summary>
		private int ActualDockedExtent
		{
			get
			{
				int extent = this.InternalDockedContentExtent;

				if (this.AllowResize)
					extent += SplitterExtent;

				switch ( this.DockedPosition )
				{
					case DockedPosition.Top:
					case DockedPosition.Bottom:
						extent += this.HeaderToolbarHeight;
						break;
				}

				return extent;
			}
		}

		private bool CanNavigateToHomeTool
		{
			get
			{
				return null != this.homeTaskPaneTool;
			}
		}

		private bool HasMultipleVisibleTaskPaneTools
		{
			get
			{
				int count = 0;

				// Stops at the second visible tool. An empty collection or a single visible tool
				// gives false.
				for (int i = 0; i < this.Tools.Count; i++)
				{
					if (this.Tools[i].VisibleResolved)
					{
						count++;

						if (count > 1)
							return true;
					}
				}

				return false;
            }
		}

		private HistoryList History
		{
			get
			{
				if ( this.history == null )
					this.history = new HistoryList();

				return this.history;
			}
		}

		private int MinimumHeaderToolbarWidth
		{
			get
			{
				// CachedValueIsNotSet is the "not cached" marker. Outside a resize, the width
				// is recalculated on every call.
				if (CachedValueIsNotSet != this.cachedMinimumHeaderWidth)
					return this.cachedMinimumHeaderWidth;

				return this.CalculateMinimumHeaderToolbarWidth();
			}
		}

		/// <summary>
		/// Determines the caption to display on the header area.
		/// </summary>
		private string SelectedToolHeaderCaption
		{
			get
			{
				if ( null == this.selectedTaskPaneTool )
					return null;

				if ( this.selectedTaskPaneTool.UnderlyingTool is TaskPaneTool )
				{
					// A TaskPaneTool's own HeaderCaption takes precedence. A null caption falls
					// back to the resolved caption.
					string caption = ( (TaskPaneTool)this.selectedTaskPaneTool.UnderlyingTool ).HeaderCaption;
					if ( null != caption )
						return caption;
				}

				return this.selectedTaskPaneTool.CaptionResolved;
			}
		}

		#endregion // Private Properties

		#region Private Methods

		#region AddToHistory

		/// <summary>
		/// Add the tool to history.
		/// </summary>
		private void AddToHistory( ToolBase tool)
		{
			// Nothing is recorded at design time or without a manager, so designer clicks never
			// build a history.
			if ( this.ToolbarsManager == null || this.ToolbarsManager.IsDesignMode )
				return;

			// A repeated selection of the current key is not recorded. Navigating back or forward
			// has already moved the history position to the target key, so the selection triggered
			// by navigation adds nothing.
			if ( tool != null && this.History.CurrentItem != tool.Key)
				this.History.Add(tool.Key);
		}

		#endregion // AddToHistory

		#region CalculateFloatingSizeHelper

		/// <summary>
		/// Calculates the floating size based on the client area size.
		/// </summary>
		/// <param name="floatingContentSize"></param>
		/// <returns></returns>
		private Size CalculateFloatingSizeHelper(Size floatingContentSize)
		{
			// First account for the header area.
			//
			floatingContentSize.Height += this.HeaderAreaHeight;
			floatingContentSize.Width = Math.Max( floatingContentSize.Width, this.MinimumHeaderToolbarWidth ); 

			if ( this.ShowNavigationArea )
				floatingContentSize.Width = Math.Max( floatingContentSize.Width, this.NavigationAreaWidth ); 
			
			return floatingContentSize;
		}
		#endregion //CalculateFloatingSizeHelper

		#region CalculateMinimumHeaderToolbarWidth

		/// <summary>
		/// Calculates the minimum width of the header toolbar.
		/// </summary>
		/// <returns></returns>
		private int CalculateMinimumHeaderToolbarWidth()
		{
			// Sums the widths of the visible header tools, including spacing and group separators
			// between them. Spring tools count only their minimum width. Then the borders, grab
			// handle, padding and an Office2000 extra are added.
			int size = 0;
			
			int toolSpacing = this.SettingsResolved.ToolSpacingResolved;

			// calculate the minimum size based on the header tools
			foreach (ToolBase tool in this.HeaderToolbar.ExtraTools)
			{
				if (!tool.IsVisible(false))
					continue;

				if (size > 0)
				{
					size += toolSpacing;

					if ( tool.IsFirstInGroupResolved )
						size += UltraToolbar.VERTICAL_SEPARATOR_WIDTH;
				}

				if (tool.SpringResolved)
					size += tool.MinimumSize.Width;
				else
					size += tool.WidthResolved;
			}

			UIElementBorderWidths borders = DrawUtility.CalculateBorderWidths( this.SettingsResolved.BorderStyleDockedResolved, Border3DSide.Left | Border3DSide.Right );
			// The 1 is added on top of the docked border widths on the left and right.
			size += 1 + borders.Left + borders.Right;
			
			// For Office2000 there isn't a padding around the buttons like other
			// styles - it is a separate area
			if ( this.headerToolbar.GrabHandleWidth > 0 )
				size += UltraToolbar.GRABHANDLE_PADDING_AFTER + this.headerToolbar.GrabHandleWidth;
			
			size += this.SettingsResolved.PaddingLeftResolved + this.SettingsResolved.PaddingRightResolved;
			
			if ( null != this.ToolbarsManager && this.ToolbarsManager.Style == ToolbarStyle.Office2000 )
				size += 2;

			return size;
		}
		#endregion //CalculateMinimumHeaderToolbarWidth

		private void CreateAppearanceHolder(ref AppearanceHolder appearanceHolder)
		{
			if (appearanceHolder == null)
			{
				appearanceHolder = new AppearanceHolder();
				appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}
		}

		/// <summary>
		/// Unhooks before Reset, so resetting does not raise a change notification through this
		/// toolbar while it is being disposed.
		/// </summary>
		private void DisposeAppearanceHolder(ref AppearanceHolder appearanceHolder)
		{
			if (appearanceHolder != null)
			{
				appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				appearanceHolder.Reset();
				appearanceHolder = null;
			}
		}

		/// <summary>
		/// Looks for a visible tool with preferredToolKey first. Otherwise it returns the first
		/// visible tool, or null. toolToIgnore is skipped in both passes, and so are merge
		/// placeholders when ignoreMdiPlaceHolders is set.
		/// </summary>
		private ToolBase FindTaskPaneToolHelper(ToolBase toolToIgnore, string preferredToolKey, bool ignoreMdiPlaceHolders )
		{
			if ( null != preferredToolKey )
			{
				foreach ( ToolBase tool in this.Tools )
				{
					if ( tool.VisibleResolved && tool != toolToIgnore )
					{
						if ( !ignoreMdiPlaceHolders || ! ( tool is MdiMergePlaceholderTool ) )
						{
							if ( tool.Key == preferredToolKey )
								return tool;
						}
					}
				}
			}

			foreach ( ToolBase tool in this.Tools )
			{
				if ( tool.VisibleResolved && tool != toolToIgnore )
				{
					if ( !ignoreMdiPlaceHolders || ! ( tool is MdiMergePlaceholderTool ) )
						return tool;
				}
			}

			return null;
		}

		private void InitializeSerializedToolsFromKey()
		{
			// Don't try to find tools if there is no toolbars manager, since the tool will remain null.
			if (this.ToolbarsManager != null)
			{
				// Keys with no matching tool stay pending. Assigning through the properties also
				// clears the pending key.
				if (this.homeTaskPaneToolKey != null && this.Tools.Exists(this.homeTaskPaneToolKey))
					this.HomeTaskPaneTool = this.Tools[this.homeTaskPaneToolKey];

				if (this.selectedTaskPaneToolKey != null && this.Tools.Exists(this.selectedTaskPaneToolKey))
					this.SelectedTaskPaneTool = this.Tools[this.selectedTaskPaneToolKey];
			}
		}

		private void OnPagerContentControlEnter( object sender, EventArgs e )
		{
			this.wasEnterInvokedForContentControl = true;

			if ( this.ToolbarsManager != null )
				this.ToolbarsManager.OnTaskPaneContentControlEnter( this );
		}

		private void OnPagerContentControlLeave( object sender, EventArgs e )
		{
			this.wasEnterInvokedForContentControl = false;
			
			if ( this.ToolbarsManager != null )
				this.ToolbarsManager.OnTaskPaneContentControlLeave( this );
		}
		/// <summary>
		/// Unhooks all three handlers from the disposed control, so the toolbar holds no
		/// subscriptions to it.
		/// </summary>
		private void OnPagerContentControlDisposed( object sender, EventArgs e )
		{
			this.wasEnterInvokedForContentControl = false;

			Control control = sender as Control;
			control.Enter -= new EventHandler(OnPagerContentControlEnter);
			control.Leave -= new EventHandler(OnPagerContentControlLeave);
			control.Disposed -= new EventHandler(OnPagerContentControlDisposed);
		}

		/// <summary>
		/// Draws placeholder text in the content area only at design time. The text explains what
		/// will appear at run time.
		/// </summary>
		private void OnPagerContentAreaPaint( object sender, PaintEventArgs e )
		{
			UltraToolbarsManager manager = this.ToolbarsManager;
			
			if ( manager != null && manager.IsDesignMode )
			{
				UltraToolbarsDockArea dockArea = manager.GetToolbarDockArea( this );

				if ( dockArea == null )
					return;

				PagerInfo pagerInfo = sender as PagerInfo;

				if ( pagerInfo == null || pagerInfo.ActiveElement == null )
					return;
				
				string displayText;

				if ( this.SelectedTaskPaneTool == null )
					displayText = SR.GetString("TaskPane_SelectedTaskPaneNotSet");
				else if ( this.SelectedTaskPaneTool.Control == null )
					displayText = SR.GetString("TaskPane_SelectedTaskPaneControlNotSet");
				else
					displayText = SR.GetString("TaskPane_ControlWillDisplayAtRuntime", this.SelectedTaskPaneTool.Control.Name, this.SelectedTaskPaneTool.Control.GetType().Name);

				AppearanceData resolvedAppearance = new AppearanceData();
				// Requests every appearance property, so the resolve can fill in the fore color
				// and font used below.
				AppearancePropFlags resolvedProps = (AppearancePropFlags)0x3FFFFFFFFL;
				
				this.PagerInfo.ResolveContentAreaAppearance(ref resolvedAppearance, ref resolvedProps);

				Color textColor = resolvedAppearance.ForeColor;
				if ( textColor.IsEmpty )
					textColor = SystemColors.ControlText;

				Font origFont = dockArea.Font;
				Font font = null;
				Brush textBrush = null;
				StringFormat stringFormat = null;
				try
				{
					font = resolvedAppearance.CreateFont(origFont);

					if ( font == null )
						font = origFont;

					// Create the brushe and string formatting objects
					textBrush = Utilities.CreateSolidBrush(textColor);
					stringFormat = new StringFormat();
					stringFormat.LineAlignment = StringAlignment.Center;
					stringFormat.Alignment = StringAlignment.Center;
                    
					// Draw the text
					e.Graphics.DrawString(displayText, font, textBrush, pagerInfo.ActiveElement.Rect, stringFormat);
				}
				finally
				{
					if ( textBrush != null )
						textBrush.Dispose();
					
					// The font is disposed only when CreateFont returned a new one. The dock
					// area's own font is never disposed here.
					if ( font != origFont )
						font.Dispose();

					if ( stringFormat != null )
						stringFormat.Dispose();
				}
			}
		}

		private void OnPagerInitializeControlSize( object sender, PagerControlResizeEventArgs e )
		{
            if ( null == this.SelectedTaskPaneTool )
				return;

			TaskPaneTool tool = this.SelectedTaskPaneTool is TaskPaneTool 
				? this.SelectedTaskPaneTool as TaskPaneTool
				: this.SelectedTaskPaneTool.UnderlyingTool as TaskPaneTool;

			if ( null == tool )
				return;

			// AutoSizeBothDimensions stretches the control across the cross axis: full height when
			// the pager scrolls vertically, full width otherwise. The TaskPaneToolResize handler
			// may still override the size.
			if ( tool.ResizeModeResolved == TaskPaneToolResizeMode.AutoSizeBothDimensions )
			{
				if ( e.Orientation == Orientation.Vertical )
					e.NewControlSize = new Size( e.NewControlSize.Width, e.AvailableSize.Height );
				else
					e.NewControlSize = new Size( e.AvailableSize.Width, e.NewControlSize.Height );
			}

			TaskPaneToolResizeEventArgs args = new TaskPaneToolResizeEventArgs( tool, e.Control, e.AvailableSize, e.NewControlSize );
			tool.ToolbarsManager.FireEvent( ToolbarEventIds.TaskPaneToolResize, args );
			e.NewControlSize = args.NewControlSize;
		}

		private void OnPagerPositionChanged( object sender, EventArgs e )
		{
		}

		private void OnPagerScrolling( object sender, CancelEventArgs e )
		{
			// Cancel if anything else is going on that could disrupt the process
			//
			if ( this.ToolbarsManager == null ||
				this.ToolbarsManager.ToolbarBeingDragged != null ||
				this.ToolbarsManager.ToolbarWithCapture != null ||
				this.ToolbarsManager.ToolBeingDragged != null ||
				this.ToolbarsManager.ToolBeingEdited != null )
			{
				e.Cancel = true;
			}
		}

		private void OnResolvePagerScrollButtonAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// The underlying toolbar's appearance is merged before this toolbar's own. The same
			// order is used by every Resolve method in this class.
			if (this.UnderlyingTaskPaneToolbar != null && this.UnderlyingTaskPaneToolbar.HasScrollButtonAppearance)
				this.UnderlyingTaskPaneToolbar.ScrollButtonAppearance.MergeData( ref appearance, ref requestedProps );

			if (this.HasScrollButtonAppearance)
				this.ScrollButtonAppearance.MergeData( ref appearance, ref requestedProps );
		}

		private void OnResolvePagerHotTrackScrollButtonAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if (this.UnderlyingTaskPaneToolbar != null && this.UnderlyingTaskPaneToolbar.HasHotTrackScrollButtonAppearance)
				this.UnderlyingTaskPaneToolbar.HotTrackScrollButtonAppearance.MergeData( ref appearance, ref requestedProps );

			if (this.HasHotTrackScrollButtonAppearance)
				this.HotTrackScrollButtonAppearance.MergeData( ref appearance, ref requestedProps );
		}

		private void SetAppearanceHolder(ref AppearanceHolder appearanceHolder, AppearanceBase value)
		{
			// Do not allocate one if the new value is null, but
			// we don't have a holder.
			if (appearanceHolder == null || ( !appearanceHolder.HasAppearance || value != appearanceHolder.Appearance) )
			{
				if (appearanceHolder == null)
					this.CreateAppearanceHolder(ref appearanceHolder);

				appearanceHolder.Appearance = value;
			}
		}

		/// <summary>
		/// Returns true if any of the controls within the specified control have a child that is 
		/// capable of receiving focus.
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		private static bool ContainsSelectableControl(Control control)
		{
			// A hidden, disabled or childless control counts as having nothing selectable, even if
			// its children would otherwise qualify.
			if (null == control || !control.HasChildren || !control.Visible || !control.Enabled)
				return false;

			foreach (Control child in control.Controls)
			{
				if (child.CanSelect)
					return true;

				// Searches recursively, so a selectable grandchild also counts.
				if (child.HasChildren && ContainsSelectableControl(child))
					return true;
			}

			return false;
		}

		/// <summary>
		/// Activates the content control only when the toolbar is currently showing its content.
		/// </summary>
		private void SetSelectedTaskPaneTool( ToolBase newTool, bool allowCancel )
		{
			this.SetSelectedTaskPaneTool( newTool, allowCancel, this.IsActive );
		}

		private void SetSelectedTaskPaneTool( ToolBase newTool, bool allowCancel, bool activateControl )
		{
			// If we were given a placeholder for the Mdi merge, get the real tool.
			//
			if ( newTool != null && newTool.AttachedParentTool != null )
				newTool = newTool.AttachedParentTool;

			bool changed = newTool != this.SelectedTaskPaneTool;

			// Even if the two tools aren't the same, they could have the same key (in the case of MDI), so ignore that case
			if ( changed && newTool != null && this.selectedTaskPaneTool != null && newTool.Key == this.selectedTaskPaneTool.Key )
				changed = false;

			if ( changed )
			{
				// The pending serialized key is dropped so the SelectedTaskPaneToolKey getter
				// reports the live tool.
				this.selectedTaskPaneToolKey = null;

				// Verify the Tool.
				//
				if ( newTool != null && ! ( newTool is TaskPaneTool ) && ! ( newTool.UnderlyingTool is TaskPaneTool ) )
				{
					if ( ! ( newTool is MdiMergePlaceholderTool ) || newTool.UnderlyingTool != null )
						throw new ArgumentException( SR.GetString( "LE_V2_Exception_125", "SelectedTaskPaneTool" ) );
				}

				if ( newTool != null )
				{
					// Ensure that the tool is a member of the ToolsCollection
					//
					int index = this.Tools.IndexOf(newTool.Key);
					if (index < 0 && this.ToolbarsManager != null)
						throw new ArgumentException(SR.GetString("LE_V2_Exception_126"));

					// The collection's own instance is stored rather than the caller's, since keys
					// can resolve to a different object after a merge.
					newTool = this.Tools[index];
				}

				// Fire an event that can cancel the process.
				//
				if ( this.ToolbarsManager != null )
				{
					BeforeTaskPaneToolSelectedEventArgs beforeArgs = new BeforeTaskPaneToolSelectedEventArgs(newTool, this);
					this.ToolbarsManager.FireEvent(ToolbarEventIds.BeforeTaskPaneToolSelected, beforeArgs);
					// With allowCancel false (tool removal, merge changes) the selection proceeds
					// even if a handler cancelled it, so the toolbar is never left pointing at a
					// removed tool.
					if (beforeArgs.Cancel)
					{
						if (allowCancel)
							return;
					}
				}

				UltraPagerContentControl pagerContentControl = this.PagerContentControl;

				// Layout is suspended across the detach, swap and reparent, so the content control
				// lays out once at ResumeLayout.
				if ( pagerContentControl != null )
					pagerContentControl.SuspendLayout( );

				// Remove the old tool before the new one is added.
				if (this.selectedTaskPaneTool != null &&
					(this.selectedTaskPaneTool is TaskPaneTool ||
					this.selectedTaskPaneTool.UnderlyingTool is TaskPaneTool))
				{
					this.selectedTaskPaneTool.SetToolWithContainedControl(false, this.ToolbarsManager.GetToolbarDockArea(this));
				}

				this.selectedTaskPaneTool = newTool;

				// History must be updated before the button state is verified, so Back and Forward
				// reflect the new entry.
				this.AddToHistory(newTool);

				this.VerifyNavigateButtonState();

				// The selected tool's control needs to be re-parented into the content control.
				this.EnsureSelectedToolControlIsParented();

				if ( pagerContentControl != null )
					pagerContentControl.ResumeLayout( true );
			}

			if ( activateControl )
				this.Activate( true );

			// The After event and property notification fire only after the control has been
			// parented and optionally focused.
			if (changed)
			{
				if (this.ToolbarsManager != null)
					this.ToolbarsManager.FireEvent( ToolbarEventIds.AfterTaskPaneToolSelected, new TaskPaneToolbarEventArgs( this ) );

				this.NotifyPropChange(PropertyIds.SelectedTaskPaneTool);
			}
		}

		private void VerifyNavigateButtonState()
		{
			// Without a manager, the navigation buttons are left untouched.
			if ( this.ToolbarsManager == null )
				return;

			// Update the state of the NavigateHomeTool
			//
			this.NavigateHomeTool.SharedProps.Enabled = this.CanNavigateToHomeTool;

			// Update the state of the NavigateNextTool and NavigatePreviousTool
			//
			switch ( this.NavigationButtonStyleResolved )
			{	
				case NavigationButtonStyle.Linear:
					// In Linear mode each button is enabled only if a neighbouring tool exists in
					// the Tools collection in that direction.
					this.NavigatePreviousTool.SharedProps.Enabled = this.SelectedTaskPaneTool != null && this.Tools.GetPreviousTool( this.SelectedTaskPaneTool, true, true, false, false ) != null;
					this.NavigateNextTool.SharedProps.Enabled = this.SelectedTaskPaneTool != null && this.Tools.GetNextTool( this.SelectedTaskPaneTool, true, true, false, false ) != null;
					break;

				case NavigationButtonStyle.History:
					this.NavigateNextTool.SharedProps.Enabled = this.History.CanMoveForward;
					this.NavigatePreviousTool.SharedProps.Enabled = this.History.CanMoveBack;
					break;

				case NavigationButtonStyle.None:
					this.NavigateNextTool.SharedProps.Enabled = false;
					this.NavigatePreviousTool.SharedProps.Enabled = false;
					break; 
			}
		}
        
		#endregion // Private Methods

		#region Internal Methods

		internal void Activate( bool honorAutoActivate )
		{
            if ( null != this.selectedTaskPaneTool && null != this.selectedTaskPaneTool.Control &&
                !this.selectedTaskPaneTool.Control.ContainsFocus )
			{
				bool setFocus;
				TaskPaneTool tptool = (this.selectedTaskPaneTool is TaskPaneTool ? this.selectedTaskPaneTool : this.selectedTaskPaneTool.UnderlyingTool) as TaskPaneTool;

				// honorAutoActivate false (explicit clicks and navigation) always focuses.
				// Otherwise the tool's AutoActivateControl decides. Its Default focuses only when
				// the control or a descendant can take focus.
				if ( !honorAutoActivate )
					setFocus = true;
				else if ( DefaultableBoolean.False == tptool.AutoActivateControl )
					setFocus = false;
				else if ( DefaultableBoolean.True == tptool.AutoActivateControl )
					setFocus = true;
				else
				{
					setFocus = this.selectedTaskPaneTool.Control.CanSelect || 
						ContainsSelectableControl(this.selectedTaskPaneTool.Control);
				}

				if (setFocus)
					this.selectedTaskPaneTool.Control.Focus();
			}
		}

		internal override UltraToolbar Clone()
		{
			UltraToolbar clone = new UltraTaskPaneToolbar( this.Key );

			// The clone copies keys and sizes but not the live selected or home tools, history or
			// appearance holders. The tools are resolved later from the keys.
			clone.InitializeFrom( this );

			return clone;
		}

		/// <summary>
		/// The min and max limits apply to the content area, so the header height is removed first
		/// and added back at the end.
		/// </summary>
		internal Size EnforceFloatingSizeMinMax( Size currentSize, Size newSize )
		{
			// Subtract this so we can always go down to the minimum size (note: this enforces that proper size
			// as well).
			// 
			int headerAreaHeight = this.HeaderAreaHeight;
			newSize.Height -= headerAreaHeight;
			currentSize.Height -= headerAreaHeight;

			// Enforce max of floating size if set
			//
			if ( this.floatingContentSizeMax.Width > 0 )
				newSize.Width = Math.Min( newSize.Width, Math.Max( currentSize.Width, this.floatingContentSizeMax.Width ) );

			if ( this.floatingContentSizeMax.Height > 0 )
				newSize.Height = Math.Min( newSize.Height, Math.Max( currentSize.Height, this.floatingContentSizeMax.Height ) );

			// Enforce min of floating size if set
			//
			if ( this.floatingContentSizeMin.Width > 0 )
				newSize.Width = Math.Max( newSize.Width, Math.Min( currentSize.Width, this.floatingContentSizeMin.Width ) );

			if ( this.floatingContentSizeMin.Height > 0 )
				newSize.Height = Math.Max( newSize.Height, Math.Min( currentSize.Height, this.floatingContentSizeMin.Height ) );

			// Factor in the minimum width of the toolbar's content.
			//
			newSize.Width = Math.Max(newSize.Width, this.MinimumHeaderToolbarWidth);

			// If we are displaying the navigation area, ensure 
			// that we're not making the floating window so small.
			//
			if ( this.ShowNavigationArea )
				newSize.Width = Math.Max( newSize.Width, this.NavigationAreaWidth ); 

			// If the height is less than zero, force it to be zero.
			// 
			if ( newSize.Height < 0 )
				newSize.Height = 0;
			
			newSize.Height += headerAreaHeight;

			return newSize;
		}

		internal void EnsureSelectedToolControlIsParented( )
			{
            UltraPagerContentControl pagerContentControl = this.PagerContentControl;
			if ( null == pagerContentControl )
				return;

			if ( null == this.ToolbarsManager )
				return;

			// With nothing selected, any hosted control is moved out of the pager so a stale pane
			// is not shown.
			if ( this.selectedTaskPaneTool == null )
			{
				if ( null == this.pagerInfo.Control )
					return;

				this.ToolbarsManager.ReparentControl( this.pagerInfo.Control, null, null );

				return;
			}

			// Do not reparent the control if it's already reparented into the pager's control.
			// 
			if ( this.pagerInfo.Control == this.selectedTaskPaneTool.Control )
				return;

			if ( this.selectedTaskPaneTool.ToolWithContainedControl == this.selectedTaskPaneTool )
				return;

			// Reparent the current control out of the pager.
			// 
			if ( null != this.pagerInfo.Control)
				this.ToolbarsManager.ReparentControl( this.pagerInfo.Control, null, null );

			// Call SetToolWithContainedControl to reparent the tool's control.
			// 
			if ( this.selectedTaskPaneTool is TaskPaneTool || this.selectedTaskPaneTool.UnderlyingTool is TaskPaneTool )
				this.selectedTaskPaneTool.SetToolWithContainedControl( true, this.ToolbarsManager.GetToolbarDockArea( this ) );
		}

		internal override void InitializeFrom(UltraToolbar toolbar)
		{
			base.InitializeFrom(toolbar);

			// Set local members
			//
			UltraTaskPaneToolbar sourceTaskPaneToolbar = toolbar as UltraTaskPaneToolbar;
			
			if (sourceTaskPaneToolbar != null)
			{
				// Keys
				this.homeTaskPaneToolKey = sourceTaskPaneToolbar.HomeTaskPaneToolKey;
				this.selectedTaskPaneToolKey = sourceTaskPaneToolbar.SelectedTaskPaneToolKey;

				// Initialize sizes.
				//
				this.dockedContentExtent = sourceTaskPaneToolbar.dockedContentExtent;
				this.dockedContentExtentMin = sourceTaskPaneToolbar.dockedContentExtentMin;
				this.dockedContentExtentMax = sourceTaskPaneToolbar.dockedContentExtentMax;
				this.floatingContentSize = sourceTaskPaneToolbar.floatingContentSize;
				this.floatingContentSizeMax = sourceTaskPaneToolbar.floatingContentSizeMax;
				this.floatingContentSizeMin = sourceTaskPaneToolbar.floatingContentSizeMin;

				this.navigationButtonStyle = sourceTaskPaneToolbar.navigationButtonStyle;
				this.allowResize = sourceTaskPaneToolbar.allowResize;
				this.allowNavigationViaMenu = sourceTaskPaneToolbar.allowNavigationViaMenu;
				this.showHomeButton = sourceTaskPaneToolbar.showHomeButton;

				this.toolResizeMode = sourceTaskPaneToolbar.toolResizeMode;
			}
		}

		internal void InternalSetNavigationMenuSettings( MenuSettings menuSettings )
		{
			this.NavigationMenuTool.InternalSetMenuSettings( menuSettings, false );
		}

		internal bool IsToolDisplayedInNavigationArea( ToolBase tool )
		{
			// A merge placeholder is unwrapped to its underlying navigation tool. Tools that are
			// not navigation buttons report true.
			tool = tool is MdiMergePlaceholderTool ? tool.UnderlyingTool : tool;
			TaskPaneNavigationTool navtool = tool as TaskPaneNavigationTool;

			if ( navtool == null )
				return true;

			switch ( navtool.ToolType )
			{
				case TaskPaneNavigationToolType.Home:
					return !this.ShowHomeButtonInToolbar;
				case TaskPaneNavigationToolType.Back:
				case TaskPaneNavigationToolType.Forward:
					return !this.ShowNextPreviousButtonInToolbar;
				default:
					return true;
			}
		}

		internal void OnPagerControlCreated( UltraPagerContentControl contentControl )
		{
			// Enter and Leave track focus in the pane. The Disposed handler removes all three
			// subscriptions.
			this.PagerInfo.ContentControl = contentControl;

			contentControl.Enter += new EventHandler( OnPagerContentControlEnter );
			contentControl.Leave += new EventHandler( OnPagerContentControlLeave );
			contentControl.Disposed += new EventHandler(OnPagerContentControlDisposed);
		}

		internal void OnTaskPaneToolClick( ToolBase tool )
		{
			this.SetSelectedTaskPaneTool( tool, true, true );
        }

		internal void ProcessNavigationButton( TaskPaneNavigationToolType toolType )
		{
			// Only an explicit Linear setting steps through the Tools collection. Default and
			// History both use the history list.
			bool isStepping = this.NavigationButtonStyle == NavigationButtonStyle.Linear;
			ToolBase toolToNavigate = null;

			switch ( toolType )
			{
				case TaskPaneNavigationToolType.Home:
					if ( this.CanNavigateToHomeTool )
						toolToNavigate = this.homeTaskPaneTool;
					break;
				case TaskPaneNavigationToolType.Back:
					if (isStepping)
					{
						if ( this.SelectedTaskPaneTool != null )
							toolToNavigate = this.Tools.GetPreviousTool( this.SelectedTaskPaneTool, true, true, false, false );
					}
					else if ( this.History.CanMoveBack )
					{
						// The history position is moved before selecting. The resulting
						// SetSelectedTaskPaneTool then sees the same key as CurrentItem and does
						// not push a new entry, which would cut off the forward entries.
						this.History.MoveBack();
						toolToNavigate = this.Tools[this.History.CurrentItem];
					}
					break;
				case TaskPaneNavigationToolType.Forward:
					if (isStepping)
					{
						if ( this.SelectedTaskPaneTool != null )
							toolToNavigate = this.Tools.GetNextTool( this.SelectedTaskPaneTool, true, true, false, false );
					}
					else if (this.History.CanMoveForward)
					{
                        this.History.MoveForward();
						toolToNavigate = this.Tools[this.History.CurrentItem];
					}
					break;
			}

            if ( toolToNavigate != null )
				this.SetSelectedTaskPaneTool( toolToNavigate, true, true );
		}

		internal void ReparentPagerControl( UltraToolbarsDockArea dockArea, bool createIfNull )
		{
			if ( this.ToolbarsManager == null || this.ToolbarsManager.IsDesignMode )
				return;

			// Docking to and floating window should not cause the toolbar
			// to be moved over into the new location immediately.
			// 
			if ( dockArea == null )
			{
				if ( createIfNull )
					createIfNull = false;
			}

			UltraPagerContentControl control = this.PagerContentControl;
			if ( control == null )
			{
				if ( createIfNull )
					control = this.ToolbarsManager.CreateToolbarPagerControl( this );
				
                if ( control == null )
					return;
			}

			// An existing control is only moved when a dock area is given. With null it stays
			// where it is.
			if ( null != dockArea )
				this.ToolbarsManager.ReparentControl( control, dockArea, null );
		}

		internal void ResolveNavigationAreaAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if (this.UnderlyingTaskPaneToolbar != null && this.UnderlyingTaskPaneToolbar.HasNavigationButtonAreaAppearance)
				this.UnderlyingTaskPaneToolbar.NavigationButtonAreaAppearance.MergeData( ref appearance, ref requestedProps );

			if (this.HasNavigationButtonAreaAppearance)
				this.NavigationButtonAreaAppearance.MergeData( ref appearance, ref requestedProps );

			// Set back ColorScheme color - remove the BackColor since we are setting it manually
			MicrosoftColorTable colorTable = this.ToolbarsManager == null ? null : this.ToolbarsManager.MSColors;
			
			// The color table's navigation-area color is applied only if BackColor is still
			// requested after the explicit appearances. The flag is then cleared so later
			// resolution steps do not replace it.
			if ( colorTable != null && UltraToolbarsManager.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor = colorTable.TaskPaneNavigationArea;

				// Remove the back color so it doesn't get overwritten
				requestedProps = requestedProps & ~AppearancePropFlags.BackColor;
			}
		}

		internal void ResolveTaskPaneAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if (this.UnderlyingTaskPaneToolbar != null  &&  this.UnderlyingTaskPaneToolbar.HasAppearance)
				this.UnderlyingTaskPaneToolbar.Appearance.MergeData( ref appearance, ref requestedProps );

			if (this.HasAppearance)
				this.Appearance.MergeData( ref appearance, ref requestedProps );

			// Without a manager, only explicit appearances apply and BackColor may stay
			// unresolved.
			if ( this.ToolbarsManager == null )
				return;

			MicrosoftColorTable colorTable = this.ToolbarsManager.MSColors;

			// Fallback back color: the MS color table if present, otherwise the XP menu color for
			// the OfficeXP style, otherwise the system control color.
			if ( UltraToolbarsManager.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.BackColor ) )
			{
				// Set the Back color
				if ( colorTable != null )
					appearance.BackColor = colorTable.TaskPaneContentArea;
				else if ( this.ToolbarsManager.Style == ToolbarStyle.OfficeXP )
					appearance.BackColor = XPItemColor.MenuDroppedBackColor;
				else
					appearance.BackColor = SystemColors.Control;

				requestedProps = requestedProps & ~AppearancePropFlags.BackColor;
			}
		}

		#endregion // Internal Methods
        
		#region Protected Methods

		protected virtual void OnDeserialization(object sender)
		{

		}
		#endregion // Protected Methods

		#region Overrides

		#region CalculateFloatingWindowSize
		internal override System.Drawing.Size CalculateFloatingWindowSize()
		{
			// A user-set floating size wins. Setting FloatingContentSize clears it, so the size is
			// then recomputed from the content size.
			Size floatingWindowSize = this.FloatingSize;

			if ( floatingWindowSize.IsEmpty )
			{
				if ( this.floatingContentSize.IsEmpty )
				{
					// With no content size, the default is 200 x 350, clamped by any non-zero max
					// and then min. The min is applied last, so it wins if the two conflict.
					floatingWindowSize = new Size(MaxHorizontalDockedMenuWidth, 350);
					
					if (this.floatingContentSizeMax.Width > 0)
						floatingWindowSize.Width = Math.Min(floatingWindowSize.Width, this.floatingContentSizeMax.Width);
					if (this.floatingContentSizeMax.Height > 0)
						floatingWindowSize.Height = Math.Min(floatingWindowSize.Height, this.floatingContentSizeMax.Height);
					if (this.floatingContentSizeMin.Width > 0)
						floatingWindowSize.Width = Math.Max(floatingWindowSize.Width, this.floatingContentSizeMin.Width);
					if (this.floatingContentSizeMin.Height > 0)
						floatingWindowSize.Height = Math.Max(floatingWindowSize.Height, this.floatingContentSizeMin.Height);
				}
				else
					floatingWindowSize = this.floatingContentSize;

				// The header area height and the minimum header and navigation widths are added to
				// whichever content size was chosen.
				floatingWindowSize = this.CalculateFloatingSizeHelper(floatingWindowSize);
			}

			return floatingWindowSize;
		}

		#endregion // CalculateFloatingWindowSize

		#region GetMinimumFloatingSize
		internal override Size GetMinimumFloatingSize()
		{
			// Example: min content 0x0 with a header area of 30 and a header width of 120 gives
			// 126 x 38 once the border allowance is added.
			Size size = this.FloatingContentSizeMin;

			// Account for the horizontal menu.
			//
			size.Height += this.HeaderAreaHeight;

			// Account for the size of the wrapped tool... 
			size.Width = Math.Max( size.Width, this.MinimumHeaderToolbarWidth );

			// Account for the floating window borders....
			size.Height += 8;
			size.Width += 6;

			return size;
		}

		#endregion // GetMinimumFloatingSize

		#region GetObjectData

		/// <summary>
		/// Provides serialization for this object.
		/// </summary>
		/// <param name="info">The data to populate.</param>
		/// <param name="context">Information about the source or destination.</param>
		protected override void GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// Serialize the base
			//
			base.GetObjectData(info, context);

			// Serialize context is NOT a flag
			//
			bool serializingLayout = context.Context is bool ? (bool)context.Context : false;

			// Appearance
			//
			if ( this.ShouldSerializeAppearance() )
				Utils.SerializeProperty(info, "Appearance", this.appearanceHolder);

			if ( this.ShouldSerializeNavigationButtonAreaAppearance() )
				Utils.SerializeProperty(info, "NavigationButtonAreaAppearance", this.navigationButtonAreaAppearanceHolder);
			
			if ( this.ShouldSerializeActiveCaptionAppearance() )
				Utils.SerializeProperty(info, "ActiveCaptionAppearance", this.activeCaptionAppearanceHolder);
			
			if ( this.ShouldSerializeScrollButtonAppearance() )
				Utils.SerializeProperty(info, "ScrollButtonAppearance", this.scrollButtonAppearanceHolder);

			if ( this.ShouldSerializeHotTrackScrollButtonAppearance() )
				Utils.SerializeProperty(info, "HotTrackScrollButtonAppearance", this.hotTrackScrollButtonAppearanceHolder);
		
			// Behavior
			//
            if ( this.ShouldSerializeAllowResize() )
				Utils.SerializeProperty(info, "AllowResize", this.allowResize);
			
			if ( this.ShouldSerializeAllowNavigationViaMenu() )
				Utils.SerializeProperty(info, "AllowNavigationViaMenu", this.allowNavigationViaMenu);

			// ContentExtent
			//
			if ( this.ShouldSerializeDockedContentExtent() )
				Utils.SerializeProperty(info, "DockedContentExtent", this.dockedContentExtent);
			
			if ( this.ShouldSerializeDockedContentExtentMin() )
				Utils.SerializeProperty(info, "DockedContentExtentMin", this.dockedContentExtentMin);
			
			if ( this.ShouldSerializeDockedContentExtentMax() )
				Utils.SerializeProperty(info, "DockedContentExtentMax", this.dockedContentExtentMax);

			// FloatingContentSize
			//
			if ( this.ShouldSerializeFloatingContentSize() )
				Utils.SerializeProperty(info, "FloatingContentSize", this.floatingContentSize);
			
			if ( this.ShouldSerializeFloatingContentSizeMin() )
				Utils.SerializeProperty(info, "FloatingContentSizeMin", this.floatingContentSizeMin);
			
			if ( this.ShouldSerializeFloatingContentSizeMax() )
				Utils.SerializeProperty(info, "FloatingContentSizeMax", this.floatingContentSizeMax);

			// Tools
            if ( this.ShouldSerializeHomeTaskPaneTool() )
				Utils.SerializeProperty(info, "HomeTaskPaneToolKey", this.HomeTaskPaneToolKey );
            
			if ( this.ShouldSerializeSelectedTaskPaneTool() )
				Utils.SerializeProperty(info, "SelectedTaskPaneToolKey", this.SelectedTaskPaneToolKey );

			// NavigationAreaAppearance
			//
			if ( this.ShouldSerializeNavigationButtonStyle() )
				Utils.SerializeProperty(info, "NavigationButtonStyle", this.NavigationButtonStyle);
			
			if ( this.ShouldSerializeNavigationMenuSettings() )
				Utils.SerializeProperty(info, "NavigationMenuSettings", this.NavigationMenuSettings);

			if ( this.ShouldSerializeShowHomeButton() )
				Utils.SerializeProperty(info, "ShowHomeButton", this.ShowHomeButton);

			if ( this.ShouldSerializeToolResizeMode() )
				Utils.SerializeProperty(info, "ToolResizeMode", this.ToolResizeMode );


			// The history lists are written only when the streaming context carries true, that is,
			// when a layout is saved. Ordinary serialization leaves navigation history out.
			if ( serializingLayout )
			{
				// Save cached history lists in mdi merge scenarios if we are serializing
				// layout.
				
				#region MDI

				if ( null != this.snapShotMdiMergedHistoryList )
					Utils.SerializeProperty( info, "MdiMergedHistoryList", this.snapShotMdiMergedHistoryList );
				
				// While merged, the parked unmerged list is saved under "HistoryList" rather than
				// the merged one. The deserialization constructor reads it back into history and
				// the merged snapshot into its own field.
				if ( null != this.snapShotNonMdiMergeHistoryList )
					Utils.SerializeProperty( info, "HistoryList", this.snapShotNonMdiMergeHistoryList );
				else if ( null != this.history && this.history.Count > 0 )
					Utils.SerializeProperty( info, "HistoryList", this.history );

				#endregion // MDI

			}
		}

		#endregion // GetObjectData

		#region Height
		/// <summary>
		/// Returns the height of the object in pixels.
		/// </summary>
		[Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public override int Height
		{
			get
			{
				// Every docked position and floating report the docked extent. Only an unknown
				// position falls back to 100.
				switch ( this.DockedPosition )
				{
					case DockedPosition.Top:
					case DockedPosition.Bottom:
					case DockedPosition.Left:
					case DockedPosition.Right:
					case DockedPosition.Floating:
						return this.ActualDockedExtent;
				}

				return 100;
			}
		}
		#endregion // Height

		#region Initialize

		/// <summary>
		/// Initializes the object.
		/// </summary>
		/// <remarks>
		/// <p class="body"><see cref="UltraToolbarsManager"/> calls this method internally to initialize the object immediately after it has been inserted into a <see cref="ToolbarsCollection"/> and prior to performing any subsequent processing.</p>
		/// </remarks>
		/// <param name="toolbars">A <see cref="ToolbarsCollection"/> that identifies the object's <see cref="ToolbarSettings"/>.</param>
		internal override void Initialize(ToolbarsCollection toolbars)
		{
			base.Initialize(toolbars);

			if ( this.ToolbarsManager != null  )
			{
				if (this.appearanceHolder != null)
					this.appearanceHolder.Collection = this.ToolbarsManager.Appearances;

				if (this.activeCaptionAppearanceHolder != null)
					this.activeCaptionAppearanceHolder.Collection = this.ToolbarsManager.Appearances;

				if (this.hotTrackScrollButtonAppearanceHolder != null)
					this.hotTrackScrollButtonAppearanceHolder.Collection = this.ToolbarsManager.Appearances;

				if (this.scrollButtonAppearanceHolder != null)
					this.scrollButtonAppearanceHolder.Collection = this.ToolbarsManager.Appearances;

				if (this.navigationButtonAreaAppearanceHolder != null)
					this.navigationButtonAreaAppearanceHolder.Collection = this.ToolbarsManager.Appearances;
			}

			// Keys are resolved after the appearance holders are bound to the manager's
			// appearances collection.
			this.InitializeSerializedToolsFromKey();

			this.VerifyNavigateButtonState();
		}
		#endregion // Initialize

		#region InternalSetFloatingSize

		internal override void InternalSetFloatingSize( Size size )
		{
			if ( this.ToolbarsManager != null )
			{
				// The floating size is stored back as a content size by removing the header
				// toolbar height, floored at 0. This is the toolbar height only, not the full
				// header area that CalculateFloatingSizeHelper adds.
				Size contentSize = size;

                // Make sure we take the height of the horizontal menu into account.
				contentSize.Height = Math.Max( 0, contentSize.Height - this.HeaderToolbarHeight );

				this.floatingContentSize = contentSize;
			}

			base.InternalSetFloatingSize( size );
		}

		#endregion // InternalSetFloatingSize

		#region InternalSetToolbarSettings

		internal override void InternalSetToolbarSettings(ToolbarSettings settings)
		{
			base.InternalSetToolbarSettings (settings);

			if (this.headerToolbar != null)
				this.headerToolbar.InternalSetToolbarSettings (settings);
		}

		#endregion // InternalSetToolbarSettings

		#region MinimumWidth

		internal override int MinimumWidth
		{
			get
			{
				int width = this.MinimumHeaderToolbarWidth;

				if ( this.ShowNavigationArea )
					width = Math.Max( width, this.NavigationAreaWidth );

				return width;
			}
		}

		#endregion // MinimumWidth

		#region OnAddedToCollection

		/// <summary>
		/// Called when the item is added to a collection.
		/// </summary>
		/// <param name="primaryCollection">The primary collection.</param>
		protected override void OnAddedToCollection(KeyedSubObjectsCollectionBase primaryCollection)
		{
			base.OnAddedToCollection(primaryCollection);

			// Keys are resolved only when added to the primary collection, not to secondary ones.
			if (this.PrimaryCollection == primaryCollection)
			{
				this.InitializeSerializedToolsFromKey();

				this.VerifyNavigateButtonState();
			}
		}

		#endregion // OnAddedToCollection

		#region OnAfterMdiMergeChildTools
		internal override void OnAfterMdiMergeChildTools()
		{
			base.OnAfterMdiMergeChildTools();

			// After merging child tools, reselects the tool whose key is current in the swapped-in
			// merged history, falling back to the first visible tool. Placeholders are allowed
			// here (false), and the selection cannot be cancelled.
			this.SetSelectedTaskPaneTool( this.FindTaskPaneToolHelper( null, this.History.CurrentItem, false ), false );
			this.HomeTaskPaneTool = this.FindTaskPaneToolHelper( null, this.HomeTaskPaneToolKey, false );

			this.VerifyNavigateButtonState();
		}
		#endregion // OnAfterMdiMergeChildTools

		#region OnAfterMdiMergeDisconnect
		internal override void OnAfterMdiMergeDisconnect()
		{
			base.OnAfterMdiMergeDisconnect();

			this.VerifyNavigateButtonState();
		}
		#endregion // OnAfterMdiMergeDisconnect
		
		#region OnBeforeMdiMerge
		/// <summary>
		/// Swaps in a separate history for the merged state. The first merge seeds it with a copy
		/// of the current history, and later merges reuse the same snapshot. The unmerged history
		/// is parked so the disconnect can put it back.
		/// </summary>
		internal override void OnBeforeMdiMerge()
		{
			base.OnBeforeMdiMerge();

            if ( this.snapShotMdiMergedHistoryList == null )
				this.snapShotMdiMergedHistoryList = this.History.Clone() as HistoryList;

			this.snapShotNonMdiMergeHistoryList = this.History;
			this.history = this.snapShotMdiMergedHistoryList;
	    }
		#endregion // OnBeforeMdiMerge

		#region OnBeforeMdiMergeDisconnect
		internal override void OnBeforeMdiMergeDisconnect()
		{
			base.OnBeforeMdiMergeDisconnect();

			// Restores the history that was active before the merge, so back and forward return to
			// the unmerged navigation.
			this.history = this.snapShotNonMdiMergeHistoryList;

			// Merge placeholders are skipped (true) here, so selection and home land on tools that
			// remain after the disconnect.
			this.SetSelectedTaskPaneTool( this.FindTaskPaneToolHelper( null,  this.History.CurrentItem, true ), false );
			this.HomeTaskPaneTool = this.FindTaskPaneToolHelper( null, this.HomeTaskPaneToolKey, true );

			this.VerifyNavigateButtonState();
		}
		#endregion // OnBeforeMdiMergeDisconnect
		
		#region OnBeforeToolRemovedFromCollection

		/// <summary>
		/// Called when a Tool is about to be removed from the ToolsCollection of the toolbar.
		/// </summary>
		/// <param name="tool">The Tool being removed.</param>
		/// <param name="toolsCollection">The ToolsCollection from which tool is being removed.</param>
		internal override void OnBeforeToolRemovedFromCollection( ToolBase tool, ToolsCollectionBase toolsCollection )
		{
			// Remove the tool from history.
			//
			this.History.Remove( tool.Key, true );

            if ( tool == this.SelectedTaskPaneTool )
			{
				// The tool being removed is passed as the one to ignore, since it is still in the
				// collection at this point. The result is the history's current tool if visible,
				// otherwise the first visible tool, or null.
				ToolBase newTool = this.FindTaskPaneToolHelper( tool, this.history.CurrentItem, false );
				// The selection cannot be cancelled here, so the removed tool never stays
				// selected.
				this.SetSelectedTaskPaneTool( newTool, false );
			}

			if ( tool == this.HomeTaskPaneTool )
			{
				// No preferred key is used, so home falls back to the first remaining visible
				// tool.
				ToolBase newTool = this.FindTaskPaneToolHelper( tool, null, false );
				this.HomeTaskPaneTool = newTool;
			}

			base.OnBeforeToolRemovedFromCollection( tool, toolsCollection );
		}

		#endregion // OnBeforeToolRemovedFromCollection

		#region OnDispose
		protected override void OnDispose()
		{
			this.DisposeAppearanceHolder(ref this.activeCaptionAppearanceHolder);
			this.DisposeAppearanceHolder(ref this.appearanceHolder);
			this.DisposeAppearanceHolder(ref this.hotTrackScrollButtonAppearanceHolder);
			this.DisposeAppearanceHolder(ref this.navigationButtonAreaAppearanceHolder);
			this.DisposeAppearanceHolder(ref this.scrollButtonAppearanceHolder);

			// Unhooks the events from the pager info before disposing it, so disposal raises
			// nothing into this toolbar.
			if (this.pagerInfo != null)
			{
				this.pagerInfo.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.pagerInfo.PositionInfoChanged -= this.OnPagerPositionChanged;
				this.pagerInfo.Scrolling -= this.OnPagerScrolling;
				this.pagerInfo.PagerControlResize -= this.OnPagerInitializeControlSize;
				
				// When the control is disposed, we should unhook the events from the pager info as well.
				//
				this.pagerInfo.PaintContentArea -= this.OnPagerContentAreaPaint;

				this.pagerInfo.Dispose();
				this.pagerInfo = null;
			}

			base.OnDispose();
		}
		#endregion // OnDispose
		
		#region OnObjectPropChanged

		/// <summary>
		/// Called when a property of the object has changed. Adjusts the maximum width of the navigation menu
		/// when the DockedPosition of the task pane toolbar changes.
		/// </summary>
		/// <param name="propChange"></param>
		protected override void OnObjectPropChanged( PropChangeInfo propChange )
		{
			if ( propChange.PropId is PropertyIds )
			{
				PropertyIds propId = (PropertyIds)propChange.PropId;

				switch ( propId )
				{
					// The navigation menu is capped at 200 wide only when docked top or bottom.
					// For other positions the cap is removed.
					case PropertyIds.DockedPosition:
						switch ( this.DockedPosition )
						{
							case DockedPosition.Top:
							case DockedPosition.Bottom:
							this.NavigationMenuTool.SharedProps.MaxWidth = MaxHorizontalDockedMenuWidth;
                                break;
							default:
							this.NavigationMenuTool.SharedProps.ResetMaxWidth( );
								break;
						}
						break;
				}
			}

			base.OnObjectPropChanged( propChange );
		}

		#endregion // OnObjectPropChanged

		#region OnResizeBegin

		internal override void OnResizeBegin()
		{
			// Header metrics are frozen for the duration of a resize, so repeated size checks do
			// not recalculate tool widths. OnResizeEnd clears them.
			this.cachedHeaderHeight = this.HeaderToolbarHeight;
			this.cachedMinimumHeaderWidth = this.CalculateMinimumHeaderToolbarWidth();

			base.OnResizeBegin();
		}
		#endregion //OnResizeBegin

		#region OnResizeEnd

		internal override void OnResizeEnd()
		{
			this.cachedMinimumHeaderWidth = CachedValueIsNotSet;
			this.cachedHeaderHeight = CachedValueIsNotSet;

			base.OnResizeEnd();
		}
		#endregion //OnResizeEnd

		#region OnSubObjectPropChanged
		/// <summary>
		/// Called when a subobject is modified
		/// </summary>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChange)
		{		
			// See UltraToolbar.OnSubObjectPropChanged (to see why this first bit).
			if ( propChange.Source == this.headerToolbar ||
				propChange.Source == this.navigationMenuTool ||
				propChange.Source == this.navigationLabelTool )
					return;

			if (propChange.Source == pagerInfo )
				return;


			// Changes inside an appearance are reported under that appearance's property id, with
			// the inner change attached.
			if (this.HasAppearance && propChange.Source == this.appearanceHolder.RootAppearance)
			{
				this.NotifyPropChange( PropertyIds.Appearance, propChange );
				return;
			}
			if (this.HasActiveCaptionAppearance && propChange.Source == this.activeCaptionAppearanceHolder.RootAppearance)
			{
				this.NotifyPropChange( PropertyIds.ActiveCaptionAppearance, propChange );
				return;
			}
			if (this.HasNavigationButtonAreaAppearance && propChange.Source == this.navigationButtonAreaAppearanceHolder.RootAppearance)
			{
				this.NotifyPropChange( PropertyIds.NavigationButtonAreaAppearance, propChange );
				return;
			}
			if (this.HasScrollButtonAppearance && propChange.Source == this.scrollButtonAppearanceHolder.RootAppearance)
			{
				this.NotifyPropChange( PropertyIds.ScrollButtonAppearance, propChange );
				return;
			}
			if (this.HasHotTrackScrollButtonAppearance && propChange.Source == this.hotTrackScrollButtonAppearanceHolder.RootAppearance)
			{
				this.NotifyPropChange( PropertyIds.HotTrackScrollButtonAppearance, propChange );
				return;
			}

			base.OnSubObjectPropChanged (propChange);
		}
		#endregion // OnSubObjectPropChanged

		#region OnToolAddedToCollection
		/// <summary>
		/// Called when a Tool has been added to the ToolbarCollection of either the ToolbarsManager or a Toolbar.
		/// </summary>
		/// <param name="tool">The tool that has been added.</param>
		/// <param name="toolsCollection">The Tools collection the Tool being added to.</param>
		internal override void OnToolAddedToCollection(ToolBase tool, ToolsCollectionBase toolsCollection)
		{
			if ( this.ToolbarsManager != null )
			{
				// The first tool added to an empty toolbar becomes both the selected and the home
				// tool. Later additions leave these alone.
				if ( this.SelectedTaskPaneTool == null )
					this.SelectedTaskPaneTool = tool;

				if ( this.HomeTaskPaneTool == null )
					this.HomeTaskPaneTool = tool;
			}

			base.OnToolAddedToCollection(tool, toolsCollection);
		}
		#endregion // OnToolAddedToCollection

		#region OnUnderlyingToolbarPropChanged
		/// <summary>
		/// Called whenever the Toolbar's UnderlyingToolbar's properties change.
		/// </summary>
		/// <param name="propChangeInfo">Object containing information about the property being changed.</param>
		internal override void OnUnderlyingToolbarPropChanged(PropChangeInfo propChangeInfo)
		{
			// Do not allow setting to local values or verify the underlying toolbar properties
			// until the toolbars manager is assigned - this is because of Mdi merge scenarios.
			//
			if ( this.ToolbarsManager == null || !this.ToolbarsManager.Initialized )
				return;

			// Verify that the propChange source is an Toolbar
			if (!(propChangeInfo.Source is UltraToolbar))
				return;

			UltraTaskPaneToolbar sourceToolbar = propChangeInfo.Source as UltraTaskPaneToolbar;

			switch ((PropertyIds)propChangeInfo.PropId)
			{
						// ContentExtent
				case PropertyIds.DockedContentExtent:
					if (sourceToolbar != null)
						this.DockedContentExtent = sourceToolbar.DockedContentExtent;
					break;
				case PropertyIds.DockedContentExtentMin:
					if (sourceToolbar != null)
						this.DockedContentExtentMin = sourceToolbar.DockedContentExtentMin;
					break;
				case PropertyIds.DockedContentExtentMax:
					if (sourceToolbar != null)
						this.DockedContentExtentMax = sourceToolbar.DockedContentExtentMax;
					break;					
						// FloatingContentSize
				case PropertyIds.FloatingContentSize:
					if (sourceToolbar != null)
						this.FloatingContentSize = sourceToolbar.FloatingContentSize;
					break;
				case PropertyIds.FloatingContentSizeMin:
					if (sourceToolbar != null)
						this.FloatingContentSizeMin = sourceToolbar.FloatingContentSizeMin;
					break;
				case PropertyIds.FloatingContentSizeMax:
					if (sourceToolbar != null)
						this.FloatingContentSizeMax = sourceToolbar.FloatingContentSizeMax;
					break;					

				case PropertyIds.SelectedTaskPaneTool:
					if (sourceToolbar != null)
						this.SelectedTaskPaneTool = sourceToolbar.SelectedTaskPaneTool;
					break;					

				case PropertyIds.HomeTaskPaneTool:
					// Home is copied by key, so the lookup resolves against this toolbar's own
					// Tools collection.
					if (sourceToolbar != null)
						this.HomeTaskPaneToolKey = sourceToolbar.HomeTaskPaneToolKey;
					break;					

						// Behavior
                case PropertyIds.AllowResize:
					if (sourceToolbar != null)
						this.AllowResize = sourceToolbar.AllowResize;
					break;					

						// NavAreaAppearance
				case PropertyIds.NavigationButtonStyle:
					if (sourceToolbar != null)
						this.NavigationButtonStyle = sourceToolbar.NavigationButtonStyle;
					break;

				case PropertyIds.ShowHomeButton:
					if (sourceToolbar != null)
						this.ShowHomeButton = sourceToolbar.ShowHomeButton;
					break;

				// Properties not mirrored here, including the appearances and
				// AllowNavigationViaMenu, are left to the base class.
				default:
					base.OnUnderlyingToolbarPropChanged(propChangeInfo);
					break;
			}
		}
		#endregion // OnUnderlyingToolbarPropChanged

		#region Reset
		/// <summary>
		/// Resets all properties on the object to their default values.
		/// </summary>
		public override void Reset()
		{
			// Reset appearances
			this.ResetAppearance();
			this.ResetNavigationButtonAreaAppearance();
			this.ResetActiveCaptionAppearance();
			this.ResetScrollButtonAppearance();
			this.ResetHotTrackScrollButtonAppearance();

            // Behavior
			this.ResetAllowResize();

			// DockedPosition
			this.ResetDockedContentExtent();
			this.ResetDockedContentExtentMin();
			this.ResetDockedContentExtentMax();

			// FloatingContentSize
			this.ResetFloatingContentSize();
			this.ResetFloatingContentSizeMin();
			this.ResetFloatingContentSizeMax();

			// NavigationAreaAppearance
			this.ResetNavigationButtonStyle();
			this.ResetNavigationMenuSettings();
			this.ResetShowHomeButton();

			this.ResetToolResizeMode();

			// AllowNavigationDropDown
			this.ResetAllowNavigationViaMenu();

			// Reset the rest
			//
			base.Reset();
		}
		#endregion // Reset

		#region ShowFloatingWindowCaption
		internal override bool ShowFloatingWindowCaption
		{
			get
			{
                // This feature is of no use in this context so get rid of it.
				return false;
			}
		}
		#endregion // ShowFloatingWindowCaption

		#region UIElementType
		internal override Type UIElementType
		{
			get
			{
				return typeof( TaskPaneToolbarUIElement );
			}
		}
		#endregion // UIElementType

		#region Width
		/// <summary>
		/// Returns the width of the object in pixels.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override int Width
		{
			// Always 0. Width along the dock edge is not taken from this property.
			get { return 0; }
		}
		#endregion // Width

		#endregion // Overrides

		#region IDeserializationCallback Members

		/// <summary>
		/// Reattaches the change handlers on deserialized appearance holders, and gives the header
		/// toolbar the restored settings.
		/// </summary>
		void System.Runtime.Serialization.IDeserializationCallback.OnDeserialization(object sender)
		{
			if ( this.appearanceHolder != null )
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.activeCaptionAppearanceHolder != null )
				this.activeCaptionAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.hotTrackScrollButtonAppearanceHolder != null )
				this.hotTrackScrollButtonAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.scrollButtonAppearanceHolder != null )
				this.scrollButtonAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.navigationButtonAreaAppearanceHolder != null )
				this.navigationButtonAreaAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;


			if ( this.headerToolbar != null )
				this.headerToolbar.InternalSetToolbarSettings( this.Settings );

			// Menu settings read from the stream are held until now, because the navigation menu
			// tool is created lazily. They are applied once and then dropped.
			if ( null != this.serializedMenuSettings )
			{
				this.NavigationMenuTool.InternalSetMenuSettings( this.serializedMenuSettings, true );
				this.serializedMenuSettings = null;
			}

			this.OnDeserialization(sender);
		}

		#endregion

		#region IToolsCollectionOwner Members

		/// <summary>
		/// The same key may appear more than once in a task pane toolbar's Tools collection. This
		/// is why selection compares keys as well as instances.
		/// </summary>
		bool IToolsCollectionOwner.AllowDuplicateKeysInCollection(ToolsCollectionBase toolsCollection)
		{
			// Duplicates are allowed in a task pane toolbar.
			//
			return true;
		}

		/// <summary>
		/// Only task pane tools and merge placeholders, which deserialization may need to add, can
		/// be placed on this toolbar.
		/// </summary>
		bool IToolsCollectionOwner.CanAddType(Type type, ToolsCollectionBase toolsCollection)
		{
			// Verify that the tool is valid.
			//
			if ( typeof( TaskPaneTool ).IsAssignableFrom( type ) )
				return true;

			// MdiMergePlaceholderTool may need to be added during deserialization.
			// 
			if ( typeof( MdiMergePlaceholderTool ).IsAssignableFrom( type ) )
				return true;

			return false;
		}

		#endregion
	}
}
