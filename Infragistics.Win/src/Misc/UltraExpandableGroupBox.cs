/*
 * A group box that can collapse to its header and expand back again. Content lives on an
 * UltraExpandableGroupBoxPanel that is docked to fill the box and hidden while collapsed. Setting
 * Expanded raises a cancelable ExpandedStateChanging event, records the size to restore, toggles
 * the panel, resizes the box through ModifyControlSize, refreshes the UI elements and then raises
 * ExpandedStateChanged. While the control is initializing, Expanded values are only stored;
 * SetExpandedStateOnceControlIsCreatedAndInitialized applies them once the control is both created
 * and initialized. Header appearance and the expansion indicator image depend on the expanded
 * state, hot tracking and the view style.
 */
using Infragistics.Shared;
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;
namespace Infragistics.Win.Misc
{
	[ToolboxBitmap(typeof(UltraExpandableGroupBox), "GroupBox.UltraExpandableGroupBox.bmp"), Designer(typeof(Infragistics.Win.Misc.Design.UltraExpandableGroupBoxDesigner)), UltraLicense("UltraExpandableGroupBox"), DefaultEvent("ExpandedStateChanging"), LocalizedDescription("LD_UltraExpandableGroupBox"), LicenseProvider(typeof(UltraLicenseProvider))]
	public class UltraExpandableGroupBox : UltraGroupBox, IUltraLicensedComponent
	{
		/// <summary>
		/// Backing delegates for the two public events. The add and remove accessors are
		/// Synchronized, so they lock on the instance while subscribers are combined or removed.
		/// </summary>
		private EventHandler expandedStateChangedHandler;
		private CancelEventHandler expandedStateChangingHandler;
		/// <summary>
		/// Starts expanded. The Expanded setter changes it, and
		/// SetExpandedStateOnceControlIsCreatedAndInitialized also assigns it directly.
		/// </summary>
		private bool expanded = true;
		/// <summary>
		/// Size to restore on expanding. It stays Size.Empty until a live collapse records the
		/// current size or OnResize updates one dimension while collapsed.
		/// </summary>
		private Size expandedSize = Size.Empty;
		private GroupBoxExpansionIndicator expansionIndicator = GroupBoxExpansionIndicator.Near;
		/// <summary>
		/// The two Custom images are the ones a user sets. The two Default images are loaded lazily
		/// from embedded resources, and this control disposes them itself.
		/// </summary>
		private Image expansionIndicatorCollapsedCustom = null;
		private Image expansionIndicatorCollapsedDefault = null;
		private Image expansionIndicatorExpandedCustom = null;
		private Image expansionIndicatorExpandedDefault = null;
		private GroupBoxHeaderClickAction headerClickAction = GroupBoxHeaderClickAction.Default;
		/// <summary>
		/// Appearance holders are created on first use by the getters, so the Has* checks can look
		/// at a header appearance without forcing it into existence.
		/// </summary>
		private AppearanceHolder headerCollapsedAppearanceHolder = null;
		private AppearanceHolder headerExpandedAppearanceHolder = null;
		private AppearanceHolder headerHotTrackingAppearanceHolder = null;
		private bool hotTracking = false;
		private UltraExpandableGroupBoxPanel panel = null;
		private bool showFocus = true;
		/// <summary>
		/// Holds an Expanded value assigned during initialization. Default means nothing is
		/// pending; True or False is applied later and also drives ExpansionIndicatorImage until
		/// then.
		/// </summary>
		private DefaultableBoolean isExpandedWhileInitializing = DefaultableBoolean.Default;

		/// <summary>
		/// Making the control selectable and a tab stop lets it take focus, which it needs for
		/// Space/Enter toggling and for the focus cue drawn on the header.
		/// </summary>
		public UltraExpandableGroupBox()
		{
			this.TabStop = true;
			base.SetStyle(ControlStyles.Selectable, true);
		}

		[LocalizedCategory("LC_Action"), LocalizedDescription("LD_UltraExpandableGroupBox_E_ExpandedStateChanged")]
		public event EventHandler ExpandedStateChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { this.expandedStateChangedHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { this.expandedStateChangedHandler -= value; }
		}

		[LocalizedCategory("LC_Action"), LocalizedDescription("LD_UltraExpandableGroupBox_E_ExpandedStateChanging")]
		public event CancelEventHandler ExpandedStateChanging
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { this.expandedStateChangingHandler += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { this.expandedStateChangingHandler -= value; }
		}

		/// <summary>
		/// While expanded, the base style is returned unchanged. While collapsed, header-only
		/// styles and None pass through, and every other style is mapped to a variant that suits a
		/// header-only box. Example: collapsed ParallelSolid with the header outside the border
		/// gives HeaderSolid; with the header inside the border it gives RectangularSolid. Rounded
		/// stays Rounded only inside the border under the Office2000 or Default view styles. Any
		/// unlisted style falls to Header3D.
		/// </summary>
		public override GroupBoxBorderStyle BorderStyleResolved
		{
			get
			{
				GroupBoxBorderStyle style = base.BorderStyleResolved;
				if (this.Expanded)
					return style;

				if (style == GroupBoxBorderStyle.Header3D || style == GroupBoxBorderStyle.HeaderDoubleSolid || style == GroupBoxBorderStyle.HeaderSolid || style == GroupBoxBorderStyle.None)
					return style;

				GroupBoxBorderStyle resolved;
				if (style == GroupBoxBorderStyle.Parallel3D || style == GroupBoxBorderStyle.Rectangular3D)
				{
					resolved = this.HeaderIsInsideBorder ? GroupBoxBorderStyle.Rectangular3D : GroupBoxBorderStyle.Header3D;
				}
				else if (style == GroupBoxBorderStyle.ParallelDoubleSolid || style == GroupBoxBorderStyle.RectangularDoubleSolid)
				{
					resolved = this.HeaderIsInsideBorder ? GroupBoxBorderStyle.RectangularDoubleSolid : GroupBoxBorderStyle.HeaderDoubleSolid;
				}
				else if (style == GroupBoxBorderStyle.ParallelSolid || style == GroupBoxBorderStyle.RectangularSolid)
				{
					resolved = this.HeaderIsInsideBorder ? GroupBoxBorderStyle.RectangularSolid : GroupBoxBorderStyle.HeaderSolid;
				}
				else if (style == GroupBoxBorderStyle.Rounded)
				{
					if (this.HeaderIsInsideBorder)
					{
						if (this.ViewStyle == GroupBoxViewStyle.Office2000 || this.ViewStyle == GroupBoxViewStyle.Default)
							resolved = GroupBoxBorderStyle.Rounded;
						else
							resolved = GroupBoxBorderStyle.RectangularSolid;
					}
					else
					{
						resolved = GroupBoxBorderStyle.HeaderSolid;
					}
				}
				else
				{
					resolved = GroupBoxBorderStyle.Header3D;
				}
				return resolved;
			}
		}

		/// <summary>
		/// Returns the base collection, which CreateControlsInstance made an
		/// ExpandableGroupBoxControlCollection.
		/// </summary>
		public new Control.ControlCollection Controls
		{
			get { return base.Controls; }
		}

		[LocalizedDescription("LD_UltraExpandableGroupBox_P_Expanded"), DefaultValue(true), RefreshProperties(RefreshProperties.Repaint), LocalizedCategory("LC_Behavior")]
		public bool Expanded
		{
			get { return this.expanded; }
			set
			{
				// During initialization the value is only stored. The expanded field, the panel
				// and the size stay as they are, and no events fire.
				if (this.IsInitializing)
				{
					this.isExpandedWhileInitializing = value ? DefaultableBoolean.True : DefaultableBoolean.False;
					return;
				}

				if (value != this.expanded)
				{
					// When SuppressExpansionEvents is true, both events and the PerformLayout call
					// are skipped, but the state change itself still happens.
					if (!this.SuppressExpansionEvents)
					{
						CancelEventArgs args = new CancelEventArgs();
						this.FireEvent(GroupBoxEventId.ExpandedStateChanging, args);
						// A handler that sets Cancel stops the change before any state is touched.
						if (args.Cancel)
							return;
					}

					// The current size is recorded as the size to restore only for a live
					// collapse. When a deferred value is being applied, the pending flag is still
					// True or False, so the existing ExpandedSize is kept.
					if (!value && this.isExpandedWhileInitializing == DefaultableBoolean.Default)
						this.ExpandedSize = base.Size;

					// The field is set first because SetPanelVisibility and ModifyControlSize both
					// read Expanded. The child elements are then dirtied and verified so the
					// header is rebuilt for the new state.
					this.expanded = value;
					this.SetPanelVisibility(value);
					this.ModifyControlSize();
					this.ControlUIElement.DirtyChildElements(true);
					this.ControlUIElement.VerifyChildElements(true);

					if (!this.SuppressExpansionEvents)
						base.PerformLayout();

					base.NotifyPropChange(GroupBoxPropertyIds.Expanded);

					if (!this.SuppressExpansionEvents)
						this.FireEvent(GroupBoxEventId.ExpandedStateChanged, EventArgs.Empty);
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Advanced), Browsable(false)]
		public Size ExpandedSize
		{
			get { return this.expandedSize; }
			set { this.expandedSize = value; }
		}

		/// <summary>
		/// An unchanged value does nothing. A new value is validated before it is stored, and
		/// redrawing is skipped during initialization.
		/// </summary>
		[DefaultValue(GroupBoxExpansionIndicator.Near), RefreshProperties(RefreshProperties.Repaint), LocalizedDescription("LD_UltraExpandableGroupBox_P_ExpansionIndicator"), LocalizedCategory("LC_Appearance")]
		public GroupBoxExpansionIndicator ExpansionIndicator
		{
			get { return this.expansionIndicator; }
			set
			{
				if (value != this.ExpansionIndicator)
				{
					GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxExpansionIndicator), value);
					this.expansionIndicator = value;
					if (!this.IsInitializing)
						this.ControlUIElement.DirtyChildElements(true);
					base.NotifyPropChange(GroupBoxPropertyIds.ExpansionIndicator);
				}
			}
		}

		/// <summary>
		/// Returns only the user-set image, so it is null when none is set. The image actually
		/// drawn comes from ExpansionIndicatorCollapsedResolved, which falls back to a default.
		/// </summary>
		[LocalizedDescription("LD_UltraExpandableGroupBox_P_ExpansionIndicatorCollapsed"), LocalizedCategory("LC_Appearance"), RefreshProperties(RefreshProperties.Repaint)]
		public Image ExpansionIndicatorCollapsed
		{
			get { return this.expansionIndicatorCollapsedCustom; }
			set
			{
				if (value != this.ExpansionIndicatorCollapsed)
				{
					this.expansionIndicatorCollapsedCustom = value;
					if (!this.IsInitializing)
						this.ControlUIElement.DirtyChildElements(true);
					base.NotifyPropChange(GroupBoxPropertyIds.ExpansionIndicatorCollapsed);
				}
			}
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasExpansionIndicatorCollapsed
		{
			get { return this.expansionIndicatorCollapsedCustom != null; }
		}

		/// <summary>
		/// The designer serializes this image only when a custom one is set.
		/// </summary>
		protected bool ShouldSerializeExpansionIndicatorCollapsed()
		{
			return this.HasExpansionIndicatorCollapsed;
		}

		/// <summary>
		/// Clears the custom image so the default image is used again, and repaints if UI elements
		/// exist.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetExpansionIndicatorCollapsed()
		{
			if (this.HasExpansionIndicatorCollapsed)
			{
				this.expansionIndicatorCollapsedCustom = null;
				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
				base.NotifyPropChange(GroupBoxPropertyIds.ExpansionIndicatorCollapsed);
			}
		}

		/// <summary>
		/// Same pattern as ExpansionIndicatorCollapsed, for the image shown while expanded.
		/// </summary>
		[LocalizedDescription("LD_UltraExpandableGroupBox_P_ExpansionIndicatorExpanded"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), LocalizedCategory("LC_Appearance"), RefreshProperties(RefreshProperties.Repaint)]
		public Image ExpansionIndicatorExpanded
		{
			get { return this.expansionIndicatorExpandedCustom; }
			set
			{
				if (value != this.ExpansionIndicatorExpanded)
				{
					this.expansionIndicatorExpandedCustom = value;
					if (!this.IsInitializing)
						this.ControlUIElement.DirtyChildElements(true);
					base.NotifyPropChange(GroupBoxPropertyIds.ExpansionIndicatorExpanded);
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool HasExpansionIndicatorExpanded
		{
			get { return this.expansionIndicatorExpandedCustom != null; }
		}

		protected bool ShouldSerializeExpansionIndicatorExpanded()
		{
			return this.HasExpansionIndicatorExpanded;
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetExpansionIndicatorExpanded()
		{
			if (this.HasExpansionIndicatorExpanded)
			{
				this.expansionIndicatorExpandedCustom = null;
				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
				base.NotifyPropChange(GroupBoxPropertyIds.ExpansionIndicatorExpanded);
			}
		}

		/// <summary>
		/// Validated on every set. NotifyPropChange fires even when the value is unchanged.
		/// </summary>
		[LocalizedDescription("LD_UltraExpandableGroupBox_P_HeaderClickAction"), LocalizedCategory("LC_Behavior"), DefaultValue(GroupBoxHeaderClickAction.Default), RefreshProperties(RefreshProperties.Repaint)]
		public GroupBoxHeaderClickAction HeaderClickAction
		{
			get { return this.headerClickAction; }
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxHeaderClickAction), value);
				this.headerClickAction = value;
				base.NotifyPropChange(GroupBoxPropertyIds.HeaderClickAction);
			}
		}

		/// <summary>
		/// An explicit setting wins. For Default, header clicks toggle only when no indicator is
		/// shown. Example: Default with ExpansionIndicator None gives ToggleExpansion; Default with
		/// Near gives None.
		/// </summary>
		[Browsable(false)]
		public GroupBoxHeaderClickAction HeaderClickActionResolved
		{
			get
			{
				if (this.HeaderClickAction != GroupBoxHeaderClickAction.Default)
					return this.HeaderClickAction;

				if (this.ExpansionIndicator == GroupBoxExpansionIndicator.None)
					return GroupBoxHeaderClickAction.ToggleExpansion;

				return GroupBoxHeaderClickAction.None;
			}
		}

		/// <summary>
		/// The getter creates the holder on demand and wires it to SubObjectPropChangeHandler. The
		/// setter stores the value only when ShouldUseNewAppearance accepts it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraExpandableGroupBox_P_HeaderCollapsedAppearance")]
		public AppearanceBase HeaderCollapsedAppearance
		{
			get
			{
				if (this.headerCollapsedAppearanceHolder == null)
					this.headerCollapsedAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				return this.headerCollapsedAppearanceHolder.Appearance;
			}
			set
			{
				if (GroupBoxUtil.ShouldUseNewAppearance(this.headerCollapsedAppearanceHolder, value))
				{
					if (this.headerCollapsedAppearanceHolder == null)
						this.headerCollapsedAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					this.headerCollapsedAppearanceHolder.Appearance = value;
					base.NotifyPropChange(GroupBoxPropertyIds.HeaderCollapsedAppearance);
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool HasHeaderCollapsedAppearance
		{
			get { return this.headerCollapsedAppearanceHolder != null && this.headerCollapsedAppearanceHolder.HasAppearance; }
		}

		/// <summary>
		/// Serialized only when a holder exists, has an appearance, and itself reports something
		/// worth serializing.
		/// </summary>
		protected bool ShouldSerializeHeaderCollapsedAppearance()
		{
			return this.HasHeaderCollapsedAppearance && this.headerCollapsedAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the existing holder rather than discarding it, then repaints and notifies.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetHeaderCollapsedAppearance()
		{
			if (this.HasHeaderCollapsedAppearance)
			{
				this.headerCollapsedAppearanceHolder.Reset();
				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
				base.NotifyPropChange(GroupBoxPropertyIds.HeaderCollapsedAppearance);
			}
		}

		/// <summary>
		/// Same lazy-holder pattern as HeaderCollapsedAppearance; merged into the header appearance
		/// only while Expanded.
		/// </summary>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraExpandableGroupBox_P_HeaderExpandedAppearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase HeaderExpandedAppearance
		{
			get
			{
				if (this.headerExpandedAppearanceHolder == null)
					this.headerExpandedAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				return this.headerExpandedAppearanceHolder.Appearance;
			}
			set
			{
				if (GroupBoxUtil.ShouldUseNewAppearance(this.headerExpandedAppearanceHolder, value))
				{
					if (this.headerExpandedAppearanceHolder == null)
						this.headerExpandedAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					this.headerExpandedAppearanceHolder.Appearance = value;
					base.NotifyPropChange(GroupBoxPropertyIds.HeaderExpandedAppearance);
				}
			}
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasHeaderExpandedAppearance
		{
			get { return this.headerExpandedAppearanceHolder != null && this.headerExpandedAppearanceHolder.HasAppearance; }
		}

		protected bool ShouldSerializeHeaderExpandedAppearance()
		{
			return this.HasHeaderExpandedAppearance && this.headerExpandedAppearanceHolder.ShouldSerialize();
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetHeaderExpandedAppearance()
		{
			if (this.HasHeaderExpandedAppearance)
			{
				this.headerExpandedAppearanceHolder.Reset();
				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
				base.NotifyPropChange(GroupBoxPropertyIds.HeaderExpandedAppearance);
			}
		}

		/// <summary>
		/// Merged ahead of the expanded or collapsed header appearance, and only while
		/// ShouldMergeHotTrackingAppearanceSettings holds.
		/// </summary>
		[LocalizedCategory("LC_Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), LocalizedDescription("LD_UltraExpandableGroupBox_P_HeaderHotTrackingAppearance")]
		public AppearanceBase HeaderHotTrackingAppearance
		{
			get
			{
				if (this.headerHotTrackingAppearanceHolder == null)
					this.headerHotTrackingAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				return this.headerHotTrackingAppearanceHolder.Appearance;
			}
			set
			{
				if (GroupBoxUtil.ShouldUseNewAppearance(this.headerHotTrackingAppearanceHolder, value))
				{
					if (this.headerHotTrackingAppearanceHolder == null)
						this.headerHotTrackingAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					this.headerHotTrackingAppearanceHolder.Appearance = value;
					base.NotifyPropChange(GroupBoxPropertyIds.HeaderHotTrackingAppearance);
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool HasHeaderHotTrackingAppearance
		{
			get { return this.headerHotTrackingAppearanceHolder != null && this.headerHotTrackingAppearanceHolder.HasAppearance; }
		}

		protected bool ShouldSerializeHeaderHotTrackingAppearance()
		{
			return this.HasHeaderHotTrackingAppearance && this.headerHotTrackingAppearanceHolder.ShouldSerialize();
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetHeaderHotTrackingAppearance()
		{
			if (this.HasHeaderHotTrackingAppearance)
			{
				this.headerHotTrackingAppearanceHolder.Reset();
				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
				base.NotifyPropChange(GroupBoxPropertyIds.HeaderHotTrackingAppearance);
			}
		}

		/// <summary>
		/// Keeps the base behavior but hides the property from the property grid.
		/// </summary>
		[Browsable(false)]
		public override GroupBoxHeaderPosition HeaderPositionResolved
		{
			get { return base.HeaderPositionResolved; }
		}

		/// <summary>
		/// Takes effect through ResolveHeaderAppearance when the mouse is over the header at run
		/// time.
		/// </summary>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraExpandableGroupBox_P_HotTracking"), RefreshProperties(RefreshProperties.Repaint), DefaultValue(false)]
		public bool HotTracking
		{
			get { return this.hotTracking; }
			set
			{
				if (value != this.hotTracking)
				{
					this.hotTracking = value;
					if (!this.IsInitializing)
						this.ControlUIElement.DirtyChildElements(true);
					base.NotifyPropChange(GroupBoxPropertyIds.HotTracking);
				}
			}
		}

		/// <summary>
		/// Null until CreateContainerControl finds or creates the panel.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public UltraExpandableGroupBoxPanel Panel
		{
			get { return this.panel; }
		}

		/// <summary>
		/// The cue is redrawn from OnGotFocus and OnLostFocus. This setter also verifies the
		/// elements so the header layout updates at once.
		/// </summary>
		[DefaultValue(true), LocalizedDescription("LD_UltraExpandableGroupBox_P_ShowFocus"), LocalizedCategory("LC_Appearance"), RefreshProperties(RefreshProperties.Repaint)]
		public bool ShowFocus
		{
			get { return this.showFocus; }
			set
			{
				if (value != this.showFocus)
				{
					this.showFocus = value;
					if (!this.IsInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
						this.ControlUIElement.VerifyChildElements(true);
					}
					base.NotifyPropChange(GroupBoxPropertyIds.ShowFocus);
				}
			}
		}

		/// <summary>
		/// Re-exposed so it shows in the property grid, with a default of true to match the
		/// constructor.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Always), Browsable(true), DefaultValue(true)]
		public new bool TabStop
		{
			get { return base.TabStop; }
			set { base.TabStop = value; }
		}

		/// <summary>
		/// The default indicator images depend on the view style (chevron versus plus/minus), so
		/// the cached defaults are disposed and cleared before the style changes. The next Resolved
		/// read loads images for the new style. Custom images are left untouched.
		/// </summary>
		public override GroupBoxViewStyle ViewStyle
		{
			get { return base.ViewStyle; }
			set
			{
				if (this.expansionIndicatorCollapsedDefault != null)
				{
					this.expansionIndicatorCollapsedDefault.Dispose();
					this.expansionIndicatorCollapsedDefault = null;
				}
				if (this.expansionIndicatorExpandedDefault != null)
				{
					this.expansionIndicatorExpandedDefault.Dispose();
					this.expansionIndicatorExpandedDefault = null;
				}
				base.ViewStyle = value;
			}
		}

		protected override Control.ControlCollection CreateControlsInstance()
		{
			return new ExpandableGroupBoxControlCollection(this);
		}

		/// <summary>
		/// Only the lazily loaded default images are disposed here; custom images are not.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (this.expansionIndicatorCollapsedDefault != null)
				{
					this.expansionIndicatorCollapsedDefault.Dispose();
					this.expansionIndicatorCollapsedDefault = null;
				}
				if (this.expansionIndicatorExpandedDefault != null)
				{
					this.expansionIndicatorExpandedDefault.Dispose();
					this.expansionIndicatorExpandedDefault = null;
				}
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// At design time, only points whose UI element has an expansion-indicator ancestor are
		/// reported active. Every other point, or a missing UI element, gives false.
		/// </summary>
		protected override bool IsPointDesignTimeActive(Point pt)
		{
			if (this.UIElement != null)
			{
				UIElement element = this.UIElement.ElementFromPoint(pt);
				if (element != null && element.GetAncestor(typeof(GroupBoxExpansionIndicatorUIElement)) != null)
					return true;
			}
			return false;
		}

		/// <summary>
		/// Outside initialization the panel is ensured before base creation; during initialization
		/// OnEndInit creates it instead. The deferred Expanded value is then tried, and it is
		/// applied only after both creation and initialization have finished.
		/// </summary>
		protected override void OnCreateControl()
		{
			if (!this.IsInitializing)
				this.CreateContainerControl();
			base.OnCreateControl();
			this.SetExpandedStateOnceControlIsCreatedAndInitialized();
		}

		/// <summary>
		/// Ensures the panel exists and tries the deferred Expanded value before the base ends
		/// initialization. If the control is not yet created, OnCreateControl applies it later.
		/// </summary>
		protected override void OnEndInit()
		{
			this.CreateContainerControl();
			this.SetExpandedStateOnceControlIsCreatedAndInitialized();
			base.OnEndInit();
		}

		protected virtual void OnExpandedStateChanged(EventArgs e)
		{
			if (this.expandedStateChangedHandler != null)
				this.expandedStateChangedHandler(this, e);
		}

		/// <summary>
		/// FireEvent receives the CancelEventArgs from the Expanded setter, so a handler setting
		/// Cancel is seen by that setter.
		/// </summary>
		protected virtual void OnExpandedStateChanging(EventArgs e)
		{
			if (this.expandedStateChangingHandler != null)
				this.expandedStateChangingHandler(this, e as CancelEventArgs);
		}

		/// <summary>
		/// The header is repainted only when a focus cue can appear: ShowFocus is on, an indicator
		/// is shown, and a header element exists.
		/// </summary>
		protected override void OnGotFocus(EventArgs e)
		{
			if (this.ShowFocus && this.ExpansionIndicator != GroupBoxExpansionIndicator.None && this.UIElement != null && this.UIElement.Header != null)
				this.UIElement.Header.DirtyChildElements(true);
			base.OnGotFocus(e);
		}

		/// <summary>
		/// The base handler runs first, so a KeyDown subscriber can set Handled to stop the toggle.
		/// Space or Enter toggles Expanded, and the change can still be cancelled by
		/// ExpandedStateChanging.
		/// </summary>
		protected override void OnKeyDown(KeyEventArgs e)
		{
			base.OnKeyDown(e);
			if (!e.Handled)
			{
				if (e.KeyCode == Keys.Space || e.KeyCode == Keys.Enter)
					this.Expanded = !this.Expanded;
			}
		}

		protected override void OnLostFocus(EventArgs e)
		{
			if (this.ShowFocus && this.ExpansionIndicator != GroupBoxExpansionIndicator.None && this.UIElement != null && this.UIElement.Header != null)
				this.UIElement.Header.DirtyChildElements(true);
			base.OnLostFocus(e);
		}

		/// <summary>
		/// While collapsed, ModifyControlSize snaps the box back to header thickness, and the free
		/// dimension is saved into ExpandedSize. Example: horizontal header, ExpandedSize 200x185,
		/// box resized to width 300: ExpandedSize becomes 300x185, so expanding restores the new
		/// width and the old height.
		/// </summary>
		protected override void OnResize(EventArgs e)
		{
			base.OnResize(e);
			if (!this.Expanded)
			{
				this.ModifyControlSize();
				if (this.HeaderIsHorizontal)
				{
					this.ExpandedSize = new Size(base.Size.Width, this.ExpandedSize.Height);
					return;
				}
				this.ExpandedSize = new Size(this.ExpandedSize.Width, base.Size.Height);
			}
		}

		/// <summary>
		/// Returns true whenever the mnemonic matches, even if focus could not be taken. The toggle
		/// happens only when GiveFocus succeeds.
		/// </summary>
		protected override bool ProcessMnemonic(char charCode)
		{
			if (!this.UseMnemonic || !base.Enabled || !base.Visible)
				return false;

			if (Control.IsMnemonic(charCode, this.Text))
			{
				if (this.GiveFocus())
					this.Expanded = !this.Expanded;
				return true;
			}
			return false;
		}

		/// <summary>
		/// Invalidates the content panel unless it is missing or being disposed.
		/// </summary>
		protected override void RefreshPanel()
		{
			if (this.Panel != null && !this.Panel.Disposing)
				this.Panel.Invalidate();
		}

		protected override Size DefaultSize
		{
			get { return new Size(200, 185); }
		}

		/// <summary>
		/// False only when ExpansionIndicator is None.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected internal override bool HasExpansionIndicator
		{
			get { return this.ExpansionIndicator != GroupBoxExpansionIndicator.None; }
		}

		/// <summary>
		/// IDs other than the two expansion events are ignored.
		/// </summary>
		internal void FireEvent(GroupBoxEventId eventId, EventArgs args)
		{
			switch (eventId)
			{
				case GroupBoxEventId.ExpandedStateChanged:
					this.OnExpandedStateChanged(args);
					break;
				case GroupBoxEventId.ExpandedStateChanging:
					this.OnExpandedStateChanging(args);
					break;
			}
		}

		/// <summary>
		/// Reports whether focus actually landed here. It returns false without trying when
		/// CanFocus is false.
		/// </summary>
		internal bool GiveFocus()
		{
			if (base.CanFocus)
			{
				base.Focus();
				return this.Focused;
			}
			return false;
		}

		/// <summary>
		/// Merges in priority order: hot tracking first, then the expanded or collapsed header
		/// appearance, then the base resolution. The requested flags are passed by ref through each
		/// merge in turn.
		/// </summary>
		internal override void ResolveHeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (this.ShouldMergeHotTrackingAppearanceSettings)
			{
				this.HeaderHotTrackingAppearance.MergeData(ref appearance, ref requestedProps);
				// If hot tracking is active but sets no ForeColor, SystemColors.HotTrack is used,
				// and the flag is cleared so later merges do not override it.
				if ((requestedProps & AppearancePropFlags.ForeColor) != 0 && !appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
				{
					appearance.ForeColor = SystemColors.HotTrack;
					requestedProps &= ~AppearancePropFlags.ForeColor;
				}
			}

			if (this.Expanded)
				this.HeaderExpandedAppearance.MergeData(ref appearance, ref requestedProps);
			else
				this.HeaderCollapsedAppearance.MergeData(ref appearance, ref requestedProps);

			base.ResolveHeaderAppearance(ref appearance, ref requestedProps);
		}

		/// <summary>
		/// A custom image wins. Otherwise the default image is loaded on first use. For view styles
		/// without a default resource the result stays null, and a load is attempted again on every
		/// read.
		/// </summary>
		internal Image ExpansionIndicatorCollapsedResolved
		{
			get
			{
				if (this.expansionIndicatorCollapsedCustom != null)
					return this.expansionIndicatorCollapsedCustom;
				if (this.expansionIndicatorCollapsedDefault == null)
					this.LoadDefaultCollapsedExpansionIndicatorImage();
				return this.expansionIndicatorCollapsedDefault;
			}
		}

		internal Image ExpansionIndicatorExpandedResolved
		{
			get
			{
				if (this.expansionIndicatorExpandedCustom != null)
					return this.expansionIndicatorExpandedCustom;
				if (this.expansionIndicatorExpandedDefault == null)
					this.LoadDefaultExpandedExpansionIndicatorImage();
				return this.expansionIndicatorExpandedDefault;
			}
		}

		/// <summary>
		/// A pending deferred value takes precedence over the field, so before creation or
		/// initialization ends, the indicator reflects the requested state.
		/// </summary>
		internal Image ExpansionIndicatorImage
		{
			get
			{
				bool isExpanded;
				if (this.isExpandedWhileInitializing != DefaultableBoolean.Default)
					isExpanded = this.isExpandedWhileInitializing == DefaultableBoolean.True;
				else
					isExpanded = this.Expanded;

				if (!isExpanded)
					return this.ExpansionIndicatorCollapsedResolved;
				return this.ExpansionIndicatorExpandedResolved;
			}
		}

		/// <summary>
		/// Unlike ExpansionIndicatorImage, this reads Expanded only and ignores a pending deferred
		/// value.
		/// </summary>
		internal bool ExpansionIndicatorImageIsCustom
		{
			get
			{
				if (this.Expanded)
					return this.expansionIndicatorExpandedCustom != null;
				return this.expansionIndicatorCollapsedCustom != null;
			}
		}

		/// <summary>
		/// True when the current state has no custom image and the view style is VisualStudio2005,
		/// or Office2003 while no XP theme is active.
		/// </summary>
		internal bool ExpansionIndicatorUsesEmbeddedChevronBitmap
		{
			get
			{
				return !this.ExpansionIndicatorImageIsCustom && (this.ViewStyle == GroupBoxViewStyle.VisualStudio2005 || (this.ViewStyle == GroupBoxViewStyle.Office2003 && !XPThemes.IsThemeActive));
			}
		}

		/// <summary>
		/// Reuses the first UltraExpandableGroupBoxPanel already among the children. Otherwise it
		/// creates one through the designer host when sited in a designer, so the panel becomes a
		/// designer component, or with new at run time. The new panel is added and docked to fill.
		/// </summary>
		private void CreateContainerControl()
		{
			foreach (Control control in this.Controls)
			{
				if (control is UltraExpandableGroupBoxPanel)
				{
					this.panel = control as UltraExpandableGroupBoxPanel;
					return;
				}
			}

			IDesignerHost host = this.GetService(typeof(IDesignerHost)) as IDesignerHost;
			if (host != null)
				this.panel = host.CreateComponent(typeof(UltraExpandableGroupBoxPanel)) as UltraExpandableGroupBoxPanel;
			else
				this.panel = new UltraExpandableGroupBoxPanel();

			if (this.panel != null)
			{
				this.Controls.Add(this.panel);
				this.panel.Dock = DockStyle.Fill;
			}
		}

		/// <summary>
		/// Picks a resource name from the view style: chevron when
		/// ExpansionIndicatorUsesEmbeddedChevronBitmap holds, plus for Office2000/Default, none
		/// otherwise. With no name the field is left unchanged; with a missing stream it is set to
		/// null.
		/// </summary>
		private void LoadDefaultCollapsedExpansionIndicatorImage()
		{
			string resourceName = null;
			if (this.ExpansionIndicatorUsesEmbeddedChevronBitmap)
				resourceName = "GroupBox.ExpansionIndicator_Chevron.bmp";
			else if (this.ViewStyle == GroupBoxViewStyle.Office2000 || this.ViewStyle == GroupBoxViewStyle.Default)
				resourceName = "GroupBox.ExpansionIndicator_Plus.bmp";

			if (resourceName != null)
			{
				Stream stream = typeof(UltraExpandableGroupBox).Module.Assembly.GetManifestResourceStream(typeof(UltraExpandableGroupBox), resourceName);
				Image image = null;
				if (stream != null)
					image = Image.FromStream(stream);
				this.expansionIndicatorCollapsedDefault = image;
			}
		}

		/// <summary>
		/// Same selection as the collapsed image, using minus instead of plus. The expanded chevron
		/// is the chevron bitmap rotated 180 degrees. The clone survives the using block that
		/// disposes the temporary bitmap.
		/// </summary>
		private void LoadDefaultExpandedExpansionIndicatorImage()
		{
			string resourceName = null;
			if (this.ExpansionIndicatorUsesEmbeddedChevronBitmap)
				resourceName = "GroupBox.ExpansionIndicator_Chevron.bmp";
			else if (this.ViewStyle == GroupBoxViewStyle.Office2000 || this.ViewStyle == GroupBoxViewStyle.Default)
				resourceName = "GroupBox.ExpansionIndicator_Minus.bmp";

			if (resourceName != null)
			{
				Stream stream = typeof(UltraExpandableGroupBox).Module.Assembly.GetManifestResourceStream(typeof(UltraExpandableGroupBox), resourceName);
				Image image = null;
				if (stream != null)
					image = Image.FromStream(stream);

				if (image != null && this.ExpansionIndicatorUsesEmbeddedChevronBitmap)
				{
					using (Bitmap rotated = new Bitmap(image))
					{
						rotated.RotateFlip(RotateFlipType.Rotate180FlipNone);
						image = rotated.Clone() as Image;
					}
				}
				this.expansionIndicatorExpandedDefault = image;
			}
		}

		/// <summary>
		/// Expanded restores ExpandedSize. Collapsed rebuilds the elements so Header.Rect is
		/// current, keeps the dimension along the header, and sets the other to header thickness
		/// plus border. Example: horizontal header 20 high, BorderWidth 2, header inside with
		/// HeaderInsideBorderOffset 3: height 20+4+6=30. Outside with HeaderOutsideBorderOffset 3:
		/// 25. Otherwise: 24.
		/// </summary>
		private void ModifyControlSize()
		{
			Size size = Size.Empty;
			if (this.Expanded)
			{
				size = this.ExpandedSize;
			}
			else
			{
				this.ControlUIElement.DirtyChildElements(false);
				this.ControlUIElement.VerifyChildElements(true);
				int height = base.Size.Height;
				int width = base.Size.Width;
				if (this.HeaderIsHorizontal)
				{
					height = this.UIElement.Header.Rect.Height;
					if (this.HeaderIsInsideBorder)
						height += this.BorderWidth * 2 + this.HeaderInsideBorderOffset * 2;
					else if (this.HeaderIsOutsideBorder)
						height += this.BorderWidth + this.HeaderOutsideBorderOffset;
					else
						height += this.BorderWidth * 2;
				}
				else
				{
					width = this.UIElement.Header.Rect.Width;
					if (this.HeaderIsInsideBorder)
						width += this.BorderWidth * 2 + this.HeaderInsideBorderOffset * 2;
					else if (this.HeaderIsOutsideBorder)
						width += this.BorderWidth + this.HeaderOutsideBorderOffset;
					else
						width += this.BorderWidth * 2;
				}
				size = new Size(width, height);
			}
			// Assigned through the property descriptor rather than directly, so a designer's
			// change services see the new size.
			TypeDescriptor.GetProperties(this)["Size"].SetValue(this, size);
		}

		/// <summary>
		/// Runs once the control is created, initialization is over and a value is pending. The
		/// setter does the full change, skipping the size capture because the value is still
		/// pending. The field is then forced in case the setter returned early, for example when a
		/// handler cancelled. Last, the pending value is cleared.
		/// </summary>
		private void SetExpandedStateOnceControlIsCreatedAndInitialized()
		{
			if (base.Created && !this.IsInitializing && this.isExpandedWhileInitializing != DefaultableBoolean.Default)
			{
				this.Expanded = this.isExpandedWhileInitializing == DefaultableBoolean.True;
				this.expanded = this.isExpandedWhileInitializing == DefaultableBoolean.True;
				this.isExpandedWhileInitializing = DefaultableBoolean.Default;
			}
		}

		/// <summary>
		/// At run time, Visible is set directly and the panel stays docked. At design time, Visible
		/// goes through its property descriptor, and a hidden panel is also undocked and moved to
		/// (-10000, -10000), far outside the box.
		/// </summary>
		private void SetPanelVisibility(bool makeVisible)
		{
			if (this.Panel == null)
				return;

			if (!this.IsDesignMode)
			{
				this.Panel.Visible = makeVisible;
				this.Panel.Dock = DockStyle.Fill;
				return;
			}

			PropertyDescriptor visibleProperty = TypeDescriptor.GetProperties(this.Panel)["Visible"];
			if (makeVisible)
			{
				visibleProperty.SetValue(this.Panel, true);
				this.Panel.Dock = DockStyle.Fill;
				return;
			}

			visibleProperty.SetValue(this.Panel, false);
			this.Panel.Location = new Point(-10000, -10000);
			this.Panel.Dock = DockStyle.None;
		}

		/// <summary>
		/// True only at run time, with HotTracking on, a header element present, and the current
		/// mouse position (converted to client coordinates) inside the header.
		/// </summary>
		private bool ShouldMergeHotTrackingAppearanceSettings
		{
			get
			{
				return !base.DesignMode && this.HotTracking && this.UIElement != null && this.UIElement.Header != null && this.UIElement.Header.Contains(base.PointToClient(Control.MousePosition), false);
			}
		}

		/// <summary>
		/// A design-only placeholder that always returns null; its attributes attach an
		/// about-dialog editor in the property grid.
		/// </summary>
		[Editor(typeof(AboutDialogEditor), typeof(UITypeEditor)), MergableProperty(false), ParenthesizePropertyName(true), LocalizedCategory("LC_Design"), LocalizedDescription("LD_UltraGroupBox_P_About"), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DesignOnly(true)]
		public object About
		{
			get { return null; }
		}

		UltraLicense IUltraLicensedComponent.License
		{
			get { return this.license; }
		}

		/// <summary>
		/// Supplies the accessible object below, whose default action toggles expansion.
		/// </summary>
		protected override AccessibleObject CreateAccessibilityInstance()
		{
			return new UltraExpandableGroupBox.ExpandableGroupBoxAccessibleObject(this);
		}

		protected class ExpandableGroupBoxAccessibleObject : UltraGroupBox.GroupBoxAccessibleObject
		{
			private UltraExpandableGroupBox expandableGroupBox;
			public ExpandableGroupBoxAccessibleObject(UltraExpandableGroupBox expandableGroupBox)
				: base(expandableGroupBox)
			{
				this.expandableGroupBox = expandableGroupBox;
			}
			/// <summary>
			/// The text describes what the action would do: collapse while expanded, expand while
			/// collapsed.
			/// </summary>
			public override string DefaultAction
			{
				get
				{
					if (this.expandableGroupBox.Expanded)
					{
						return SR.GetString("UltraExpandableGroupBox_DefaultAction_Collapse");
					}
					return SR.GetString("UltraExpandableGroupBox_DefaultAction_Expand");
				}
			}
			/// <summary>
			/// Toggles through the Expanded setter, so the events fire and a cancel still applies.
			/// </summary>
			public override void DoDefaultAction()
			{
				this.expandableGroupBox.Expanded = !this.expandableGroupBox.Expanded;
			}
		}
	}

}
