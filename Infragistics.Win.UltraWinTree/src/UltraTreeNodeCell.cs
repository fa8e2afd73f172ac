/*
 * Represents one node-and-column intersection. It keeps per-cell overrides: edit permission,
 * appearance, editor, editor control and a stored value. Text, value, UI element, activation and
 * editing calls are forwarded to the node together with the cell's column. The owning tree is
 * reached through the column, so members that need the tree give null or false until a column is
 * set. Setters raise property notifications only when the value changes, and appearance changes
 * are passed up as a Cells change. Serialization writes only non-default overrides.
 * Deserialization resets everything, reads entries by name, and re-attaches the appearance handler
 * in OnDeserialization. A nested accessible object exposes the cell to accessibility clients.
 */
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// A cell of a node, i.e. the intersection of a node and a column.
	/// </summary>
	[Serializable]
	public class UltraTreeNodeCell : Infragistics.Shared.KeyedSubObjectBase, ISerializable, IDeserializationCallback
	{
		#region Private Members

		private UltraTreeNodeColumn column = null;
		private AppearanceHolder appearanceHolder = null;
		private EmbeddableEditorBase editor = null;
		private System.Windows.Forms.Control editorControl = null;
		/// <summary>
		/// Holds a control name read during deserialization until EditorControl resolves it into
		/// editorControl.
		/// </summary>
		private string editorControlName = null;
		private UltraTreeNode node = null;
		/// <summary>
		/// Only a stored value for serialization; the Value property reads and writes through the
		/// node instead.
		/// </summary>
		private object cellValue = null;
		/// <summary>
		/// Starts at -1; this class only stores it for other code to read and set.
		/// </summary>
		private int editorContext = -1;
		private AllowCellEdit allowEdit = AllowCellEdit.Default;
		private AccessibleObject accessibilityObject = null;
		private AccessibleObject editorAccessibilityObject = null;

		#endregion Private Members

		#region Constructors

		public UltraTreeNodeCell()
		{
		}

		internal UltraTreeNodeCell( UltraTreeNode node, UltraTreeNodeColumn column )
		{
			this.node = node;
			this.column = column;
		}

		protected UltraTreeNodeCell( SerializationInfo info, StreamingContext context )
		{
			// Reset clears node and column as well, so a deserialized cell has neither until
			// InitNodeAndColumn binds it. Entry names not listed in the switch are ignored.
			this.Reset();

			foreach ( SerializationEntry entry in info )
			{
				switch ( entry.Name )
				{
					case "AllowEdit":
						this.allowEdit = (AllowCellEdit)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( AllowCellEdit ), this.allowEdit );
						break;
					case "Appearance":
						this.appearanceHolder = (AppearanceHolder)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( AppearanceHolder ), null );
						break;
					case "Editor":
						this.editor = (EmbeddableEditorBase)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( EmbeddableEditorBase ), this.editor );
						break;
					case "EditorControlName":
						this.editorControlName = (string)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( string ), this.editorControlName );
						break;
					case "Value":
						this.cellValue = Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( object ), this.cellValue );
						break;
					case "Key":
						// The Key entry is read and discarded, because Key always comes from the
						// column and its setter throws.
						Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof( string ), null );
						break;
					case "Tag":
						// Tag is read from info by name through the base helper, not from the
						// current entry.
						this.DeserializeTag( info, "Tag" );
						break;
				}
			}
		}

		#endregion Constructors

		#region AllowEdit

		public AllowCellEdit AllowEdit
		{
			get { return this.allowEdit; }
			set
			{
				// Comparing first means ResetAllowEdit raises a notification only when the value
				// actually changes.
				if ( value != this.allowEdit )
				{
					this.allowEdit = value;
					this.NotifyPropChange( PropertyIds.AllowEdit );
				}
			}
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowEdit()
		{
			return this.allowEdit != AllowCellEdit.Default;
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowEdit()
		{
			this.AllowEdit = AllowCellEdit.Default;
		}

		#endregion AllowEdit

		#region Appearance

		public AppearanceBase Appearance
		{
			get
			{
				if ( this.appearanceHolder == null )
				{
					// The holder is created on first use and wired to the sub-object handler, so
					// appearance edits reach OnSubObjectPropChanged.
					this.appearanceHolder = new AppearanceHolder();
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// The appearances collection is attached only once a tree is reachable. A read
				// made before the column is set leaves it unattached, and a later read attaches
				// it.
				if ( this.appearanceHolder.Collection == null && this.Control != null )
					this.appearanceHolder.Collection = this.Control.Appearances;

				return this.appearanceHolder.Appearance;
			}
			set
			{
				if ( this.appearanceHolder == null )
				{
					this.appearanceHolder = new AppearanceHolder();
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( value != this.appearanceHolder.Appearance )
				{
					this.appearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.Appearance );
				}
			}
		}

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasAppearance
		{
			// Unlike the Appearance getter, this never creates the holder, so it can test for an
			// appearance without allocating one.
			get { return this.appearanceHolder != null && this.appearanceHolder.HasAppearance; }
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAppearance()
		{
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAppearance()
		{
			// A notification is raised only when an appearance existed to reset.
			if ( this.HasAppearance )
			{
				this.appearanceHolder.Reset();
				this.NotifyPropChange( PropertyIds.Appearance );
			}
		}

		#endregion Appearance

		#region Column

		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public UltraTreeNodeColumn Column
		{
			get { return this.column; }
		}

		private void ResetColumn()
		{
			this.column = null;
		}

		#endregion Column

		#region Editor

		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public EmbeddableEditorBase Editor
		{
			get { return this.editor; }
			set
			{
				if ( value != this.editor )
				{
					this.editor = value;
					this.NotifyPropChange( PropertyIds.Editor );
				}
			}
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeEditor()
		{
			return this.editor != null;
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetEditor()
		{
			this.Editor = null;
		}

		#endregion Editor

		#region EditorControl

		public System.Windows.Forms.Control EditorControl
		{
			get
			{
				UltraTree tree = this.Control;

				// Resolve the editor control from its deserialized name once the tree is ready.
				if ( this.editorControl == null && this.editorControlName != null && tree != null &&
					!tree.Initializing && !tree.Disposing && !tree.IsDisposed )
				{
					try
					{
						UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );
						// Asserts the window permission needed to search the editor control
						// container.
						permission.Assert();

						System.Windows.Forms.Control container = tree.EditorControlContainer;
						System.Windows.Forms.Control found = null;

						if ( container != null )
							found = Utilities.FindContainedControlByName( container, this.editorControlName );

						// Only a control that implements IProvidesEmbeddableEditor is kept, the
						// same rule the setter enforces.
						if ( found is IProvidesEmbeddableEditor )
							this.editorControl = found;

						// The name is cleared after one lookup whether or not a control was found,
						// so a failed lookup is not retried. A SecurityException skips this line
						// and leaves the name in place for a later read.
						this.editorControlName = null;
					}
					catch ( SecurityException )
					{
					}
				}

				return this.editorControl;
			}
			set
			{
				if ( value != this.editorControl )
				{
					// Assigning a control also discards any pending deserialized name, so an
					// explicit value wins over the name.
					if ( value != null && !( value is IProvidesEmbeddableEditor ) )
						throw new ArgumentException( Infragistics.Shared.SR.GetString( "LER_Exception_ControlMustImplementIProvidesEmbeddableEditor" ) );

					this.editorControl = value;
					this.editorControlName = null;
					this.NotifyPropChange( PropertyIds.EditorControl );
				}
			}
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeEditorControl()
		{
			// Reads the field, so a name not yet resolved does not count here; GetObjectData
			// writes such a name separately.
			return this.editorControl != null;
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetEditorControl()
		{
			this.EditorControl = null;
		}

		#endregion EditorControl

		#region EditorResolved

		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public EmbeddableEditorBase EditorResolved
		{
			get
			{
				EmbeddableEditorBase resolved = null;

				// Precedence is the cell's own editor, then the editor provided by the editor
				// control, then the column's resolved settings. For example, a cell with no editor
				// but with an editor control gets that control's Editor.
				if ( this.ShouldSerializeEditor() )
				{
					resolved = this.editor;
				}
				else if ( this.ShouldSerializeEditorControl() )
				{
					IProvidesEmbeddableEditor provider = this.EditorControl as IProvidesEmbeddableEditor;
					resolved = provider.Editor;
				}
				else
				{
					// This branch needs a column; a cell with none would fail here.
					resolved = this.column.SettingsResolved.Editor;
				}

				return resolved;
			}
		}

		#endregion EditorResolved

		#region Key

		[MergableProperty( false )]
		public override string Key
		{
			get { return this.column.Key; }
			set
			{
				throw new NotSupportedException( Infragistics.Shared.SR.GetString( "LD_Exception_UltraTreeNodeCell_CannotSetKey" ) );
			}
		}

		#endregion Key

		#region Node

		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public UltraTreeNode Node
		{
			get { return this.node; }
		}

		private void ResetNode()
		{
			this.node = null;
		}

		#endregion Node

		#region Text

		/// <summary>
		/// Display text always comes from the node for this column, not from cellValue.
		/// </summary>
		public string Text
		{
			get { return this.node.GetCellText( this.column ); }
		}

		#endregion Text

		#region Value

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public object Value
		{
			// Reads and writes go through the node. The stored cellValue is touched only by
			// GetValue, ResetValue and serialization.
			get { return this.node.GetCellValue( this.column ); }
			set { this.node.SetCellValue( this.column, value ); }
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeValue()
		{
			return this.cellValue != null;
		}

		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetValue()
		{
			this.cellValue = null;
		}

		internal object GetValue()
		{
			return this.cellValue;
		}

		#endregion Value

		#region UIElement

		public UltraTreeNodeCellUIElement UIElement
		{
			get { return this.node.GetCellElement( this.column ); }
		}

		#endregion UIElement

		#region IsActive

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool IsActive
		{
			get
			{
				UltraTree tree = this.Control;
				return tree != null && tree.IsActiveCell( this.node, this.column );
			}
		}

		#endregion IsActive

		#region IsInEditMode

		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public bool IsInEditMode
		{
			get
			{
				UltraTree tree = this.Control;
				// Edit mode is tree-wide, so it counts for this cell only while the cell is also
				// the active one.
				return tree != null && this.IsActive && tree.IsCellInEditMode;
			}
		}

		#endregion IsInEditMode

		#region Internal Properties

		internal bool IsBound
		{
			get { return this.node.IsBound( this.column ); }
		}

		internal int EditorContext
		{
			get { return this.editorContext; }
			set { this.editorContext = value; }
		}

		internal UltraTree Control
		{
			get
			{
				// Without a column there is no way to reach the tree. Many members treat that null
				// as "not attached".
				if ( this.column == null )
					return null;

				return this.column.Control;
			}
		}

		#endregion Internal Properties

		#region Methods

		public void Reset()
		{
			// Node and column are cleared first, so the later resets run while Control is null.
			// The resets that go through setters can still raise notifications.
			this.ResetNode();
			this.ResetColumn();
			this.ResetAllowEdit();
			this.ResetAppearance();
			this.ResetEditor();
			this.ResetEditorControl();
			this.ResetValue();
			this.ResetKey();
			this.ResetTag();
		}

		public bool ShouldSerialize()
		{
			// True if any override would be written. Tag and Key are not considered here.
			return this.ShouldSerializeAppearance() ||
				this.ShouldSerializeEditor() ||
				this.ShouldSerializeEditorControl() ||
				this.ShouldSerializeValue() ||
				this.ShouldSerializeAllowEdit();
		}

		public bool Activate()
		{
			return this.node.ActivateCell( this.column );
		}

		public bool BeginEdit()
		{
			return this.node.BeginCellEdit( this.column );
		}

		public bool EndEdit( bool cancel )
		{
			// Only the cancel flag is passed; the node ends whatever cell edit it has in progress.
			return this.node.EndCellEdit( cancel );
		}

		/// <summary>
		/// Rebinds node and column without raising a notification, for example after the
		/// deserialization constructor has cleared both.
		/// </summary>
		internal void InitNodeAndColumn( UltraTreeNode node, UltraTreeNodeColumn column )
		{
			this.node = node;
			this.column = column;
		}

		protected override void OnSubObjectPropChanged( Infragistics.Shared.PropChangeInfo propChangeInfo )
		{
			// Sub-object changes, such as appearance edits, are passed up as a Cells change that
			// wraps the original change info.
			this.NotifyPropChange( PropertyIds.Cells, propChangeInfo );
		}

		#endregion Methods

		#region Serialization

		void ISerializable.GetObjectData( SerializationInfo info, StreamingContext context )
		{
			if ( this.ShouldSerializeAllowEdit() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "AllowEdit", this.allowEdit );

			if ( this.appearanceHolder != null && this.appearanceHolder.ShouldSerialize() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Appearance", this.appearanceHolder );

			if ( this.ShouldSerializeEditor() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Editor", this.Editor );

			// A resolved control is written by its Name. Otherwise a non-empty name still pending
			// from deserialization is written again, so it survives a round trip.
			if ( this.ShouldSerializeEditorControl() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "EditorControlName", this.EditorControl.Name );
			else if ( this.editorControlName != null && this.editorControlName.Length > 0 )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "EditorControlName", this.editorControlName );

			if ( this.ShouldSerializeValue() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Value", this.node != null ? this.Value : this.cellValue );

			if ( this.ShouldSerializeTag() )
				this.SerializeTag( info, "Tag" );

			if ( this.ShouldSerializeKey() )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Key", this.Key );

			// Derived classes add their entries through this virtual hook after the base entries.
			this.GetObjectData( info, context );
		}

		protected virtual void GetObjectData( SerializationInfo info, StreamingContext context )
		{
		}

		void IDeserializationCallback.OnDeserialization( object sender )
		{
			// The deserialization constructor assigns the holder without subscribing, so the
			// handler is attached here.
			if ( this.appearanceHolder != null )
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			this.OnDeserialization();
		}

		protected virtual void OnDeserialization()
		{
		}

		#endregion Serialization

		#region Accessibility

		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public AccessibleObject AccessibilityObject
		{
			get
			{
				// Created by the tree and cached. While Control is null it stays null and is tried
				// again on the next read.
				if ( this.accessibilityObject == null )
				{
					UltraTree tree = this.Control;

					if ( tree != null )
						this.accessibilityObject = tree.CreateCellAccessibilityInstance( this );
				}

				return this.accessibilityObject;
			}
		}

		internal AccessibleObject EditorAccessibilityObject
		{
			get
			{
				// Built once from the resolved editor, with the cell's accessible object as
				// parent, and then cached.
				if ( this.EditorResolved != null && this.editorAccessibilityObject == null )
					this.editorAccessibilityObject = this.EditorResolved.CreateAccessibilityInstance( this.AccessibilityObject, this.Control.EditorOwner, this );

				return this.editorAccessibilityObject;
			}
		}

		#endregion Accessibility

		#region CellAccessibleObject

		public class CellAccessibleObject : AccessibleObjectWrapper
		{
			private UltraTreeNodeCell cell;

			public CellAccessibleObject( UltraTreeNodeCell cell )
			{
				if ( cell == null )
					throw new ArgumentNullException( "cell" );

				this.cell = cell;
			}

			public override System.Drawing.Rectangle Bounds
			{
				get
				{
					Infragistics.Win.UIElement element = this.cell.UIElement;

					// An empty rectangle means the cell has no element or host control, and State
					// reports it as offscreen.
					if ( element == null )
						return System.Drawing.Rectangle.Empty;

					System.Windows.Forms.Control control = element.Control;

					if ( control == null )
						return System.Drawing.Rectangle.Empty;

					return control.RectangleToScreen( element.ClipRect );
				}
			}

			public override string DefaultAction
			{
				get { return Infragistics.Shared.SR.GetString( "DefaultAction_EnterEditMode" ); }
			}

			public override void DoDefaultAction()
			{
				UltraTreeNodeColumn column = this.cell.Column;

				// Edit mode is entered only when the column's resolved settings allow it for this
				// node.
				if ( column.SettingsResolved.CanCellEnterEditMode( this.cell.Node ) )
					this.cell.BeginEdit();
			}

			public override AccessibleObject GetChild( int index )
			{
				// Only index 0, while the cell is active and editing, returns the editor's
				// accessible object. GetChildCount still reports 0.
				if ( index == 0 && this.cell.IsActive && this.cell.IsInEditMode )
					return this.cell.EditorAccessibilityObject;

				return null;
			}

			public override int GetChildCount()
			{
				return 0;
			}

			public override AccessibleObject GetFocused()
			{
				// Returns null unless this cell is focused. In edit mode the editor's focused
				// object takes precedence over this one.
				if ( ( this.State & AccessibleStates.Focused ) != AccessibleStates.Focused )
					return null;

				if ( this.cell.IsInEditMode )
				{
					AccessibleObject focused = this.cell.EditorAccessibilityObject.GetFocused();

					if ( focused != null )
						return focused;
				}

				return base.AccessibleObject;
			}

			protected override System.Windows.Forms.Control GetMarshallingControl()
			{
				return this.cell.Control;
			}

			public override AccessibleObject GetSelected()
			{
				// Unlike GetFocused, the editor's selection is checked before this cell's Selected
				// state.
				if ( this.cell.IsInEditMode )
				{
					AccessibleObject selected = this.cell.EditorAccessibilityObject.GetSelected();

					if ( selected != null )
						return selected;
				}

				if ( ( this.State & AccessibleStates.Selected ) != AccessibleStates.Selected )
					return null;

				return base.AccessibleObject;
			}

			public override string Name
			{
				get
				{
					string name = base.Name;

					// An explicitly set name wins; otherwise the column's resolved text is used.
					if ( name != null && name.Length > 0 )
						return name;

					return this.cell.Column.TextResolved;
				}
				set
				{
					base.Name = value;
				}
			}

			public override AccessibleObject Navigate( AccessibleNavigation navdir )
			{
				switch ( navdir )
				{
					case AccessibleNavigation.FirstChild:
					case AccessibleNavigation.LastChild:
						return null;

					case AccessibleNavigation.Up:
					case AccessibleNavigation.Down:
					case AccessibleNavigation.Left:
					case AccessibleNavigation.Right:
					{
						Infragistics.Win.UIElement element = this.cell.UIElement;
						if ( element == null )
							return null;
						// Arrow directions are resolved from element layout, and only cell
						// elements count as targets.
						return element.Navigate( navdir, new Type[] { typeof( UltraTreeNodeCellUIElement ) } );
					}

					case AccessibleNavigation.Next:
					case AccessibleNavigation.Previous:
					{
						UltraTreeColumnSet columnSet = this.cell.Node.DisplayColumnSetResolved;
						// Next and Previous step through the visible columns of the node's display
						// column set. With columns A, B and C and the cell in C, Next gives index
						// 3, which is not less than Count 3, so it returns null. Previous returns
						// B's cell.
						int index = columnSet.VisibleColumns.IndexOf( this.cell.Column );

						if ( navdir == AccessibleNavigation.Next )
							index++;
						else
							index--;

						if ( index < 0 || index >= columnSet.VisibleColumns.Count )
							return null;

						UltraTreeNodeColumn column = columnSet.VisibleColumns[index];
						return this.cell.Node.Cells[column].AccessibilityObject;
					}

					default:
						return base.Navigate( navdir );
				}
			}

			public override AccessibleObject Parent
			{
				get { return this.cell.Node.AccessibilityObject; }
			}

			public override AccessibleRole Role
			{
				get { return AccessibleRole.Cell; }
			}

			public override AccessibleStates State
			{
				get
				{
					AccessibleStates state = AccessibleStates.None;
					UltraTreeNodeColumn column = this.cell.Column;
					ColumnSettingsResolved settings = column.SettingsResolved;

					// A cell that cannot be activated is only Unavailable. Otherwise it is
					// Focusable, it is Selected when it is the active cell, and it is Focused when
					// the tree control also has focus.
					if ( !settings.CanActivateCell( this.cell.Node ) )
					{
						state |= AccessibleStates.Unavailable;
					}
					else
					{
						state |= AccessibleStates.Focusable;

						if ( this.cell.IsActive )
						{
							state |= AccessibleStates.Selected;

							if ( this.cell.Control.Focused )
								state |= AccessibleStates.Focused;
						}
					}

					if ( this.Bounds.IsEmpty )
						state |= AccessibleStates.Offscreen;

					return state;
				}
			}

			public override string Value
			{
				// Reads give the display text. Writes pass the string through the cell's Value to
				// the node.
				get { return this.cell.Text; }
				set { this.cell.Value = value; }
			}

			public UltraTreeNodeCell Cell
			{
				get { return this.cell; }
			}
		}

		#endregion CellAccessibleObject
	}
}
