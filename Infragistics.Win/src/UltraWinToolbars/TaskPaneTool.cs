using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Windows.Forms;
using System.Reflection;
using System.Globalization;
using System.Security.Permissions;
using Infragistics.Shared;
using System.Drawing.Design;
using Infragistics.Win.UltraWinToolbars.Design;
using Infragistics.Shared.Serialization;
using System.Runtime.Serialization;

namespace Infragistics.Win.UltraWinToolbars
{
	#region TaskPaneTool Class

	/// <summary>
	/// Tools bound to UltraTaskPaneToolbars.
	/// </summary>
	[Serializable()]
	[TypeConverter(typeof(TaskPaneTool.TaskPaneToolConverter))]
	public class TaskPaneTool : ToolBase, System.Runtime.Serialization.ISerializable
	{
		#region Private Members

		/// <summary>
		/// Name of the control read during deserialization; it is resolved to a control in
		/// Initialize once the manager can look it up by name. Cleared whenever the Control
		/// property is assigned so a stale name is never resolved later.
		/// </summary>
		private string controlName = null;

		#endregion // Private Members

		#region Constructor

		/// <summary>
		/// Creates a new TaskPaneTool
		/// </summary>
		/// <param name="key">Key which identifies this tool.</param>
		public TaskPaneTool( string key ) : base( key )
		{
		}

		#endregion // Constructor

		#region Protected/Internal Constructor For Serialization

		/// <summary>
		/// Infragistics internal use only. Used for deserialization. Applications should
		/// not call this constructor.
		/// </summary>
		/// <param name="info">The SerializationInfo.</param>
		/// <param name="context">The StreamingContext.</param>
		protected TaskPaneTool( SerializationInfo info, StreamingContext context ) : base( info, context )
		{
			// Entries are matched by name and unknown names are ignored, so a stream lacking an
			// entry keeps the field's default.
			foreach (SerializationEntry entry in info)
			{
				switch (entry.Name)
				{
					// Only the control's name is stored in the stream, not the control itself.
					case "Control":
						this.controlName = (string)Utils.DeserializeProperty( entry, typeof( string ), this.controlName );
						break;
					case "HeaderCaption":
						// Deserialized values go into a separate holder because the shared props
						// object cannot be created before the tool joins its collection;
						// Initialize copies them over.
						this.SerializedProps.headerCaption = (string)Utils.DeserializeProperty( entry, typeof( string ), this.SerializedProps.headerCaption );
						break;
					case "ResizeMode":
						this.SerializedProps.resizeMode = (TaskPaneToolResizeMode)Utils.DeserializeProperty( entry, typeof( TaskPaneToolResizeMode ), this.SerializedProps.resizeMode );
						break;
					case "AutoActivateControl":
						this.SerializedProps.autoActivateControl = (DefaultableBoolean)Utils.DeserializeProperty( entry, typeof( DefaultableBoolean ), this.SerializedProps.autoActivateControl );
						break;
				}
			}
		}

		#endregion // Protected/Internal Constructor For Serialization

		#region Public Properties

        /// <summary>
        /// Returns or sets a flag indicating whether the associated <see cref="TaskPaneTool.Control"/>
        /// should be automatically activated when the tool is clicked.
        /// </summary>
        /// <value>A value from the <see cref="DefaultableBoolean"/> enumeration.</value>
        [LocalizedCategory("LC_Appearance")]
        [LocalizedDescription("LD_TaskPaneTool_P_AutoActivateControl")]
        public DefaultableBoolean AutoActivateControl
        {
            get { return this.ExtraSharedProps.AutoActivateControl; }
            set { this.ExtraSharedProps.AutoActivateControl = value; }
        }

        /// <summary>
        /// This method is used at design-time by the host.
        /// </summary>
        protected internal bool ShouldSerializeAutoActivateControl()
        {
            // Only the root tool serializes shared settings; other instances share the same
            // values, so writing them again would duplicate them.
            if ( this.IsRootTool && 
				this.ExtraSharedProps.AutoActivateControl != DefaultableBoolean.Default )
                return true;
            return false;
        }

        /// <summary>
        /// Resets the <see cref="AutoActivateControl"/> property to its default state. 
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetAutoActivateControl()
        {
            this.AutoActivateControl= DefaultableBoolean.Default;
        }

        /// <summary>
        /// Returns or sets the header caption of the tool.
        /// </summary>
        [LocalizedDescription("LD_TaskPaneTool_P_HeaderCaption")]
        [LocalizedCategory("LC_Appearance")]
        public string HeaderCaption
        {
            get { return this.ExtraSharedProps.HeaderCaption; }
            set { this.ExtraSharedProps.HeaderCaption = value; }
        }

        /// <summary>
        /// This method is used at design-time by the host.
        /// </summary>
        protected internal bool ShouldSerializeHeaderCaption()
        {
            if ( this.IsRootTool && 
				this.ExtraSharedProps.HeaderCaption != null )
                return true;
            return false;
        }

        /// <summary>
        /// Resets the <see cref="HeaderCaption"/> property to its default state. 
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetHeaderCaption()
        {
            this.HeaderCaption = null;
        }

		/// <summary>
		/// Returns null when the tool is not reached through a task-pane toolbar, either directly
		/// or through a menu and its tearaway owner.
		/// </summary>
		internal UltraTaskPaneToolbar OwningTaskPaneToolbar
		{
			get
			{
				if (this.OwnerIsToolbarInternal && this.OwningToolbarInternal is UltraTaskPaneToolbar)
					return (UltraTaskPaneToolbar)this.OwningToolbarInternal;

				// We may be indirectly attached to the toolbar via a menu and its arrowtool.
				ToolBase owningTool = this.OwnerIsToolbarInternal ? this.OwningToolbarInternal.TearawayToolOwner : this.OwningMenuInternal;
				if (owningTool != null && owningTool.OwnerIsToolbarInternal && owningTool.OwningToolbarInternal.OwningTaskPaneToolbar != null)
					return owningTool.OwningToolbarInternal.OwningTaskPaneToolbar;

				return null;
			}
		}

		/// <summary>
		/// Returns or sets a value which specifies if/how the tool
		/// is resized when it is displayed.
		/// </summary>
		[LocalizedDescription("")]
		[LocalizedCategory("LC_Behavior")]
		public TaskPaneToolResizeMode ResizeMode
		{
			get { return this.ExtraSharedProps.ResizeMode; }

			set { this.ExtraSharedProps.ResizeMode = value; }
		}

		/// <summary>
		/// This method is used at design-time by the host.
		/// </summary>
		protected internal bool ShouldSerializeResizeMode()
		{
			if (this.IsRootTool && this.ExtraSharedProps.ResizeMode != TaskPaneToolResizeMode.Default)
				return true;

			return false;
		}

		/// <summary>
		/// Resets the ResizeMode to its default state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetResizeMode()
		{
			this.ResizeMode = TaskPaneToolResizeMode.Default;
		}

		/// <summary>
		/// Gets the value of ResizeMode. If ResizeMode is Default, this will return
		/// the value of the owning UltraTaskPaneToolbar.ToolResizeMode unless that was also Default, in
		/// which case <see cref="Infragistics.Win.UltraWinToolbars.TaskPaneToolResizeMode.AutoSizeBothDimensions"/> will be returned.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TaskPaneToolResizeMode ResizeModeResolved
		{
			get
			{
				// Resolution order: the tool's own value, then the owning toolbar's value if it
				// was set explicitly, then AutoSizeBothDimensions. For example, with tool Default
				// and toolbar Default, the result is AutoSizeBothDimensions.
				if (this.ResizeMode != TaskPaneToolResizeMode.Default)
					return this.ResizeMode;
				else if (this.OwningTaskPaneToolbar != null && this.OwningTaskPaneToolbar.ShouldSerializeToolResizeMode())
					return this.OwningTaskPaneToolbar.ToolResizeMode;
				else
					return TaskPaneToolResizeMode.AutoSizeBothDimensions;
			}
		}

		#endregion // Public Properties

		#region Private Properties

		private TaskPaneToolExtraSharedProps serializedProps = null; 
		/// <summary>
		/// Created lazily and used only between deserialization and Initialize; Initialize sets it
		/// back to null afterwards.
		/// </summary>
		private TaskPaneToolExtraSharedProps SerializedProps 
		{
			get 
			{
				if (this.serializedProps == null)
					this.serializedProps = new TaskPaneToolExtraSharedProps(this);

				return this.serializedProps; 
			}
		}

		#endregion // Private Properties

		#region Private Methods

		/// <summary>
		/// Runs after the shared control changes so that a selected tool on a task-pane toolbar
		/// re-parents its new control. It does nothing until the manager is initialized and has
		/// finished loading.
		/// </summary>
		internal void OnControlSet()
		{
			if (this.ToolbarsManager == null || !this.ToolbarsManager.Initialized || this.ToolbarsManager.Loading)
				return;

			foreach (ToolBase tool in this.SharedProps.ToolInstances)
			{
				// An instance attached to a parent tool is selected on the toolbar through that
				// parent, so the comparison must use the parent.
				ToolBase rootTaskPaneTool = tool;

				if (rootTaskPaneTool.AttachedParentTool != null)
					rootTaskPaneTool = rootTaskPaneTool.AttachedParentTool;

				UltraTaskPaneToolbar owningTaskPaneToolbar = rootTaskPaneTool.OwningToolbar as UltraTaskPaneToolbar;

				if (owningTaskPaneToolbar != null && owningTaskPaneToolbar.SelectedTaskPaneTool == rootTaskPaneTool)
					owningTaskPaneToolbar.EnsureSelectedToolControlIsParented();
			}
		}

		private void SynchronizeVisibleSetting()
		{
			// Visibility is not pushed to the control while loading or before initialization,
			// because the tool state may still be incomplete then.
			if (this.ToolbarsManager == null || !this.ToolbarsManager.Initialized || this.ToolbarsManager.Loading)
				return;

			Control control = this.ExtraSharedProps.Control;

			if (control == null)
				return;

			try
			{
				// The permission assert lets the Visible change go ahead in partial-trust hosts;
				// if it fails, the catch below swallows the error and the control keeps its
				// current visibility.
				UIPermission permission = new UIPermission(UIPermissionWindow.SafeTopLevelWindows);
				permission.Assert();

				// We should reflect the tool's visibility on the toolbar but only at runtime.
				//
				ToolBase tool;
				// An attached instance takes its visibility from its parent tool.
				if (this.AttachedParentTool != null)
					tool = this.AttachedParentTool;
				else
					tool = this;

				bool visible = tool.VisibleResolved;
				if (!visible)
				{
					// The control is shown only when a pager content control is its parent.
					// Controls with other parents stay hidden here and are left to the toolbar
					// infrastructure.
					if (control.Visible)
						control.Visible = false;
				}
				else if (!control.Visible)
				{
					// If the control is not visible and its parented to a pager content control then
					// we should assume that the pager content control is hiding the control. We should,
					// then, make it visible and the infrastructure will take account of whether we
					// should actually show the content.
					//
					if (control.Visible == false && control.Parent is Infragistics.Win.Pager.UltraPagerContentControl)
						control.Visible = true;
				}
			}
			catch 
			{
				// Accept the exception. The byproduct of the transparency support is that this is hidden
				// until it can obtain the security.
				//
			}
		}

		#endregion // Private Methods

		#region Base class overrides

		#region Clone

		/// <summary>
		/// Creates a new copy of the tool.
		/// </summary>
		/// <param name="cloneNewInstance">True if new tools should be created if tool instances are being cloned.</param>
		/// <returns>A new <see cref="TaskPaneTool"/>.</returns>
		protected internal override ToolBase Clone( bool cloneNewInstance )
		{
			// The clone is built with the key only; InitializeFrom then copies the rest of the
			// state.
			TaskPaneTool clone = new TaskPaneTool( this.Key );
			clone.InitializeFrom( this, cloneNewInstance );

			return clone;
		}

		#endregion // Clone

		#region DefaultAccessibleRole

		/// <summary>
		/// Gets the default <see cref="AccessibleRole"/>.
		/// </summary>
		protected override AccessibleRole DefaultAccessibleRole
		{
			get
			{
				return AccessibleRole.None;
			}
		}

		#endregion // DefaultAccessibleRole

		#region DefaultAction

		/// <summary>
		/// Gets the default <see cref="Description"/> of the <see cref="Action"/> supported by the object.
		/// </summary>
		protected override string DefaultAction
		{
			get
			{
				return null;
			}
		}

		#endregion // DefaultAction

		#region GetToolbarUIElementType

		/// <summary>
		/// Returns the <see cref="ToolbarUIElement"/> derived type used to display instances.
		/// </summary>
		/// <returns>The <see cref="ToolbarUIElement"/> derived type used to display instances.</returns>
		protected internal override Type GetToolbarUIElementType()
		{
			return null;
		}

		#endregion // GetToolbarUIElementType

		#region IsVisibleOnMenus

		/// <summary>
		/// Indicates if the tool can be displayed on menus.
		/// </summary>
		protected internal override bool IsVisibleOnMenus
		{
			get
			{
				return true;
			}
		}

		#endregion // IsVisibleOnMenus

		#region IsVisibleOnToolbars

		/// <summary>
		/// Indicates if the tool can be displayed on horizontal toolbars.
		/// </summary>
		protected internal override bool IsVisibleOnToolbars
		{
			get
			{
				return false;
			}
		}

		#endregion // IsVisibleOnToolbars

		#region IsVisibleOnVerticalToolbars

		/// <summary>
		/// Indicates if the tool can be displayed on vertical toolbars.
		/// </summary>
		protected internal override bool IsVisibleOnVerticalToolbars
		{
			get
			{
				return false;
			}
		}

		#endregion // IsVisibleOnVerticalToolbars

		#region OnShortcutKeyPressed

		/// <summary>
		/// Called when a shortcut key for this tool has been pressed.
		/// </summary>
		protected internal override void OnShortcutKeyPressed()
		{
			// A shortcut key behaves exactly like a click and selects the tool on its toolbar.
			this.OnToolClick();
		}

		#endregion // OnShortcutKeyPressed

        #region OnSubObjectPropChangeHelper

        /// <summary>
        /// Called when a property of a sub object has changed.
        /// </summary>
        /// <param name="propChange">The <see cref="Infragistics.Shared.PropChangeInfo"/> for the change.</param>
        protected override void OnSubObjectPropChanged(Infragistics.Shared.PropChangeInfo propChange)
        {
            base.OnSubObjectPropChanged(propChange);
            // A sub-object change may affect resolved visibility, so the control is resynchronized
            // after the base handling.
            this.SynchronizeVisibleSetting();
        }

        #endregion // OnSubObjectPropChangeHelper

		#region OnToolbarManagerDisposing

		internal override void OnToolbarManagerDisposing()
		{
							
			// The control is detached before disposal so the manager's disposal does not take down
			// a control that another host may still own.
			if (Control != null) 
			{
				// Note: This will dispose of controls which originated from codegen if we do not re-parent it as we
				// should out to any host.
				//
				this.SetToolWithContainedControl(true, null);
				// This clears the shared control, which also raises a Control property change
				// notification.
				Control = null;
			}
		

			base.OnToolbarManagerDisposing();
		}

		#endregion //OnToolbarManagerDisposing 

		#region OnToolClick

		/// <summary>
		/// Invoked when the tool is clicked.
		/// </summary>
		protected internal override void OnToolClick()
		{	
			// If there are multiple task pane tools that wrap this control, we need to select the 
			// the one which is currently visible.
			//
			TaskPaneTool selectedTool = this;
			// Only when owned directly by the manager are the instances searched for a visible
			// one, because several instances may wrap the same control. If none is visible, this
			// tool is used.
			if (this.OwnerInternal is UltraToolbarsManager)
			{
				foreach (ToolBase instance in this.SharedProps.ToolInstances)
				{
					// Instances that are not TaskPaneTools, such as wrappers, are checked through
					// their underlying tool.
					TaskPaneTool tptInstance = (instance is TaskPaneTool ? instance : instance.UnderlyingTool) as TaskPaneTool;

					if (tptInstance != null && tptInstance.VisibleResolved)
					{
						selectedTool = tptInstance;
						break;
					}
				}
			}

			UltraTaskPaneToolbar owningTaskPaneToolbar = selectedTool.OwningTaskPaneToolbar;

			if (owningTaskPaneToolbar != null)
				owningTaskPaneToolbar.OnTaskPaneToolClick(selectedTool);
		}

		#endregion // OnToolClick

		#region OnVisibleChanged

		/// <summary>
		/// Invoked when the <see cref="ToolBase.VisibleResolved"/> for the tool has changed.
		/// </summary>
		protected internal override void OnVisibleChanged()
		{
			// The control is synced before the base notification so listeners see the control's
			// new state.
			this.SynchronizeVisibleSetting();

			base.OnVisibleChanged();
		}

		#endregion // OnVisibleChanged
		
		#region Control

		/// <summary>
		/// Returns or sets a <see cref="Control"/> object whose lifetime is controlled (isolated) by the <see cref="UltraToolbarsManager"/>.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		[LocalizedCategory("LC_Data")]
		[TypeConverter(typeof(ContainerToolControlConverter))]
		[EditorBrowsable( EditorBrowsableState.Always )]
		[LocalizedDescription("LD_ControlContainerTool_P_Control")]
		[System.ComponentModel.Browsable( true )]
		public override Control Control
		{
			get
			{
				// The getter has a side effect: every read resynchronizes the control's
				// visibility.
				this.SynchronizeVisibleSetting();

				return this.ExtraSharedProps.Control;
			}
			set
			{
				if ( this.ExtraSharedProps.Control != value )
				{
					// A control may belong to only one control container tool, except tools that
					// share this tool's shared props. The check is skipped while loading, because
					// duplicates may be transient then.
					if (this.ToolbarsManager != null && value != null && this.ToolbarsManager.Loading == false && this.SharedProps.RootTool != null)
					{
						ToolBase existingCCT = this.ToolbarsManager.GetControlContainerTool( value );

						if (existingCCT != null && existingCCT.SharedProps != this.SharedProps)
						{
							string msg = SR.GetString( "LER_Exception_2", existingCCT.ToString() );
							throw new System.NotSupportedException( msg );
						}
					}

					this.ExtraSharedProps.Control = value;

					// An explicit assignment overrides any pending name from deserialization.
					this.controlName = null;
				}
			}
		}

		/// <summary>
		/// Determines whether the <b>Control </b>property should be persisted.
		/// </summary>
		protected bool ShouldSerializeControl()
		{
			return this.IsRootTool && this.ExtraSharedProps.Control != null;
		}

		/// <summary>
		/// Resets the <b>Control</b> property to its default state.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetControl()
		{
			// This bypasses the Control setter, so controlName stays unchanged.
			this.ExtraSharedProps.Control = null;
		}

		#endregion // Control

		#region IsControlContainer

		/// <summary>
		/// Indicates if this tool is a <see cref="ControlContainerTool"/>.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		[System.ComponentModel.Browsable( false )]
		public override bool IsControlContainer
		{
			get
			{
				return true;
			}
		}

		#endregion //IsControlContainer

		#region IsContainedControlShared

		/// <summary>
		/// Indicates if the control exposed by the <see cref="Infragistics.Win.UltraWinToolbars.ToolBase.Control"/> property may be displayed in multiple controls at once.
		/// </summary>
		protected internal override bool IsContainedControlShared
		{
			get
			{
				return true;
			}
		}

		#endregion //IsContainedControlShared

		#region ToolWithContainedControl

		/// <summary>
		/// Infragistics internal use only. Returns the tool that contains a particular <see cref="System.Windows.Forms.Control"/>.
		/// </summary>
		/// <remarks>
		/// <p class="body">
		/// <b>Note:</b> This property is for Infragistics internal use only and is not intended for programmer interaction.
		/// </p>
		/// </remarks>
		protected internal override Infragistics.Win.UltraWinToolbars.ToolBase ToolWithContainedControl
		{
			get
			{
				return this.ExtraSharedProps.ToolWithControl;
			}
		}

		/// <summary>
		/// Infragistics internal use only. Sets the ToolWithContainedControl for the control.
		/// </summary>
		/// <param name="tool"></param>
		protected internal override void InternalSetToolWithContainedControl(Infragistics.Win.UltraWinToolbars.ToolBase tool)
		{		
			// Stored in the shared props, so every instance reports the same containing tool.
			this.ExtraSharedProps.ToolWithControl = tool;		
		}

		#endregion //ToolWithContainedControl 

		#region ISerializable Members

		/// <summary>
		/// Called during initialization to specify the tool should initialize from its serialized state.
		/// </summary>
		/// <param name="parentCollection">The ToolCollection which contains the tool.</param>
		protected internal override void Initialize( ToolsCollectionBase parentCollection )
		{
			base.Initialize(parentCollection);

			// Values held from deserialization are moved into the shared props now that they can
			// be created.
			if (this.serializedProps != null)
			{
				TaskPaneToolExtraSharedProps sharedProps = this.ExtraSharedProps;

				sharedProps.headerCaption = this.serializedProps.headerCaption;
				sharedProps.resizeMode = this.serializedProps.resizeMode;
				sharedProps.autoActivateControl = this.serializedProps.autoActivateControl;

				// release the serialized props that we stored from deserializing the instance
				this.serializedProps = null;
			}

			// the control with the given name wasn't created yet. now that
			// we're initialized we can get it
			if (this.controlName != null)
			{
				UltraToolbarsManager tm = this.ToolbarsManager;

				// Without a manager the name cannot be resolved, so controlName is kept.
				if (tm == null)
					return;

				// Goes through the Control setter, which also runs the uniqueness check and clears
				// controlName.
				this.Control = tm.GetControlFromName(this.controlName);
			}
		}

		/// <summary>
		/// Called during the clone or the copy of a tool.
		/// </summary>
		/// <param name="sourceTool">The instance of the tool from which the reset shared props will be initialized.</param>
		/// <param name="cloneNewInstance">True if cloned and used in a separate manager of false if its simply copied into an existing collection.</param>
		protected internal override void InitializeFrom( ToolBase sourceTool, bool cloneNewInstance )
		{
			base.InitializeFrom (sourceTool, cloneNewInstance);

			if ( ! (sourceTool is TaskPaneTool) )
				return;

			// Settings are copied for both kinds of copy: a new-instance clone's extra shared props
			// start fresh, and a copy into an existing collection gets the same values back.
			this.ExtraSharedProps.headerCaption = ((TaskPaneTool)sourceTool).ExtraSharedProps.HeaderCaption;
			this.ExtraSharedProps.resizeMode = ((TaskPaneTool)sourceTool).ExtraSharedProps.resizeMode;
			this.ExtraSharedProps.autoActivateControl = ((TaskPaneTool)sourceTool).ExtraSharedProps.autoActivateControl;
			this.controlName = ((TaskPaneTool)sourceTool).controlName;
		}

		/// <summary>
		/// Serialization function that writes data to the serialization stream.
		/// </summary>
		/// <exclude/>
		protected override void GetObjectData( System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context )
		{
			base.GetObjectData(info, context);

			// A live control is written by its Name. Otherwise a pending, still-unresolved name is
			// written again so it survives a save-then-load round trip before Initialize runs. An
			// empty name is never written.
			if ( this.ShouldSerializeControl() )
				Utils.SerializeProperty(info, "Control", this.Control.Name);    // serialize the name
			else if ( this.controlName != null && this.controlName.Length > 0)
				Utils.SerializeProperty(info, "Control", this.controlName);

			if ( this.ShouldSerializeHeaderCaption() )
				Utils.SerializeProperty(info, "HeaderCaption", this.HeaderCaption);

			if ( this.ShouldSerializeResizeMode() )
				Utils.SerializeProperty(info, "ResizeMode", this.ResizeMode);

			if ( this.ShouldSerializeAutoActivateControl() )
				Utils.SerializeProperty(info, "AutoActivateControl", this.AutoActivateControl);
		}

		#endregion // ISerializable Members

		#region DefaultAllowMultipleInstances

		/// <summary>
		/// Infragistics internal use only. Returns a bool indicating if a tool allows multiple instances when a shared tool is added to the toolbars collection.
		/// </summary>
		protected internal override bool DefaultAllowMultipleInstances
		{
			get
			{
				return false;
			}
		}

		#endregion //DefaultAllowMultipleInstances 

		#region DefaultShowInCustomizer

		/// <summary>
		/// Infragistics internal use only. Returns the default value of the <see cref="ToolBase.ShowInCustomizer"/> property.
		/// </summary>
		protected internal override bool DefaultShowInCustomizer
		{
			get
			{
				return false;
			}
		}

		#endregion //DefaultShowInCustomizer 

		#region ISerializable.GetObjectData
		/// <summary>
		/// The explicit interface implementation sends ISerializable calls to the protected
		/// override, so subclasses can extend it.
		/// </summary>
		void System.Runtime.Serialization.ISerializable.GetObjectData( System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context )
		{
			this.GetObjectData( info, context );
		}
		#endregion // ISerializable.GetObjectData

		#region ExtraSharedPropsCount

		/// <summary>
		/// Returns the number of extra shared props objects used by the tool.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[System.ComponentModel.Browsable( false )]
		protected override int ExtraSharedPropsCount
		{
			get
			{
				// This class adds one extra shared props slot after the base class's slots; its
				// index is the base count.
				return base.ExtraSharedPropsCount + 1;
			}
		}

		#endregion //ExtraSharedPropsCount

		#region ExtraSharedProps

		private TaskPaneToolExtraSharedProps ExtraSharedProps
		{
			get
			{
				// Created on first access and stored in the shared slot, so every instance of the
				// same shared tool then uses this one object.
				if (this.GetExtraSharedProps(base.ExtraSharedPropsCount) == null)
				{
					TaskPaneToolExtraSharedProps extraSharedProps;

					// The root tool owns the props, so change notifications and modification
					// checks go through the root.
					if (this.SharedProps.RootTool != null)
						extraSharedProps = new TaskPaneToolExtraSharedProps(this.SharedProps.RootTool as TaskPaneTool);
					else
						extraSharedProps = new TaskPaneToolExtraSharedProps(this);

					this.SetExtraSharedProps(extraSharedProps, base.ExtraSharedPropsCount);
				}

				return (TaskPaneToolExtraSharedProps)this.GetExtraSharedProps(base.ExtraSharedPropsCount);
			}
		}

		#endregion //ExtraSharedProps

		#endregion //Base Class Overrides

		#region TaskPaneToolExtraSharedProps class

		/// <summary>
		/// Holds settings shared by all instances of one tool. Each setter does nothing when the
		/// value is unchanged; otherwise it checks that modification is allowed, then stores the
		/// value and notifies.
		/// </summary>
		private class TaskPaneToolExtraSharedProps : SubObjectBase
		{
			private TaskPaneTool owningTool = null;
			private Control control = null;
			private ToolBase toolWithControl = null;

			internal string headerCaption = null;
			internal TaskPaneToolResizeMode resizeMode = TaskPaneToolResizeMode.Default;
			internal DefaultableBoolean autoActivateControl = DefaultableBoolean.Default;

			internal TaskPaneToolExtraSharedProps(TaskPaneTool owningTool)
			{
				this.owningTool = owningTool;
			}

			internal DefaultableBoolean AutoActivateControl
			{
				get { return this.autoActivateControl; }
				set
				{
					if (value != this.autoActivateControl)
					{
						this.owningTool.VerifyCanBeModified();
						this.autoActivateControl = value;
						this.owningTool.CallNotifyPropChange(PropertyIds.AutoActivateControl);
					}
				}
			}

			internal Control Control
			{
				get { return this.control; }

				set
				{
					if (value != this.control)
					{
						this.owningTool.VerifyCanBeModified();
						this.control = value;

						this.owningTool.CallNotifyPropChange(PropertyIds.Control);
						// Re-parenting runs after the notification, once the new control is
						// stored.
						this.owningTool.OnControlSet();
					}
				}
			}

			internal string HeaderCaption
			{
				get { return this.headerCaption; }
				set
				{
					if (value != this.headerCaption)
					{
						this.owningTool.VerifyCanBeModified();
						this.headerCaption = value;

						this.owningTool.CallNotifyPropChange( PropertyIds.HeaderCaption );
					}
				}
			}

			internal TaskPaneToolResizeMode ResizeMode
			{
				get { return this.resizeMode; }

				set
				{
					if ( value != this.resizeMode )
					{
						this.owningTool.VerifyCanBeModified();
						this.resizeMode = value;

						this.owningTool.CallNotifyPropChange( PropertyIds.ResizeMode );
					}
				}
			}

			internal ToolBase ToolWithControl
			{
				get 
				{
					if ( this.toolWithControl == null )
						return null;

					try
					{
						// A control with no parent is treated as not contained in any tool. Errors
						// while reading Parent are ignored, and the stored tool is returned.
						if ( this.Control != null && this.Control.Parent == null )
							return null;
					}
					catch
					{
					}

					return this.toolWithControl;
				}
				set
				{
					if (value != this.toolWithControl)
						this.toolWithControl = value;
				}
			}
		}

		#endregion // TaskPaneToolExtraSharedProps class

		#region TaskPaneToolConverter

		/// <summary>
		/// Provides a TypeConverter for the TaskPaneTool object.
		/// </summary>
		/// <remarks>
		/// <p class="body">This Converter converts the TaskPaneTool to an InstanceDescriptor that can be used in codegen.</p>
		/// </remarks>
		public class TaskPaneToolConverter : System.ComponentModel.ExpandableObjectConverter
		{
			#region CanConvertTo

			/// <summary>
			/// Converts the given value object to the specified type, using the arguments.
			/// </summary>
			/// <param name="context">An <see cref="ITypeDescriptorContext"/> that provides a format context.</param>
			/// <param name="destinationType">A <see cref="Type"/> that represents the type you want to convert to.</param>
			/// <returns>True if this converter can perform the conversion.</returns>
			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
			{
				if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor)) 
				{
					return true;
				}

				return base.CanConvertTo(context, destinationType);
			}

			#endregion //CanConvertTo

			#region ConvertTo

			/// <summary>
			/// Converts the given value object to the specified type, using the specified context and culture information.
			/// </summary>
			/// <param name="context">An <see cref="ITypeDescriptorContext"/> that provides a format context.</param>
			/// <param name="destinationType">A <see cref="Type"/> that represents the type you want to convert to.</param>
			/// <param name="value">The <see cref="object"/> to convert.</param>
			/// <param name="culture">The <see cref="CultureInfo"/> to use as the current culture.</param>
			/// <returns>An <see cref="Object"/> that represents the converted value. If this conversion cannot be performed, null is returned.</returns>
			public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType) 
			{
				if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor)) 
				{
					// Designer code recreates the tool with the (string key) constructor; other
					// properties are serialized separately.
					ConstructorInfo ctor = typeof(TaskPaneTool).GetConstructor(new Type[] {typeof(string)});
					TaskPaneTool tool = (TaskPaneTool) value;

					// false marks the descriptor incomplete, so the designer serializer also
					// writes the remaining properties.
					return new System.ComponentModel.Design.Serialization.InstanceDescriptor(ctor, new object[] {tool.Key}, false);
				}

				return base.ConvertTo(context, culture, value, destinationType);
			}

			#endregion //ConvertTo
		}

		#endregion //TaskPaneToolConverter
	}

	#endregion	//TaskPaneTool Class
}
