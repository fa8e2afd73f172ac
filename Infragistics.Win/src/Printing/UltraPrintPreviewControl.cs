#region Using directives

using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Printing;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;

#endregion // Using directives

namespace Infragistics.Win.Printing
{	
	#region UltraPrintPreviewControl

	/// <summary>
	/// The UltraPrintPreviewControl is a control designed for embedding in an application that can be used to
	/// display a print preview for the document that is passed to it.
	/// </summary>
    /// <remarks>
    /// <para class="body">The UltraPrintPreview Control is designed to be dropped on a form and either 
    /// pointed at an existing document using the <see cref="Document"/> property or have a document assigned in code
    /// using the same property. When a document is applied to the <see cref="Document"/> property, 
    /// a preview image will automatically be generated and shown within the client area of the control. The image can 
    /// then be zoomed, scrolled and copied using the available mouse actions.
    /// </para>
    /// </remarks>
	[ToolboxBitmap(typeof(ControlBase), "Printing.UltraPrintPreviewControl.bmp"), DefaultProperty("Document")]
    [Infragistics.Win.Misc.UltraLicense("UltraPrintPreviewControl"),
     LocalizedDescription("LD_UltraPrintPreviewControl"),
     LicenseProvider(typeof(UltraLicenseProvider)) ]
    public class UltraPrintPreviewControl : UltraPrintPreviewControlBase, IUltraLicensedComponent
	{
		#region Private Variables

        private UltraPreviewPageInfoCollection pageInfo;
        private PrintDocument document;
        private bool isPreviewDirty = true;
        private PreviewControlKeyActionMappingsCollection keyActionMappings;

        #region Default Values

        private const bool UseAntiAliasDefault              = false;
        private const bool DisplayPreviewStatusDefault      = true;
        private const bool AutoGeneratePreviewDefault       = true;
        private const int  MaximumPreviewPagesDefault       = 0;
        private const Infragistics.Win.Printing.PreviewMouseAction MouseActionDefault = Infragistics.Win.Printing.PreviewMouseAction.Hand;

        #endregion // Default Values

        // encapsulated variables
        //
        private string printExceptionMsg = null;
        private bool useAntiAlias = UseAntiAliasDefault;
        private bool displayPreviewStatus = DisplayPreviewStatusDefault;
        private bool autoGeneratePreview = AutoGeneratePreviewDefault;
        private int maximumPreviewPages = MaximumPreviewPagesDefault;
        private Infragistics.Win.Printing.PreviewMouseAction mouseAction = MouseActionDefault;

        // cached member variables
        //
        private Infragistics.Shared.UltraLicense license = null;
        private PreviewMouseAction currentMouseAction = MouseActionDefault;
        private bool isPreviewGenerationPending = false;
        private bool isIdleHooked = false;
        private System.Windows.Forms.Timer previewTimer = null; 

		#endregion //Private Variables

		#region Constructor

		/// <summary>
		/// The constructor for this class.
		/// </summary>
		public UltraPrintPreviewControl() : base()
		{
			this.license = Infragistics.Win.Misc.Utilities.ValidateLicense( typeof(UltraPrintPreviewControl),this ) ;
        }
		#endregion //Constructor

        #region Public Properties

        #region Document
        /// <summary>
        /// Returns or sets a System.Drawing.Printing.PrintDocument object to use to produce the preview.
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_Document")]
        [LocalizedCategory("LC_Behavior")]
        [DefaultValue(null)]
        public PrintDocument Document
        {
            get
            {
                return this.document;
            }
            set
            {
                // Assigning the same instance again does not invalidate. After changing the same
                // document's content, call InvalidatePreview or GeneratePreview(true) instead.
                if (value == this.document)
                    return;

                this.document = value;
                this.InvalidatePreviewInfo();                

                // notify property change
                //
                NotifyPropChange(UltraPrintPreviewControlPropertyIds.Document);
            }
        } 
        #endregion //Document

        #region UseAntiAlias
        /// <summary>
        /// Indicates whether smoothing (anti-aliasing) is applied to lines and curves and the 
        /// edges of filled areas. 
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_UseAntiAlias")]
        [LocalizedCategory("LC_Behavior")]
        [DefaultValue(UseAntiAliasDefault)]
        public bool UseAntiAlias
        {
            get
            {
                return this.useAntiAlias;
            }
            set
            {
                if (this.useAntiAlias == value)
                    return;

                this.useAntiAlias = value;

                this.InvalidatePreviewInfo();

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.UseAntiAlias);
            }
        } 
        #endregion //UseAntiAlias

        #region DisplayPreviewStatus
        /// <summary>
        /// Indicates whether a status dialog is displayed while the preview is being generated.
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_DisplayPreviewStatus")]
        [LocalizedCategory("LC_Behavior")]
        [DefaultValue(DisplayPreviewStatusDefault)]
        public bool DisplayPreviewStatus
        {
            get { return this.displayPreviewStatus; }
            set
            {
                if (this.displayPreviewStatus == value)
                    return;

                this.displayPreviewStatus = value;

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.DisplayPreviewStatus);
            }
        }
        #endregion //DisplayPreviewStatus

        #region AutoGeneratePreview
        /// <summary>
        /// Indicates whether preview info should be automatically generated when necessary.
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_AutoGeneratePreview")]
        [LocalizedCategory("LC_Behavior")]
        [DefaultValue(AutoGeneratePreviewDefault)]
        public bool AutoGeneratePreview
        {
            get { return this.autoGeneratePreview; }
            set
            {
                if (this.autoGeneratePreview == value)
                    return;

                this.autoGeneratePreview = value;

                // Re-enabling only repaints. The repaint reads PageInfo, which then schedules the
                // pending build.
                if (this.autoGeneratePreview && this.IsHandleCreated)
                    this.Invalidate();

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.AutoGeneratePreview);
            }
        }
        #endregion //AutoGeneratePreview

        #region MaximumPreviewPages
        /// <summary>
        /// Indicates the maximum number of pages to use when generating the preview.
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_MaximumPreviewPages")]
        [LocalizedCategory("LC_Behavior")]
        [DefaultValue(MaximumPreviewPagesDefault)]
        public int MaximumPreviewPages
        {
            get { return this.maximumPreviewPages; }
            set
            {
                if (this.maximumPreviewPages == value)
                    return;

                // Zero, the default, is passed unchanged to the preview controller's
                // MaximumPageNumber. Negative values are rejected here. Changing the value does
                // not invalidate an existing preview.
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException("value", value, string.Format(
                        "The '{0}' property must be at least '{1}'.", "MaximumPreviewPages", 0));
                }

                this.maximumPreviewPages = value;

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.MaximumPreviewPages);
            }
        }
        #endregion //MaximumPreviewPages

        #region MouseAction

        /// <summary>
        /// Indicates the current mouse action.
        /// </summary>
        /// <remarks>
        /// <para class="doc">Indicates the current mouse action. The default value is PreviewMouseAction.Hand.</para>
        /// </remarks>
        /// <seealso cref="Infragistics.Win.Printing.PreviewMouseAction"/>
        /// <seealso cref="MouseActionResolved"/>
        [DefaultValue(MouseActionDefault)]
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_MouseAction")]
        [LocalizedCategory("LC_Behavior")]
        public Infragistics.Win.Printing.PreviewMouseAction MouseAction
        {
            get { return this.mouseAction; }
            set
            {
                if (this.mouseAction == value)
                    return;

                // The enum value is validated before it is stored, so an undefined value never
                // reaches the field.
                Infragistics.Win.Misc.Utilities.VerifyIsValidEnum(typeof(Infragistics.Win.Printing.PreviewMouseAction), (int)value);

                this.mouseAction = value;
                // Any drag in progress under the old action is ended before the action changes.
                this.TerminateCapture();

                // Resetting the cursor position makes the page area re-resolve its cursor for the
                // new action.
                if (this.IsHandleCreated)
                    Infragistics.Win.Misc.Utilities.ResetCursorPosition();

                this.VerifyCurrentMouseAction();

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.MouseAction);
            }
        }
        #endregion //MouseAction

        #region MouseActionResolved

        /// <summary>
        /// Returns the mouse action currently effective within the preview page area. Designed primarily for runtime usage.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PreviewMouseAction MouseActionResolved
        {
            get
            {
                // Modifier-key overrides and the capture-based action apply only while the control
                // has focus. Otherwise the configured action is returned unchanged.
                if (!this.Focused)
                    return this.mouseAction;

                if (this.PageCount == 0)
                    return PreviewMouseAction.None;

                // During a left-button drag the action fixed by the page area when it took capture
                // wins. Pressing or releasing Ctrl or Shift mid-drag does not switch the action.
                if (Control.MouseButtons == MouseButtons.Left && 
                    this.ControlUIElement != null && 
                    this.ControlUIElement.ElementWithMouseCapture is PreviewPageAreaUIElement)
                    return ((PreviewPageAreaUIElement)this.ControlUIElement.ElementWithMouseCapture).CurrentMouseAction;

                switch (this.mouseAction)
                {
                    case PreviewMouseAction.ZoomIn:
                        {
                            // Ctrl reverses the zoom direction and Shift switches to dynamic zoom.
                            // Ctrl is checked first, so Ctrl+Shift gives the reversed zoom.
                            if ((ModifierKeys & Keys.Control) != 0)
                                return PreviewMouseAction.ZoomOut;

                            if ((ModifierKeys & Keys.Shift) != 0)
                                return PreviewMouseAction.DynamicZoom;
                        }
                        break;

                    case PreviewMouseAction.ZoomOut:
                        {
                            if ((ModifierKeys & Keys.Control) != 0)
                                return PreviewMouseAction.ZoomIn;

                            if ((ModifierKeys & Keys.Shift) != 0)
                                return PreviewMouseAction.DynamicZoom;
                        }
                        break;
                }
    
                return this.mouseAction;
            }
        }

        #endregion //MouseActionResolved

        #region CurrentState

        /// <summary>
        /// Indicates whether the control is processing mouse messages.
        /// </summary>
        /// <remarks>
        /// <para >Indicates whether the control is processing mouse messages.</para>
        /// </remarks>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public UltraPrintPreviewControlStates CurrentState
        {
            get
            {
                UltraPrintPreviewControlStates state = UltraPrintPreviewControlStates.None;

                bool stateSet;
                UltraPrintPreviewControlStates stateTest;

                // The resolved action is used, not the configured one, so key mappings see the
                // effective mode including modifier overrides.
                PreviewMouseAction currentMouseAction = this.MouseActionResolved;

                // pages
                //
                stateSet = PageCount > 0;
                stateTest = UltraPrintPreviewControlStates.Pages;

                if (stateSet)
                    state |= stateTest;

                // current mouse action
                //
                switch (currentMouseAction)
                {
                    case PreviewMouseAction.None:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionNone;
                        break;

                    case PreviewMouseAction.Hand:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionHand;
                        break;

                    case PreviewMouseAction.DynamicZoom:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionDynamicZoom;
                        break;

                    case PreviewMouseAction.Snapshot:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionSnapshot;
                        break;

                    case PreviewMouseAction.ZoomIn:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionZoomIn;
                        break;

                    case PreviewMouseAction.ZoomOut:
                        stateSet = true;
                        stateTest = UltraPrintPreviewControlStates.MouseActionZoomOut;
                        break;

                    default:
                        stateSet = false;
                        stateTest = 0;
                        break;
                }

                if (stateSet)
                    state |= stateTest;

                // view history
                //
                stateSet = this.HasPreviousView;
                stateTest = UltraPrintPreviewControlStates.HasPreviousView;

                if (stateSet)
                    state |= stateTest;

                stateSet = this.HasNextView;
                stateTest = UltraPrintPreviewControlStates.HasNextView;

                if (stateSet)
                    state |= stateTest;

                // page history
                //
                stateSet = this.HasPreviousPage;
                stateTest = UltraPrintPreviewControlStates.HasPreviousPage;

                if (stateSet)
                    state |= stateTest;

                stateSet = this.HasNextPage;
                stateTest = UltraPrintPreviewControlStates.HasNextPage;

                if (stateSet)
                    state |= stateTest;

                return state;
            }
        }

        #endregion // CurrentState

        #region KeyActionMappings

        /// <summary>
        /// Sets or returns a PreviewControlKeyActionMappingsCollection containing the KeyActionMapping objects associated with the control.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PreviewControlKeyActionMappingsCollection KeyActionMappings
        {
            get
            {
                // The collection is created lazily on first access and is never null afterwards.
                if (this.keyActionMappings == null)
                    this.keyActionMappings = new PreviewControlKeyActionMappingsCollection();

                return this.keyActionMappings;
            }
        }

        #endregion //KeyActionMappings

        #region HasPreviousView

        /// <summary>
        /// Returns true if there is any preview history.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool HasPreviousView
        {
            get
            {
                return this.Metrics.CanGoToPreviousView;
            }
        }

        #endregion // HasPreviousView

        #region HasNextView

        /// <summary>
        /// Returns true if there is any preview redo history.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public bool HasNextView
        {
            get
            {
                return this.Metrics.CanGoToNextView;
            }
        }

        #endregion // HasNextView

        #region PageInfo
        private UltraPreviewPageInfoCollection PageInfo
        {
            get
            {
                // Reading this property may schedule a deferred build, which is never synchronous.
                // A caller reading it from a paint handler can therefore receive null until the
                // idle build runs.
                if (this.AutoGeneratePreview)
                    this.GeneratePreviewHelper(false);

                return this.pageInfo;
            }
        }
        #endregion //PageInfo

        #endregion // Public Properties

        #region Public Methods

        #region GeneratePreview
        /// <summary>
        /// Generates a preview of the output that would be produced by a PrintDocument component.
        /// </summary>
        /// <param name="recreate">Indicates whether to force refresh</param>
        public void GeneratePreview(bool recreate)
        {
            // An explicit call requires a document. Automatic generation instead ignores a null
            // document and clears the pages.
            if (this.document == null)
                throw new InvalidOperationException(Infragistics.Shared.SR.GetString("LE_DocumentNotSet"));

            if (recreate)
                this.InvalidatePreviewInfo();

            // A call without recreate does nothing if the preview is already current, because the
            // helper checks the dirty flag.
            this.GeneratePreviewHelper(true);
        }
        #endregion //GeneratePreview

        #region InvalidatePreview

        /// <summary>
        /// Invalidates and flags the preview buffer, effectively forcing a regeneration
        /// of the next preview generation.
        /// </summary>
        /// <remarks>
        /// <para class="body">The <b>InvalidatePreview</b> method is used to invalidate the 
        /// preview and to flag the next call to <see cref="GeneratePreview"/> -- or accessing the 
        /// respective UltraPrintPreviewControl.Graphics -- to generating a new preview image with 
        /// the UltraPrintPreviewControl.
        /// </para>
        /// </remarks>
        /// <seealso cref="GeneratePreview"/>
        public void InvalidatePreview()
        {
            this.InvalidatePreviewInfo();
        }

        #endregion // InvalidatePreview

        #region PerformAction

        /// <summary>
        /// Causes the UltraPrintPreviewControl to perform the specified action.
        /// </summary>
        /// <param name="actionCode">Indicates the action that should be taken.</param>
        public bool PerformAction(UltraPrintPreviewControlAction actionCode)
        {
            // An action is refused when the key mappings do not allow it in the current state. No
            // change is made in that case, and false is returned.
            if (!this.KeyActionMappings.IsActionAllowed(actionCode, this.CurrentState))
                return false;

            // Scroll positions are recorded first. Each scroll action then reports true only if
            // its scroll bar actually moved, so scrolling at the edge returns false.
            int vertScrollInfoValueBefore = this.Metrics.VerticalScrollInfo.Value;
            int horztScrollInfoValueBefore = this.Metrics.HorizontalScrollInfo.Value;

            switch (actionCode)
            {
                case UltraPrintPreviewControlAction.ScrollUp:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.SmallDecrement);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollDown:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.SmallIncrement);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollPageUp:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.PageUp);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollPageDown:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.PageDown);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollToTop:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.First);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollToBottom:
                    this.Metrics.VerticalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.Last);
                    return vertScrollInfoValueBefore != this.Metrics.VerticalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollLeft:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.SmallDecrement);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollRight:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.SmallIncrement);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollPageLeft:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.PageUp);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollPageRight:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.PageDown);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollToLeft:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.First);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ScrollToRight:
                    this.Metrics.HorizontalScrollInfo.PerformAction(UltraWinScrollBar.ScrollBarAction.Last);
                    return horztScrollInfoValueBefore != this.Metrics.HorizontalScrollInfo.Value;

                case UltraPrintPreviewControlAction.ZoomOut:
                    return this.ChangeZoomUsingIncrements(true);

                case UltraPrintPreviewControlAction.ZoomIn:
                    return this.ChangeZoomUsingIncrements(false);

				// View-history navigation always reports true, whether or not the view changed.
				case UltraPrintPreviewControlAction.PreviousView:
                    this.Metrics.GoToPreviousView();
					return true;

				case UltraPrintPreviewControlAction.NextView:
                    this.Metrics.GoToNextView();
					return true;

                case UltraPrintPreviewControlAction.ClearViewHistory:
                    this.Metrics.ResetViewHistory(true);
                    return true;

                case UltraPrintPreviewControlAction.ScrollToFirstPage:
                    this.CurrentPage = 1;
                    return true;

                // When there are no pages this sets CurrentPage to zero. What that does depends on
                // the base control.
                case UltraPrintPreviewControlAction.ScrollToLastPage:
                    this.CurrentPage = this.PageCount;
                    return true;

                case UltraPrintPreviewControlAction.ScrollToPreviousPage:
                    return this.Metrics.ScrollToPreviousPage();

                case UltraPrintPreviewControlAction.ScrollToNextPage:
                    return this.Metrics.ScrollToNextPage();

                default:
                    return false;
            }
        }
        #endregion //PerformAction

        #region Print

        /// <summary>
        /// Prints the current document.
        /// </summary>
        /// <param name="showStatusDialog">Indicates whether a status dialog along with the ability to cancel printing is displayed.</param>
        public void Print(bool showStatusDialog)
        {
            PrintDocument doc = this.Document;

            if (doc == null)
                return;

            // Printing swaps in a standard or status controller for the real print. It restores
            // the document's own controller afterwards, also when Print throws.
            PrintController tmpPrintController = doc.PrintController;

            if (showStatusDialog)
            {
                doc.PrintController = new UltraStatusPrintController(
                    new StandardPrintController(),
                    Infragistics.Shared.SR.GetString("UltraStatusPrintDialog_PrintingTitle"));

                ((UltraStatusPrintController)doc.PrintController).DialogCenter = this.CalculateStatusDialogCenter();
            }
            else
            {
                doc.PrintController = new StandardPrintController();
            }

            try
            {
                doc.Print();
            }
            finally
            {
                doc.PrintController = tmpPrintController;
            }
        }
        #endregion //Print

        #endregion // Public Methods

        #region Internal Methods

        #region ResolvePageAreaAppearance

        /// <summary>
        /// The mouse-action cursor is resolved here before base resolution. The Cursor flag is
        /// cleared only when a cursor was found, so the base can still supply one when none was.
        /// </summary>
        internal override void ResolvePageAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.Cursor))
            {
                appearance.Cursor = this.GetPageAreaCursor();

                if (appearance.Cursor != null)
                    requestedProps &= ~AppearancePropFlags.Cursor;
            }

            base.ResolvePageAreaAppearance(ref appearance, ref requestedProps);
        }

        #endregion // ResolvePageAreaAppearance

        #region CanPerformMouseAction

        internal bool CanPerformMouseAction(PreviewMouseAction action)
        {
            switch (this.MouseActionResolved)
            {
                case PreviewMouseAction.DynamicZoom:
                    return true;

                case PreviewMouseAction.Hand:
                    {
                        // Panning is possible only when the visible area can scroll in at least
                        // one direction.
                        ScrollRange range = this.Metrics.CalculateVisibleAreaScrollRange();
                        return range.MaximumHorizontalValue > 0 || range.MaximumVerticalValue > 0;
                    }

                case PreviewMouseAction.Snapshot:
                    return Infragistics.Win.Misc.Utilities.IsClipboardUsagePossible;

                case PreviewMouseAction.ZoomIn:
                    // The zoom-in and zoom-out actions stop at the resolved zoom limits.
                    // GetPageAreaCursor compares Settings.Zoom against the same limits to show the
                    // not-allowed cursor.
                    return this.Metrics.VisibleZoom < this.MaximumZoomResolved;

                case PreviewMouseAction.ZoomOut:
                    return this.Metrics.VisibleZoom > this.MinimumZoomResolved;

                default:
                    return true;
            }
        }

        #endregion // CanPerformMouseAction

        #region ResolveRulerAppearance

        internal void ResolveRulerAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor))
            {
                appearance.BackColor = Color.White;
                requestedProps &= ~AppearancePropFlags.BackColor;
            }

            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.ForeColor))
            {
                appearance.ForeColor = Color.Black;
                requestedProps &= ~AppearancePropFlags.ForeColor;
            }

            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.FontData))
            {
                // Only the ruler font size is forced to 7 points. Other font attributes keep their
                // resolved values.
                appearance.FontData.SizeInPoints = 7;
                requestedProps &= ~AppearancePropFlags.FontData;
            }
        }

        #endregion // ResolveRulerAppearance

        #region ResolveRulerAreaAppearance

        internal void ResolveRulerAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor))
            {
                appearance.BackColor = SystemColors.Control;
                requestedProps &= ~AppearancePropFlags.BackColor;
            }

            if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BorderColor3DBase))
            {
                appearance.BorderColor3DBase = SystemColors.Control;
                requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
            }
        }

        #endregion // ResolveRulerAreaAppearance

        #endregion // Internal Methods

        #region Private Methods

        #region CalculateStatusDialogCenter

        private Point CalculateStatusDialogCenter()
        {
            // Returns Point.Empty when the top-level control cannot be obtained. The status
            // controllers receive that value as the dialog center.
            Control topLevelControl = this.GetTopLevelControlHelper();

            if (topLevelControl == null)
                return Point.Empty;

            return new Point(
                topLevelControl.Left + topLevelControl.Width / 2,
                topLevelControl.Top + topLevelControl.Height / 2);
        }

        #endregion // CalculateStatusDialogCenter

        #region InvalidatePreviewInfo

        /// <summary>
        /// Drops the cached pages and marks the preview dirty, so the next PageInfo access or
        /// GeneratePreview rebuilds it. The call is ignored while initializing, and OnEndInit calls
        /// it once initialization ends.
        /// </summary>
        private void InvalidatePreviewInfo()
        {
            // Ignore if we are initializing
            if (this.IsInitializing)
                return;

            if (this.pageInfo != null)
            {
                // The old page collection is disposed before being released, because it owns the
                // rendered preview images.
                this.pageInfo.Dispose();
                this.pageInfo = null;
            }
            
            this.isPreviewDirty = true;
            // Clearing the message lets a failed printer run be retried without its old error
            // staying in the page area.
            this.printExceptionMsg = null;

            // This invalidates cached information that's created while enumerating the 
            // preview pages collection.
            //
            this.Metrics.OnPreviewPagesReset();

            this.OnPreviewInvalidated(EventArgs.Empty);
        } 
        #endregion //InvalidatePreviewInfo

        #region GetTopLevelControlHelper
        private Control GetTopLevelControlHelper()
        {
            try
            {
                // bypass CAS check
                System.Security.Permissions.UIPermission perm = new System.Security.Permissions.UIPermission(
                    System.Security.Permissions.UIPermissionWindow.AllWindows);
                // The assert lets TopLevelControl be read from code granted less UI permission. A
                // denied assert is caught below and yields null.
                perm.Assert();

                return this.TopLevelControl;
            }
            catch (System.Security.SecurityException)
            {
                return null;
            }
        } 
        #endregion //GetTopLevelControlHelper

        #region IdleManagementHelperMethods
        /// <summary>
        /// Deferring the build keeps it out of the paint cycle. Calls while a build is already
        /// pending do nothing, so repeated PageInfo reads during paint queue only one build.
        /// </summary>
        private void StartDelayedPrint()
        {
			// We were getting redirected input when we pressed the right and
			// down arrow keys during the paint of the control.
			// The solution was to just generate the preview in ApplicationIdle.
            if (this.isPreviewGenerationPending)
                return;

            this.isPreviewGenerationPending = true;

            // Both the idle hook and the timer are armed, and whichever fires first runs the
            // build. The other is cancelled through StopDelayedPrint.
            this.HookAppIdle();

			this.StartPreviewTimer();
        } 

        private void StopDelayedPrint()
        {
            // This clears the pending flag and tears down both triggers. It is safe to call when
            // nothing is pending.
            this.isPreviewGenerationPending = false;
            
            this.UnhookAppIdle();

			this.StopPreviewTimer();
        }

		private void HookAppIdle()
		{
			if (this.isIdleHooked)
				return;

			// Don't allow the idle event to be hooked if the control has been disposed
			//
			if (this.IsDisposed || this.Disposing)
				return;

			Application.Idle += new EventHandler(this.OnApplicationIdle);

			this.isIdleHooked = true;
		}

		private void UnhookAppIdle()
		{
            // Removing a handler that was never added has no effect, so this needs no isIdleHooked
            // check.
            Application.Idle -= new EventHandler(this.OnApplicationIdle);
			this.isIdleHooked = false;
		}

		/// <summary>
		/// Any existing timer is disposed and a new one is created on each start. This resets the
		/// full 1000 ms wait every time.
		/// </summary>
		private void StartPreviewTimer()
		{
			this.StopPreviewTimer();

			// Don't start the timer if the control has been disposed
			//
			if (this.IsDisposed || this.Disposing)
				return;

			if (this.previewTimer == null)
			{
                this.previewTimer = Utilities.CreateTimer();
				this.previewTimer.Tick += new EventHandler(this.OnPreviewTimerTick);
				this.previewTimer.Interval = 1000;
			}

			this.previewTimer.Start();
		}

		private void StopPreviewTimer()
		{
			System.Windows.Forms.Timer timer;

			if ( null != ( timer = this.previewTimer ) )
			{
				// The field is cleared before the timer is stopped and disposed. A reentrant call
				// then sees no timer and does not dispose it twice.
				this.previewTimer = null;
				timer.Tick -= new EventHandler(this.OnPreviewTimerTick);
				timer.Stop();
				timer.Dispose();
			}
		}

		private void OnApplicationIdle( object sender, EventArgs e )
		{
			// The pending flag is read before StopDelayedPrint clears it. A tick that arrives
			// after the other trigger already ran then does nothing.
			bool shouldGeneratePreview = this.isPreviewGenerationPending;

			this.StopDelayedPrint();

			if (shouldGeneratePreview)
				this.GeneratePreviewHelper(true);
		}

		private void OnPreviewTimerTick( object sender, EventArgs e )
		{
			bool shouldGeneratePreview = this.isPreviewGenerationPending;

			this.StopDelayedPrint();

			if (shouldGeneratePreview)
				this.GeneratePreviewHelper(true);
		}
		#endregion //IdleManagementHelperMethods

        #region GeneratePreviewHelper
        /// <summary>
        /// Builds preview pages only when the preview is dirty. A non-synchronous call re-marks the
        /// preview dirty and defers the build to application idle or a one-second timer. It starts
        /// that deferral only once the window handle exists. A synchronous call prints the document
        /// through a preview controller and stores the resulting pages.
        /// </summary>
        private void GeneratePreviewHelper(bool synchronous)
        {
            if (this.isPreviewDirty == false)
                return;
			
            // The dirty flag is cleared before any early return. A disposed control, a missing
            // document or an initializing control therefore does not retry on every PageInfo
            // access.
            this.isPreviewDirty = false;

			// when synchronous is passed in (i.e. GeneratePreview is called) 
			// reset the flag and generate the preview. Otherwise delay the
			// generation by setting the flag and starting the idle management
			//
			if (this.IsDisposed || this.Disposing)
				return;
			
            if (this.document == null || this.IsInitializing)
            {				
                this.pageInfo = null;

				this.StopDelayedPrint();

                return;
            }

			// In the deferred path the dirty flag is set back to true. The idle or timer handler
			// then finds work to do, and PageInfo readers keep asking until a synchronous build
			// runs.
			if (!synchronous)
			{
				this.isPreviewDirty = true;

				// We should check to see if the handle has been created.
				// For some reason we would be responding to these messages
				// before the handle had been created.
				if ( this.IsHandleCreated )
					this.StartDelayedPrint();
			}
			else
			{
				this.StopDelayedPrint();

				PrintDocument doc = this.document;

				// The document's own print controller is swapped out for the preview run and put
				// back afterwards. InvalidPrinterException is reported here. Any other
				// exception from Print restores the controller and is rethrown.
				PrintController tmpPrintController = doc.PrintController;

				
				UltraPrintPreviewController printController =
					new UltraPrintPreviewController();

                printController.UseAntiAlias = this.useAntiAlias;

                // Set the maximum page number.
                //
                printController.MaximumPageNumber = this.MaximumPreviewPages;

				// display a status dialog
				//
				if (this.displayPreviewStatus)
				{
					UltraStatusPrintController statusController =
						new UltraStatusPrintController(printController);
						
					statusController.DialogCenter = this.CalculateStatusDialogCenter();
						
					doc.PrintController = statusController;
				}
				else
				{
					doc.PrintController = printController;
				}

				try
				{
					// This runs the document's print events against the preview controller, so
					// pages are rendered into preview images rather than sent to a printer.
					doc.Print();
				}
				catch (InvalidPrinterException e)
				{
					// report that the printer's unavailable
					//
					this.printExceptionMsg = e.Message;
				}
				catch
				{
					doc.PrintController = tmpPrintController;
					throw;
				}

				// The pages and ruler DPI are taken from the controller even when printing failed.
				// A failed run can therefore leave an empty or partial page collection.
				this.pageInfo = printController.PreviewPages;
                this.Metrics.RulerInfo.RulerUnitDpi = printController.Dpi;

				// The controller is restored before the generated events are raised. Handlers that
				// print the document then use its original controller.
				doc.PrintController = tmpPrintController;

                this.OnPreviewPagesGenerated();
                this.OnPreviewGenerated(EventArgs.Empty);
			}
        }

		/// <summary>
		/// This delegate type is declared here, but no code in this class uses it.
		/// </summary>
		private delegate void GeneratePreviewCallback(bool synchronous);

		#endregion //GeneratePreviewHelper

        #region GetPageAreaCursor

        private Cursor GetPageAreaCursor()
        {
            if (!this.Enabled)
                return null;

            if (this.PageCount == 0)
                return null;

            switch (this.MouseActionResolved)
            {
                case PreviewMouseAction.DynamicZoom:
                    return this.GetCursor(CursorType.DynamicZoom);

                case PreviewMouseAction.Hand:

                    // The hand cursor shows closed only while the page area holds capture with the
                    // left button down, that is, during a pan.
                    if (Control.MouseButtons == MouseButtons.Left &&
                        this.ControlUIElement.ElementWithMouseCapture is PreviewPageAreaUIElement)
                        return this.GetCursor(CursorType.HandClosed);

                    return this.GetCursor(CursorType.HandOpen);

                case PreviewMouseAction.Snapshot:
                    if (Infragistics.Win.Misc.Utilities.IsClipboardUsagePossible)
                        return this.GetCursor(CursorType.SnapShot);

                    return null;

                case PreviewMouseAction.ZoomIn:
                    return (this.Settings.Zoom == this.MaximumZoomResolved) ?
                        this.GetCursor(CursorType.ZoomNotAllowed) : this.GetCursor(CursorType.ZoomIn);

                case PreviewMouseAction.ZoomOut:
                    return (this.Settings.Zoom == this.MinimumZoomResolved) ?
                        this.GetCursor(CursorType.ZoomNotAllowed) : this.GetCursor(CursorType.ZoomOut);

				default:
					break;
            }

            return null;
        }

        #endregion // GetPageAreaCursor

        #region VerifyCurrentMouseAction

        private void VerifyCurrentMouseAction()
        {
            // During initialization the configured action is copied without raising a change
            // notification. The resolved action depends on focus and page state that are not
            // settled yet.
            if (this.IsInitializing)
            {
                this.currentMouseAction = this.mouseAction;
                return;
            }

            PreviewMouseAction actionResolved = this.MouseActionResolved;

            // A change is reported only when the effective action actually differs. That avoids
            // spurious notifications on every key or focus event.
            if (this.currentMouseAction != actionResolved)
            {
                this.currentMouseAction = actionResolved;

                // notify property change
                //
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.MouseAction);
            }
        }
        #endregion //VerifyCurrentMouseAction

        #endregion // Private Methods

        #region Events

        #region PreviewGenerated

        #region PreviewGenerated EventHandler

        private static readonly object EventPreviewGenerated = new object();

        /// <summary>
        /// Called when the UltraPrintPreviewControl has generated the print preview.
        /// </summary>
        [LocalizedDescription("LD_UltraPrintPreviewControl_E_PreviewGenerated")]
        [LocalizedCategory("LC_Behavior")]
        public event EventHandler PreviewGenerated
        {
            add    { this.Events.AddHandler(EventPreviewGenerated, value); }
            remove { this.Events.RemoveHandler(EventPreviewGenerated, value); }
        }
        #endregion //PreviewGenerated EventHandler

        #region OnPreviewGenerated
        /// <summary>
        /// Called after the control has generated the source to preview.
        /// </summary>
        /// <param name="e">Event arguments for PreviewGenerated.</param>
        protected virtual void OnPreviewGenerated(EventArgs e)
        {
            EventHandler eh = (EventHandler)this.Events[EventPreviewGenerated];
            if (eh != null)
                eh(this, e);
        } 
        #endregion //OnPreviewGenerated

        #endregion // PreviewGenerated

        #region PreviewInvalidated

        #region PreviewInvalidated EventHandler

        private static readonly object EventPreviewInvalidated = new object();

        /// <summary>
        /// Called when the preview of the UltraPrintPreviewControl has been invalidated.
        /// </summary>
        internal event EventHandler PreviewInvalidated
        {
            add    { this.Events.AddHandler(EventPreviewInvalidated, value); }
            remove { this.Events.RemoveHandler(EventPreviewInvalidated, value); }
        }
        #endregion //PreviewInvalidated EventHandler

        #region OnPreviewInvalidated

        /// <summary>
        /// Called when the preview of the control has been invalidated.
        /// </summary>
        /// <param name="e">Event arguments for PreviewInvalidated.</param>
        internal void OnPreviewInvalidated( EventArgs e)
        {
            EventHandler eh = (EventHandler)this.Events[EventPreviewInvalidated];
            if ( eh != null )
                eh( this, e );
        } 
        #endregion //OnPreviewInvalidated

        #endregion // PreviewInvalidated

        #region ViewHistoryChanged

        #region ViewHistoryChanged EventHandler

        private static readonly object EventViewHistoryChanged = new object();

        /// <summary>
        /// Called after the UltraPrintPreviewControl's preview history collection has been changed.
        /// </summary>
        /// <remarks>
        /// <para class="body">The UltraPrintPreviewControl maintains a collection of zoom parameters, including: zoom mode, zoom factor,
        /// center offset, and scroll position. Whenever any of these settings are altered, the control updates the collection by inserting
        /// a new entry to represent the new settings. This entry is inserted immediately after the current pointer
        /// and hence, any 'redo' history is discarded.
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_UltraPrintPreviewControl_E_ViewHistoryChanged")]
        [LocalizedCategory("LC_Behavior")]
        public event EventHandler ViewHistoryChanged
        {
            add    { this.Events.AddHandler(EventViewHistoryChanged, value); }
            remove { this.Events.RemoveHandler(EventViewHistoryChanged, value); }
        }
        #endregion //ViewHistoryChanged EventHandler

        #region OnViewHistoryChanged

        /// <summary>
        /// Called after the control's preview history collection has been changed.
        /// </summary>
        /// <param name="e">Event arguments for ViewHistoryChanged.</param>
        protected internal virtual void OnViewHistoryChanged(EventArgs e)
        {
            EventHandler eh = (EventHandler)this.Events[EventViewHistoryChanged];
            if ( eh != null )
                eh( this, e );
        } 
        #endregion //OnViewHistoryChanged

        #endregion // ViewHistoryChanged

        #region SnapshotCreated

        #region SnapshotCreated EventHandler

        private static readonly object EventSnapshotCreated = new object();

        /// <summary>
        /// Called after a Snapshot has been generated in the 'SnapShot' mouse action.
        /// </summary>
        /// <remarks>
        /// <para class="body">When the UltraPrintPreviewControl is in the <see cref="PreviewMouseAction.Snapshot"/> mouse action mode, the
        /// user can drag a frame over the preview pages to create a snapshot of that area.</para>
        /// </remarks>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_UltraPrintPreviewControl_E_SnapshotCreated")]
        public event EventHandler SnapshotCreated
        {
            add    { this.Events.AddHandler(EventSnapshotCreated, value); }
            remove { this.Events.RemoveHandler(EventSnapshotCreated, value); }
        }
        #endregion //SnapshotCreated EventHandler
        
        #region OnSnapshotCreated
        /// <summary>
        /// Called after a snapshot has been created if <see cref="MouseAction"/> is set to <see cref="PreviewMouseAction.Snapshot"/>.
        /// </summary>
        /// <param name="e">Event arguments for the SnapshotCreated event.</param>
        /// <seealso cref="MouseAction"/>
        protected internal virtual void OnSnapshotCreated(EventArgs e)
        {
            EventHandler eh = (EventHandler)this.Events[EventSnapshotCreated];
            if ( eh != null )
                eh( this, e );
        } 
        #endregion //OnSnapshotCreated

        #endregion // SnapshotCreated

        #endregion // Events

        #region Base Class Method/Property Overrides

        #region PageCount

        /// <summary>
        /// Returns the number of pages in the current preview.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override int PageCount
        {
            // Reading the page count goes through PageInfo, so it can schedule generation. It is 0
            // until pages exist.
            get { return this.PageInfo == null ? 0 : this.PageInfo.Count; }
        } 
        #endregion //PageCount

        #region OnEndInit
        /// <summary>
        /// Called when the control's initialization is complete.
        /// </summary>
        protected override void OnEndInit()
        {
            this.InvalidatePreviewInfo();
            base.OnEndInit();
        }
        #endregion //OnEndInit

        #region GetPreviewPage
        /// <summary>
        /// Called by the Preview control when it needs to return a preview page.
        /// </summary>
        /// <param name="pageIndex">Requested page.</param>
        /// <returns></returns>
        protected internal override UltraPreviewPageInfo  GetPreviewPage(int pageIndex)
        {
			// The page is read through PageInfo, so it may be null until generation completes.
			// Index bounds are left to the collection.
			if (this.PageInfo != null)
				return this.PageInfo[pageIndex];

			return null;
        }

        #endregion // GetPreviewPage

        #region MinimumZoom

        /// <summary>
        /// Gets the minimum zoom value that controls the minimum size of the preview.
        /// </summary>
        protected internal override double MinimumZoom
        {
            get
            {
                return .05;
            }
        }
        #endregion //MinimumZoom

        #region MaximumZoom
        /// <summary>
        /// Gets the maximum zoom value that controls the maximum size of the preview.
        /// </summary>
        protected internal override double MaximumZoom
        {
            get
            {
				return 75;
            }
        }
        #endregion //MaximumZoom

        #region DefaultZoomIncrements

        /// <summary>
        /// Gets the default zoom increments.
        /// </summary>
        protected internal override double[] DefaultZoomIncrements
        {
            get
            {
                // These are ascending zoom factors, where 1 is 100%, used by the step zoom
                // actions. They run from about 8% to 1600%, while MinimumZoom and MaximumZoom
                // allow 5% to 7500%.
                return new double[] {.0833, .12, .25, .3333, .5, .6667, .75, 1, 
                    1.25, 1.5, 2, 3, 4, 6, 8, 12, 16 };
            }
        }

        #endregion // DefaultZoomIncrements

        #region DefaultZoom
        /// <summary>
        /// Returns the initial zoom factor used when the zoom mode is ZoomMode.
        /// </summary>
        protected internal override double DefaultZoom
        {
            get
            {
                return 1;
            }
        }
        #endregion //DefaultZoom

        #region DefaultZoomMode
        /// <summary>
        /// Returns the default zoom mode to set in the Settings object.
        /// </summary>
        protected internal override ZoomMode DefaultZoomMode
        {
            get
            {
                return ZoomMode.Standard;
            }
        }
        #endregion //DefaultZoomMode

        #region DefaultAcceptsFocus
        /// <summary>
        /// Controls if the drawing control accepts focus.
        /// </summary>
        protected internal override bool DefaultAcceptsFocus
        {
            get { return true; }
        }
        #endregion //DefaultAcceptsFocus

        #region DefaultPageNumberDisplayStyle
        /// <summary>
        /// Gets the default of the property indicating the page number (e.g. 1 of 5) should
        /// be displayed at the bottom of the print preview.
        /// </summary>
        protected internal override PageNumberDisplayStyle DefaultPageNumberDisplayStyle
        {
            get { return PageNumberDisplayStyle.None; }
        }
        #endregion //DefaultPageNumberDisplayStyle

        #region IsPointDesignTimeActive

        /// <summary>
        /// Indicates if the engine should suppress the design time selectors if the point specified is over an element that allows runtime interaction based on its borderstyle.
        /// </summary>
        /// <param name="pt">Client coordinates of a point.</param>
        /// <returns></returns>
        protected override bool IsPointDesignTimeActive(System.Drawing.Point pt)
        {
            switch (this.MouseActionResolved)
            {
                case PreviewMouseAction.DynamicZoom:
                case PreviewMouseAction.ZoomIn:
                case PreviewMouseAction.ZoomOut:
                    UIElement element = this.ControlUIElement.ElementFromPoint(pt);

                    if (element != null && element.GetAncestor(typeof(PreviewPageAreaUIElement)) != null)
                        return true;

                    break;
            }

            return base.IsPointDesignTimeActive(pt);
        }

        #endregion // IsPointDesignTimeActive

        #region Dispose

        /// <summary>
        /// Called when the control is being disposed.
        /// </summary>
        /// <param name="disposing">True if the control is being disposed.</param>
        protected override void Dispose( bool disposing )
        {
            if (disposing)
            {
                this.StopDelayedPrint();

                // Setting Document to null goes through the setter. That disposes the cached pages
                // and raises the invalidation event before the base control is torn down.
                this.Document = null;
            }

            base.Dispose(disposing);
        } 
        #endregion //Dispose

        #region OnHandleCreated
		///<summary>
		///Overridden. Starts the delayed printing.
		///</summary>
		///<remarks>
		///We are overriding this method so that we make sure to start the 
		///preview generation started after the handle has been created.
		///
		///The reason for this is that the initialization is deferred 
		///until after the peers are notified that the control's handle 
		///has changed. Creating the preview involves generating 
		///PrintPageEventArgs and passing them to the corresponding 
		///event handlers in which the developer will typically call 
		///into the UltraPrintPreviewControl.Graphics property to obtain
		///a reference to our graphics class and then call one or more
		///methods to allow the developer to draw the preview into 
		///the printing surface. However, when the handle hasn't been 
		///created the graphics property will try to create a windows 
		///GDI HDC surface (casting the handle to an int) which will 
		///end up returning a handle 0 and causing an exception to be
		///thrown when the developer then tries to perform some drawing
		///operation using the null windows hdc.
		///</remarks>
		///<param name="e"></param>
        protected override void OnHandleCreated(EventArgs e)
        {
			// Deferred generation waits for the handle, because drawing into the preview before
			// the handle exists fails, as the remarks above explain. A build that was skipped
			// earlier for lack of a handle is started here.
			base.OnHandleCreated(e);

			if ( this.AutoGeneratePreview && this.isPreviewDirty == true )
				this.StartDelayedPrint();
        } 
        #endregion //OnHandleCreated

        #region OnLostFocus
        /// <summary>
        /// Raises the LostFocus event.
        /// </summary>
        /// <param name="e">Event arguments for LostFocus</param>
        protected override void OnLostFocus(EventArgs e)
        {
            this.VerifyCurrentMouseAction();

            base.OnLostFocus(e);
        }
        #endregion //OnLostFocus

        #region OnKeyDown

        /// <summary>
        /// GenericControlBase calls this method when the user presses a key while the control has focus.
        /// </summary>
        /// <param name="e">Event arguments.</param>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);

            if (e.Handled)
                return;

            // On key down the modifier itself appears in KeyData, so Ctrl is Control|ControlKey.
            // On key up the modifier is already released, and OnKeyUp compares against the bare
            // key.
            if (e.KeyData == (Keys.Control | Keys.ControlKey) ||
                e.KeyData == (Keys.Shift | Keys.ShiftKey))
            {
                switch (this.mouseAction)
                {
                    case PreviewMouseAction.ZoomIn:
                    case PreviewMouseAction.ZoomOut:

                        // ensure cursor is reset
                        //
                        Infragistics.Win.Misc.Utilities.ResetCursorPosition();

                        this.VerifyCurrentMouseAction();

                        break;

                    default:
                        break;
                }
            }
        }
        #endregion //OnKeyDown

        #region OnKeyUp

        /// <summary>
        /// Called when the user releases a key while the control has focus.
        /// </summary>
        /// <param name="e">Event arguments.</param>
        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);

            if (e.Handled)
                return;

            if (e.KeyData == Keys.ControlKey ||
                e.KeyData == Keys.ShiftKey)
            {
                switch (this.mouseAction)
                {
                    case PreviewMouseAction.ZoomIn:
                    case PreviewMouseAction.ZoomOut:

                        // ensure cursor is reset
                        //
                        Infragistics.Win.Misc.Utilities.ResetCursorPosition();

                        this.VerifyCurrentMouseAction();

                        break;

                    default:
                        break;
                }
            }
        }
        #endregion //OnKeyUp

        #region IsInputKey

        /// <summary>
        /// Determines if we are going to process the input key or not. We need to process all the keys for things to work.
        /// </summary>
        /// <param name="keyData">Key to check</param>
        /// <returns></returns>
        protected override bool IsInputKey(Keys keyData)
        {
            // Ctrl and Shift are claimed as input keys only in the zoom actions, where they change
            // the resolved action. In other actions they pass to normal processing.
            if (keyData == Keys.ControlKey || keyData == Keys.ShiftKey)
                return this.mouseAction == PreviewMouseAction.DynamicZoom
                    || this.mouseAction == PreviewMouseAction.ZoomIn
                    || this.mouseAction == PreviewMouseAction.ZoomOut;

            if (this.KeyActionMappings.IsKeyMapped(keyData, (long)this.CurrentState))
                return true;

            return base.IsInputKey(keyData);
        }
        #endregion //IsInputKey

        #region PageAreaMessage

        /// <summary>
        /// Gets the message to be displayed in the middle of the page area.
        /// </summary>
        protected internal override string PageAreaMessage
        {
            get
            {
                // In the designer, a missing document shows a prompt. At run time a stored printer
                // error message takes priority over the base message.
                if (this.DesignMode && this.Document == null)
                    return Infragistics.Shared.SR.GetString("PrintPreview_Document_NotSet");

                if (this.printExceptionMsg != null && this.printExceptionMsg.Length > 0)
                    return this.printExceptionMsg;

                return base.PageAreaMessage;
            }
        }

        #endregion // PageAreaMessage

        #endregion // Base Class Method/Property Overrides

        #region IUltraLicensedComponent Members

        Infragistics.Shared.UltraLicense IUltraLicensedComponent.License
        {
            get { return this.license; }
        }

        #endregion

        #region Added

        #region About

        /// <summary>
        /// The version information property is used for invoking the AboutBox
        /// utility at design-time for each Ultra component.
        /// </summary>
        [LocalizedCategory("LC_Design")]
        [LocalizedDescription("LD_UltraPrintPreviewControl_P_About")]
        [Editor(typeof(AboutDialogEditor), typeof(UITypeEditor))]
        [DesignOnly(true)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [ParenthesizePropertyName(true)]
        [MergableProperty(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public object About
        {
            get
            {
                return null;
            }
        }

        #endregion About

        #endregion Added
    }
	#endregion // UltraPrintPreviewControl
}
