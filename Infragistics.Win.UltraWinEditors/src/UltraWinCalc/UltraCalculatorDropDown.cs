using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinEditors;

namespace Infragistics.Win.UltraWinEditors.UltraWinCalc
{
 #region CalculatorDropDown

	/// <summary>
	/// CalculatorDropDown shows a calculator in a dropdown window for an adjacent editor3.
	/// </summary>
	[LicenseProviderAttribute(typeof(UltraLicenseProvider))]
	[ ToolboxBitmap( typeof(UltraCalculatorDropDown)) ]
	[DefaultProperty("Buttons")]
	[DefaultEvent("ValueChanged")]
	[ UltraLicense( "UltraCalculatorDropDown" ) ]
	[LocalizedDescription("LD_UltraCalculatorDropDown")]
	[Designer(typeof(UltraCalculatorDropDownDesigner), typeof(System.ComponentModel.Design.IDesigner))]
	public class UltraCalculatorDropDown : EditorWithTextDropDownControlBase, Win.IProvidesEmbeddableEditor, IUltraLicensedComponent
	{
		#region Private Variables

        #region Default Values

        /// <summary>
        /// The default value for the CalculatorDropDown property.
        /// </summary>
        private const CalculatorDropDownStyle defaultCalculatorDropDownStyle = CalculatorDropDownStyle.ResetToZero;

        #endregion Default Values

		private System.ComponentModel.Container components = null;

        /// <summary>
        /// This must stay equal to the initial value of dropDownSize below.
        /// ShouldSerializeDropDownSize and ResetDropDownSize both compare against or restore from
        /// this field.
        /// </summary>
        private readonly System.Drawing.Size defaultDropDownSize = new Size(213,248);

        private System.Drawing.Size dropDownSize = new Size(213,248);

		/// <summary>
        /// Module license information for UltraWinEditors.
		/// </summary>
		private UltraLicense license;

		private bool autoCloseUpOnEquals = false;

        protected CalcDropDownHost calcDropDownHostValue = null;

        private CalculatorDropDownStyle calculatorDropDownStyle = CalculatorDropDownStyle.ResetToZero;

		#endregion Private Variables

		#region Constructors and Destructors

		/// <summary>
		/// Constructor
		/// </summary>
		public UltraCalculatorDropDown() : base()
		{
			this.InitializeComponent();
			// LimitToList is turned on for this control as soon as the component container exists.
			this.LimitToList = true;
		}

		/// <summary>
		/// Destructor
		/// </summary>
		~UltraCalculatorDropDown()
		{
		}
		#endregion Constructors and Destructors

		#region ContructorHelpers
			#region Infragistics Component Editor Generated Code
		/// <summary>
		/// Method required for component generation.
		/// DO NOT modify the contents of this method with the
		/// Forms code editor.
		/// </summary>
		private void InitializeComponent() 
		{
			this.components = new System.ComponentModel.Container();
		}
			#endregion Infragistics Component Editor Generated Code
		#endregion ContructorHelpers

		#region InfragisticsGeneratedProperties
		#region License Implementation

		/// <summary>
		/// Displays the about dialog. This property is now obsolete.
		/// </summary>
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_About")]
		[LocalizedCategory("LC_Design")]
		[ Editor( typeof(AboutDialogEditor), typeof(System.Drawing.Design.UITypeEditor) ) ]
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		[ DesignOnly( true ) ]
		[ DesignerSerializationVisibility (DesignerSerializationVisibility.Hidden) ]
		[ ParenthesizePropertyName (true) ]
		public object About 
		{ 
			// The property always returns null. The designer uses it only as a hook for the about
			// dialog editor.
			get { return null; } 
		}

		/// <summary>
		/// Returns an operational editor instance if a valid license exists.
		/// </summary>
		UltraLicense IUltraLicensedComponent.License
		{
			get { return license; }
		}

		#endregion // License Implementation

		#region Events
		#region BeforeButtonClicked

		/// <summary>
		/// Event that is invoked before a calculator button is clicked. Setting Cancel to true allows the event to be 
		/// canceled.
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_BeforeButtonClicked" ) ]	
		public event BeforeButtonClickedEventHandler BeforeButtonClicked
		{
			add
			{
				beforeButtonClickedHandler += value;
			}
			remove
			{
				beforeButtonClickedHandler -= value;
			}
		}

		#endregion // BeforeButtonClicked

		#region AfterCalculationComplete

		/// <summary>
		/// Event that is invoked after the result is calculated from or after the ClearED button
		/// is clicked. 
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_AfterCalculationComplete" ) ]	
		public event System.EventHandler AfterCalculationComplete
		{
			add
			{
				afterCalculationCompleteHandler += value;
			}
			remove
			{
				afterCalculationCompleteHandler -= value;
			}
		}

		#endregion // AfterCalculationComplete

		#region BeforeCalculatePending

		/// <summary>
		/// Event that is invoked if a two-part calculation is pending, but is not yet complete. 
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_BeforeCalculatePending" ) ]	
		public event BeforeCalculatePendingEventHandler BeforeCalculatePending
		{
			add
			{
				beforeCalculatePendingHandler += value;
			}
			remove
			{
				beforeCalculatePendingHandler -= value;
			}
		}

		#endregion // BeforeCalculatePending

		#region AfterCalculatePending

		/// <summary>
		/// Event that is invoked after a two-part calculation becomes pending. Typically, this event is
		/// invoked after a button that performs a binary operation is clicked, so subsequently pressing
		/// the button assigned to the operands will complete the calculation.
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_AfterCalculatePending" ) ]	
		public event System.EventHandler AfterCalculatePending
		{
			add
			{
				afterCalculatePendingHandler += value;
			}
			remove
			{
				afterCalculatePendingHandler -= value;
			}
		}

		#endregion // AfterCalculatePending

		#region BeforeCalculateImmediate

		/// <summary>
		/// Event that is invoked when a calculation is performed immediately. 
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_BeforeCalculateImmediate" ) ]	
		public event BeforeCalculateImmediateEventHandler BeforeCalculateImmediate
		{
			add
			{
				beforeCalculateImmediateHandler += value;
			}
			remove
			{
				beforeCalculateImmediateHandler -= value;
			}
		}

		#endregion // BeforeCalculateImmediate

		#region AfterCalculateImmediate

		/// <summary>
		/// Event that is invoked after a calculation is performed immediately.
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_AfterCalculateImmediate" ) ]	
		public event System.EventHandler AfterCalculateImmediate
		{
			add
			{
				afterCalculateImmediateHandler += value;
			}
			remove
			{
				afterCalculateImmediateHandler -= value;
			}
		}

		#endregion // AfterCalculateImmediate

		#region DefaultCalculationFail

		/// <summary>
		/// Event that is invoked the calculation pending by the default behavior of the UltraCalculator fails. 
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_DefaultCalculationFail" ) ]	
		public event BeforeDefaultCalculationFailEventHandler DefaultCalculationFail
		{
			add
			{
				defaultCalculationFailHandler += value;
			}
			remove
			{
				defaultCalculationFailHandler -= value;
			}
		}

		#endregion // DefaultCalculationFail

		#region BeforeActionButtonPressed

		/// <summary>
		/// Event that is invoked before an action is invoked by an action button, for example the bracket button. 
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_BeforeActionButtonPressed" ) ]	
		public event BeforeCalculateImmediateEventHandler BeforeActionButtonPressed
		{
			add
			{
				beforeActionButtonPressedHandler += value;
			}
			remove
			{
				beforeActionButtonPressedHandler -= value;
			}
		}

		#endregion // BeforeActionButtonPressed

		#region AfterActionButtonPressed

		/// <summary>
		/// Event that is invoked after an action is invoked by an action button.
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_AfterActionButtonPressed" ) ]	
		public event System.EventHandler AfterActionButtonPressed
		{
			add
			{
				afterActionButtonPressedHandler += value;
			}
			remove
			{
				afterActionButtonPressedHandler -= value;
			}
		}

		#endregion // AfterActionButtonPressed

		#region AfterButtonClicked

		/// <summary>
		/// Event that is invoked after a calculator button is clicked.
		/// </summary>
		[ LocalizedCategory( "LC_Action" ) ]
		[ LocalizedDescription( "LD_UltraCalculator_E_AfterButtonClicked" ) ]	
		public event CalculatorButtonEventHandler AfterButtonClicked
		{
			add
			{
				afterButtonClickedHandler += value;
			}
			remove
			{
				afterButtonClickedHandler -= value;
			}
		}

		#endregion // AfterButtonClicked

		#region Private Declarations
		/// <summary>
		/// These delegate fields back the explicit event accessors above. Each OnXxx method below
		/// reads one of them to decide whether to raise its event.
		/// </summary>
		private BeforeButtonClickedEventHandler beforeButtonClickedHandler;
		private System.EventHandler afterCalculationCompleteHandler;
		private BeforeCalculatePendingEventHandler beforeCalculatePendingHandler;
		private System.EventHandler afterCalculatePendingHandler;
		private BeforeCalculateImmediateEventHandler beforeCalculateImmediateHandler;
		private System.EventHandler afterCalculateImmediateHandler;
		private BeforeDefaultCalculationFailEventHandler defaultCalculationFailHandler;
		private BeforeCalculateImmediateEventHandler beforeActionButtonPressedHandler;
		private System.EventHandler afterActionButtonPressedHandler;
		private CalculatorButtonEventHandler afterButtonClickedHandler;
		#endregion // Private Declarations

        #region OnAfterCalculationComplete

        /// <summary>
        /// This method is called (from Calculator_AfterCalculationComplete event handler)
        /// in order to raise AfterCalculationComplete event.
        /// </summary>
        protected internal virtual void OnAfterCalculationComplete(object sender, EventArgs e)
        {
            if (this.afterCalculationCompleteHandler != null)
            {
                // Before the control's handle is created, no event is raised even when handlers
                // are attached. Calculator activity during construction or initialization is not
                // reported.
                if (!this.Created)
                    return;

                // A null argument is rejected only when a handler is attached and the control is
                // created. Otherwise the method returns without checking e.
                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                // The sender passed to handlers is this control, not the sender argument received
                // from the inner calculator.
                this.afterCalculationCompleteHandler(this, e);
            }
        }

        #endregion //OnAfterCalculationComplete

        #region OnBeforeButtonClicked

        /// <summary>
        /// This method is called (from Calculator_BeforeButtonClicked event handler) 
        /// in order to raise BeforeButtonClicked event.
        /// </summary>
        protected internal virtual void OnBeforeButtonClicked(object sender, OnBeforeButtonClickedEventArgs e)
        {
            if (null != this.beforeButtonClickedHandler)
            {
                // Suppressed until the handle exists, as in OnAfterCalculationComplete. Handlers
                // can set Cancel on e to stop the click.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                // Handlers receive this control as sender. Any Cancel they set is left in e for
                // the caller to read.
                beforeButtonClickedHandler(this, e);
            }
        }

        #endregion //OnBeforeButtonClicked

        #region OnBeforeCalculatePending

        /// <summary>
        /// This method is called (from Calculator_BeforeCalculatePending event handler)
        /// in order to raise BeforeCalculatePending event.
        /// </summary>
        protected internal virtual void OnBeforeCalculatePending(object sender, OnCalculatePendingEventArgs e)
        {
            if (this.beforeCalculatePendingHandler != null)
            {
                // Raised only after the handle is created. A null e throws only when a handler is
                // attached.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                beforeCalculatePendingHandler(this, e);
            }
        }

        #endregion //OnBeforeCalculatePending

        #region OnAfterCalculatePending

        /// <summary>
        /// This method is called (from Calculator_AfterCalculatePending event handler)
        /// in order to raise AfterCalculatePending event.
        /// </summary>
        protected internal virtual void OnAfterCalculatePending(object sender, EventArgs e)
        {
            if (this.afterCalculatePendingHandler != null)
            {
                // Raised only after the handle is created. The inner sender is replaced by this
                // control.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                this.afterCalculatePendingHandler(this, e);
            }
        }

        #endregion //OnAfterCalculatePending

        #region OnBeforeCalculateImmediate

        /// <summary>
        /// This method is called (from Calculator_BeforeCalculateImmediate event handler)
        /// in order to raise BeforeCalculateImmediate event.
        /// </summary>
        protected internal virtual void OnBeforeCalculateImmediate(object sender, OnCalculateImmediateEventArgs e)
        {
            if (this.beforeCalculateImmediateHandler != null)
            {
                // Raised only after the handle is created. Handlers may change e before the
                // calculator reads it back.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                beforeCalculateImmediateHandler(this, e);
            }
        }

        #endregion //OnBeforeCalculateImmediate

        #region OnAfterCalculateImmediate

        /// <summary>
        /// This method is called (from Calculator_AfterCalculateImmediate event handler)
        /// in order to raise AfterCalculateImmediate event.
        /// </summary>
        protected internal virtual void OnAfterCalculateImmediate(object sender, EventArgs e)
        {
            if (this.afterCalculateImmediateHandler != null)
            {
                // Raised only after the handle is created. The inner sender is replaced by this
                // control.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                this.afterCalculateImmediateHandler(this, e);
            }
        }

        #endregion //OnAfterCalculateImmediate

        #region OnBeforeActionButtonPressed

        /// <summary>
        /// This method is called (from Calculator_BeforeActionButtonPressed event handler)
        /// in order to raise BeforeActionButtonPressed event.
        /// </summary>
        protected internal virtual void OnBeforeActionButtonPressed(object sender, OnCalculateImmediateEventArgs e)
        {
            if (this.beforeActionButtonPressedHandler != null)
            {
                // BeforeActionButtonPressed shares the immediate-calculation argument and delegate
                // types. It is suppressed before the handle is created.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                beforeActionButtonPressedHandler(this, e);
            }
        }

        #endregion //OnBeforeActionButtonPressed

        #region OnAfterActionButtonPressed

        /// <summary>
        /// This method is called (from Calculator_AfterActionButtonPressed event handler)
        /// in order to raise AfterActionButtonPressed event.
        /// </summary>
        protected internal virtual void OnAfterActionButtonPressed(object sender, EventArgs e)
        {
            if (this.afterActionButtonPressedHandler != null)
            {
                // Raised only after the handle is created. The inner sender is replaced by this
                // control.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                this.afterActionButtonPressedHandler(this, e);
            }
        }

        #endregion //OnAfterActionButtonPressed

        #region OnDefaultCalculationFail

        /// <summary>
        /// This method is called (from Calculator_DefaultCalculationFail event handler)
        /// in order to raise DefaultCalculationFail event.
        /// </summary>
        protected internal virtual void OnDefaultCalculationFail(object sender, OnDefaultCalculationFailEventArgs e)
        {
            if (this.defaultCalculationFailHandler != null)
            {
                // Raised only after the handle is created. A null e throws only when a handler is
                // attached.
                if (!this.Created)
                    return;

                if (null == e)
                    throw new ArgumentNullException(SR.GetString("LE_V2_Exception_9"), SR.GetString("LE_V2_Exception_10"));

                defaultCalculationFailHandler(this, e);
            }
        }

        #endregion //OnDefaultCalculationFail

		#region OnAfterButtonClicked

		/// <summary>
		/// Called after a calculator button is clicked.
		/// </summary>
		protected internal virtual void OnAfterButtonClicked( CalculatorButtonEventArgs e )
		{
			// This method has no Created check and no null check on e. The event is raised
			// whenever a handler is attached.
			if ( null != this.afterButtonClickedHandler )
				this.afterButtonClickedHandler( this, e );
		}

		#endregion // OnAfterButtonClicked

		#endregion // Events
		#region CalcDropDownHost

        internal CalcDropDownHost CalcDropDownHost
		{
			get
			{
				if ( null == this.calcDropDownHostValue )
					this.calcDropDownHostValue = new CalcDropDownHost( this );

                this.calcDropDownHostValue.Size = this.dropDownSize;

				return this.calcDropDownHostValue;
			}
		}

		#endregion // CalcDropDownHost

		#region UIElement
		/// <summary>
		/// Returns a reference to the UIElement.
		/// </summary>            
		[LocalizedDescription("LD_UltraTextEditor_P_UIElement")]
		[LocalizedCategory("LC_Misc")]
		[Browsable(false)] 
		public Infragistics.Win.UIElement UIElement
		{
			get
			{
				return this.ControlUIElement;
			}
		}
		#endregion

		#region AutoCloseUpOnEquals
		/// <summary>
		/// Indicates wheather the dropdown calculator closes when the user presses the equals button.
		/// </summary>
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_AutoCloseUpOnEquals")]
		[LocalizedCategory("LC_Behavior")]
		public bool AutoCloseUpOnEquals
		{
			get
			{
				return this.autoCloseUpOnEquals;
			}
			set
			{
				this.autoCloseUpOnEquals = value;
			}
		}
		#endregion
		
		#region CalculatorDropDownStyle

        /// <summary>
		/// A value of CalculatorDropDownStyle controlling the behavior of the editor's drop down
		/// as it relates to the editor's currently displayed value.
		/// </summary>
		[LocalizedDescription("LDR_UltraCalculator_P_CaclulatorDropDownStyle")]
		[LocalizedCategory("LC_Appearance")]
		public Infragistics.Win.UltraWinEditors.UltraWinCalc.CalculatorDropDownStyle CalculatorDropDownStyle
		{
			get
			{
                return this.calculatorDropDownStyle;
			}
			set
			{
				this.calculatorDropDownStyle = value;
			}
		}
		#endregion // CalculatorDropDownStyle

		#region CaclulatorDropDownStyle

		/// <summary>
        /// A value of CalculatorDropDownStyle controlling the behavior of the editor's drop down
        /// as it relates to the editor's currently displayed value.
		/// </summary>
		[LocalizedDescription("LDR_UltraCalculator_P_CaclulatorDropDownStyle")]
		[LocalizedCategory("LC_Appearance")]
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Infragistics.Win.UltraWinEditors.UltraWinCalc.CaclulatorDropDownStyle CaclulatorDropDownStyle
		{
			get
			{
                // Only ResetToZero maps to ResetToZero. Every other CalculatorDropDownStyle value
                // reads back as KeepCurrentValue through this older property.
                if (CalculatorDropDownStyle.ResetToZero == this.calculatorDropDownStyle)
					return CaclulatorDropDownStyle.ResetToZero;
				else
					return CaclulatorDropDownStyle.KeepCurrentValue;
			}
			set
			{
                // Any value other than ResetToZero is stored as KeepCurrentValue, so both property
                // names always share the single calculatorDropDownStyle field.
                if (CaclulatorDropDownStyle.ResetToZero == value)
                    this.calculatorDropDownStyle = CalculatorDropDownStyle.ResetToZero;
				else
                    this.calculatorDropDownStyle = CalculatorDropDownStyle.KeepCurrentValue;
			}
		}
		#endregion // CaclulatorDropDownStyle

		#region Buttons

		/// <summary>
		/// Gets the CalculatorButtons that are in contained in the CalculatorButtonCollection. 
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[ LocalizedDescription("LDR_UltraCalculatorDropDown_P_Buttons") ]
		[Editor( typeof(System.Drawing.Design.UITypeEditor), typeof(System.Drawing.Design.UITypeEditor) )]		
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Content ) ]
		public CalculatorButtonCollection Buttons
		{
			get
			{
				// The collection belongs to the inner calculator. Reading it creates the host, and
				// designer serialization writes its contents through this property.
				return this.CalcDropDownHost.UltraCalculator.Buttons;
			}
		}

		#endregion // Buttons

		#region AutoDetectDecimalSymbol

		/// <summary>
		/// Indicates whether the UltraCalculator will use the decimal symbol determined by the currently applied culture.
		/// </summary>
		[LocalizedDescription("LD_UltraCalculator_P_AutoDetectDecimalSymbol")]
		[LocalizedCategory("LC_Behavior")]
		public bool AutoDetectDecimalSymbol
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.AutoDetectDecimalSymbol;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.AutoDetectDecimalSymbol = value;
			}
		}

		/// <summary>
		/// Determines if the calculator should serialize the AutoDetectDecimalSymbol
		/// property.
		/// </summary>
		/// <returns>Returns true if the AutoDetectDecimalSymbol property of the calculator does not equal the default.
		/// False if it does.
		/// </returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeAutoDetectDecimalSymbol( )
		{
			// The serialization decision belongs to the inner calculator, so the control and the
			// calculator agree on what the default is.
			return CalcDropDownHost.UltraCalculator.ShouldSerializeAutoDetectDecimalSymbol();
		}

		/// <summary>
		/// Resets the AutoDetectDecimalSymbol property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAutoDetectDecimalSymbol()
		{
			CalcDropDownHost.UltraCalculator.ResetAutoDetectDecimalSymbol();
		}
		#endregion // AutoDetectDecimalSymbol
        
		#region AutoDetectGroupSymbol

		/// <summary>
		/// Indicates whether the UltraCalculator will use the group symbol determined by the currently applied culture.
		/// </summary>
		[LocalizedDescription("LD_UltraCalculator_P_AutoDetectGroupSymbol")]
		[LocalizedCategory("LC_Behavior")]
		public bool AutoDetectGroupSymbol
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.AutoDetectGroupSymbol;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.AutoDetectGroupSymbol = value;
			}
		}

		/// <summary>
		/// Determines if the calculator should serialize the AutoDetectGroupSymbol property.
		/// </summary>
		/// <returns>Returns true if the AutoDetectGroupSymbol property of the calculator does not equal the default.
		/// False if it does.
		/// </returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeAutoDetectGroupSymbol( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeAutoDetectGroupSymbol();
		}
		#endregion // AutoDetectGroupSymbol

		#region CalculatorDropDownStyle
		
		/// <summary>
		/// Determines if the calculator should serialize the CalculatorDropDownStyle property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		public bool ShouldSerializeCaclulatorDropDownStyle( )
		{
			// The older, hidden name forwards here so that both spellings give the same
			// serialization answer. The value is written only once, under the browsable name.
			return ShouldSerializeCalculatorDropDownStyle();
		}

		/// <summary>
		/// Resets the CalculatorDropDownStyle property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		public void ResetCaclulatorDropDownStyle()
		{
            ResetCalculatorDropDownStyle();
		}

		#endregion // CalculatorDropDownStyle

		#region CalculatorDropDownStyle

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorDropDownStyle property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorDropDownStyle()
		{
			// This reads through the older property, so any style other than ResetToZero counts as
			// non-default. ResetToZero matches defaultCalculatorDropDownStyle.
			return CaclulatorDropDownStyle.ResetToZero != this.CaclulatorDropDownStyle ? true : false;
		}

		/// <summary>
		/// Resets the CalculatorDropDownStyle property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorDropDownStyle()
		{
			// Setting ResetToZero through the older property stores
			// CalculatorDropDownStyle.ResetToZero in the shared field.
			this.CaclulatorDropDownStyle = CaclulatorDropDownStyle.ResetToZero;
		}

		#endregion // CalculatorDropDownStyle
		
		#region AutoCloseUpOnEquals

		/// <summary>
		/// Resets the AutoCloseUpOnEquals back to it's default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAutoCloseUpOnEquals()
		{
			// False matches the initial value of autoCloseUpOnEquals. The setter only stores the
			// flag; closing on equals is handled elsewhere.
			this.AutoCloseUpOnEquals = false;
		}
		#endregion // AutoCloseUpOnEquals

		#region AutoDetectGroupSymbol

		/// <summary>
		/// Resets the AutoDetectGroupSymbol back to it's default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAutoDetectGroupSymbol()
		{
			CalcDropDownHost.UltraCalculator.ResetAutoDetectGroupSymbol();
		}
		#endregion // AutoDetectGroupSymbol
		
		#region CalculatorMemoryText

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorMemoryText property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorMemoryDisplayText( )
		{
			// The inner calculator decides whether MemoryDisplayText differs from its default.
			return CalcDropDownHost.UltraCalculator.ShouldSerializeMemoryDisplayText();
		}

		/// <summary>
		/// Resets the CalculatorMemoryDisplayText property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorMemoryDisplayText()
		{
			CalcDropDownHost.UltraCalculator.ResetMemoryDisplayText();
		}

		/// <summary>
		/// String to be used to show the contents of memory.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LDR_UltraCalculatorDropDown_P_CalculatorMemoryText")]
		public string CalculatorMemoryDisplayText
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.MemoryDisplayText ;
			}
			set
			{
				// The value is stored on the inner calculator. Per the property's description,
				// null makes the calculator use the culture's memory text.
				this.CalcDropDownHost.UltraCalculator.MemoryDisplayText = value;
			}
		}
		#endregion // CalculatorMemoryDisplayText

		#region CalculatorShowCustomButtons
		/// <summary>
		/// Determines if the calculator should serialize the CalculatorShowCustomButtons property.
		/// </summary>
		public bool ShouldSerializeCalculatorShowCustomButtons( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeShowCustomButtons();
		}

		/// <summary>
		/// Resets the CalculatorShowCustomButtons property of the calculator to its default value.
		/// </summary>
		public void ResetCalculatorShowCustomButtons()
		{
			CalcDropDownHost.UltraCalculator.ResetShowCustomButtons();
		}

		/// <summary>
		/// Indicates if the UltraCalculator will show custom buttons.
		/// </summary>			
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LDR_UltraCalculatorDropDown_P_CalculatorShowCustomButtons")]
		public bool CalculatorShowCustomButtons
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.ShowCustomButtons;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.ShowCustomButtons = value;
			}
		}
		#endregion // CalculatorShowCustomButtons
		
		#region CalculatorAppearance

		/// <summary>
		/// Returns a reference to an  instance of AppearanceBase through which the display area's
		/// UI can be customized.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_CalculatorAppearance")]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public Infragistics.Win.AppearanceBase CalculatorAppearance
		{
			get
			{
				// The calculator's own appearance object is returned, so changes made through the
				// returned reference apply to the calculator directly.
				return this.CalcDropDownHost.UltraCalculator.Appearance;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.Appearance = value;
			}
		}
		#endregion // CalculatorAppearance

		#region CalculatorButtonHotTrackingAppearance

		/// <summary>
		/// Returns a reference to an AppearanceBase through which 
		/// the UI for any button when hot tracking can be customized.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
        [LocalizedDescription("LD_UltraCalculatorDropDown_P_CalculatorButtonHotTrackingAppearance")]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public Infragistics.Win.AppearanceBase CalculatorButtonHotTrackingAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.ButtonHotTrackingAppearance;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.ButtonHotTrackingAppearance = value;
			}
		}
		#endregion // CalculatorButtonHotTrackingAppearance

		#region CalculatorButtonAppearance

		/// <summary>
		/// Returns a reference to an AppearanceBase through which
		/// the UI for the calculator's buttons can be customized.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_CalculatorButtonAppearance")]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public Infragistics.Win.AppearanceBase CalculatorButtonAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.ButtonAppearance;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.ButtonAppearance = value;
			}
		}
		#endregion // CalculatorButtonAppearance

		#region CalculatorEditAppearance

		/// <summary>
		/// Returns a reference to an AppearanceBase through which the UI for the calculator display
		/// can be changed.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_CalculatorEditAppearance")]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public Infragistics.Win.AppearanceBase CalculatorEditAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.EditAppearance;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.EditAppearance = value;
			}
		}
		#endregion // CalculatorEditAppearance
	
		#region HasCalculatorButtonHotTrackingAppearance

		/// <summary>
		/// Determines if there is an appearance assigned to the 
		/// CalculatorButtonHotTrackingAppearance property.
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[ Browsable( false ) ]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal bool HasCalculatorButtonHotTrackingAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.HasButtonHotTrackingAppearance;
			}
		}
		#endregion // HasCalculatorButtonHotTrackingAppearance

		#region HasCalculatorButtonAppearance

		/// <summary>
		/// Determines if there is an appearance assigned to the 
		/// CalculatorButtonAppearance property.
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[ Browsable( false )]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal bool HasCalculatorButtonAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.HasButtonAppearance;
			}
		}
		#endregion // HasCalculatorButtonAppearance
		
		#region HasCalculatorAppearance

		/// <summary>
		/// Determines if there is an appearance assigned to the 
		/// CalculatorAppearance property.
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[ Browsable( false )]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal bool HasCalculatorAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.HasAppearance;
			}
		}
		#endregion // HasCalculatorAppearance

		#region  HasCalculatorEditAppearance

		/// <summary>
		/// Determines if there is an appearance assigned to the 
		/// CalculatorEditAppearance property.
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden)]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[ Browsable( false )]
		internal bool HasCalculatorEditAppearance
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.HasEditAppearance;
			}
		}
		#endregion // HasCalculatorEditAppearance

		#region ShouldSerializeCalculatorButtonAppearance()

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorButtonAppearance property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorButtonAppearance( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeButtonAppearance();
		}

		#endregion // ShouldSerializeCalculatorButtonAppearance()
		
		#region ShouldSerializeCalculatorButtonHotTrackingAppearance()

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorButtonHotTrackingAppearance property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorButtonHotTrackingAppearance( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeButtonHotTrackingAppearance();
		}

		#endregion // ShouldSerializeCalculatorButtonHotTrackingAppearance()
		
		#region ShouldSerializeCalculatorAppearance()

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorAppearance property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorAppearance( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeAppearance();
		}

		#endregion // ShouldSerializeCalculatorAppearance()
		
		#region ShouldSerializeCalculatorEditAppearance()

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorEditAppearance property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeCalculatorEditAppearance( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeEditAppearance();
		}

		#endregion // ShouldSerializeCalculatorEditAppearance()
		
		#region ResetCalculatorAppearance()

		/// <summary>
		/// Resets the CalculatorAppearance property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorAppearance()
		{
			CalcDropDownHost.UltraCalculator.ResetAppearance();
		}

		#endregion // ResetCalculatorAppearance()
		
		#region ResetCalculatorButtonAppearance()

		/// <summary>
		/// Resets the CalculatorButtonAppearance property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorButtonAppearance()
		{
			CalcDropDownHost.UltraCalculator.ResetButtonAppearance();
		}

		#endregion // ResetCalculatorButtonAppearance()
		
		#region ResetCalculatorButtonHotTrackingAppearance()

		/// <summary>
		/// Resets the CalculatorButtonHotTrackingAppearance property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorButtonHotTrackingAppearance()
		{
			CalcDropDownHost.UltraCalculator.ResetButtonHotTrackingAppearance();
		}

		#endregion // ResetCalculatorButtonHotTrackingAppearance()
		
		#region ResetCalculatorEditAppearance()

		/// <summary>
		/// Resets the CalculatorEditAppearance property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCalculatorEditAppearance()
		{
			CalcDropDownHost.UltraCalculator.ResetEditAppearance();
		}
		#endregion // ResetCalculatorEditAppearance()

		#region CalculatorShowMemoryButtons

		/// <summary>
		/// Indicates if the UltraCalculator will show memory buttons.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LDR_UltraCalculatorDropDown_P_CalculatorShowMemoryButtons")]
		public bool CalculatorShowMemoryButtons
		{
			get
			{
				return this.CalcDropDownHost.UltraCalculator.ShowMemoryButtons;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.ShowMemoryButtons = value;
			}
		}

		#endregion

		#region ShouldSerializeCalculatorShowMemoryButtons()

		/// <summary>
		/// Determines if the calculator should serialize the CalculatorShowMemoryButtons property.
		/// </summary>
		public bool ShouldSerializeCalculatorShowMemoryButtons( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeShowMemoryButtons();
		}

		#endregion // ShouldSerializeCalculatorShowMemoryButtons()

		#region ResetCalculatorShowMemoryButtons()

		/// <summary>
		/// Resets the CalculatorShowMemoryButtons property of the calculator to its default value.
		/// </summary>
		public void ResetCalculatorShowMemoryButtons()
		{
			CalcDropDownHost.UltraCalculator.ResetShowMemoryButtons();
		}
		
		#endregion // ResetCalculatorShowMemoryButtons()

		#region DecimalSymbol

        /// <summary>
		/// Resets the DecimalSymbol property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetDecimalSymbol()
		{
			CalcDropDownHost.UltraCalculator.ResetDecimalSymbol();
		}

        /// <summary>
		/// Determines if the calculator should serialize the DecimalSymbol property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeDecimalSymbol( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeDecimalSymbol();
		}

		/// <summary>
		/// Gets or sets the character that will be used for the decimal symbol when the UltraCalculator is 
		/// manipulating numbers. This value will only be used if the control's AutoDetectDecimalSymbol property 
		/// is set to false.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LDR_UltraCalculator_P_DecimalSymbol")]
		public string DecimalSymbol
		{
			get
			{
				return CalcDropDownHost.UltraCalculator.DecimalSymbol;
			}
			set
			{
				// Can't set decimal symbol if auto detect decimal symbol is true
				// 
				if ( this.AutoDetectDecimalSymbol && DesignMode && !this.isInitializing )
				{
					throw new Exception( SR.GetString("LE_UltraCalculator_Exception_DecimalSymbol") );
				}
				this.CalcDropDownHost.UltraCalculator.DecimalSymbol = value;
			}
		}

		#endregion // DecimalSymbol

		#region DigitGrouping

		/// <summary>
		/// Resets the DigitGrouping property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetDigitGrouping()
		{
			CalcDropDownHost.UltraCalculator.ResetDigitGrouping();
		}

		/// <summary>
		/// Determines if the calculator should serialize the DigitGrouping property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeDigitGrouping( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeDigitGrouping();
		}

		/// <summary>
		/// Indicates if the UltraCalculator will use digit grouping when it is manipulating
		/// numbers. This means that the UltraCalculator will display the digits before the decimal point
		/// in groups separated  by a delimiter such as thousands, millions, and so forth.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LDR_UltraCalculator_P_DigitGrouping")]
		public bool DigitGrouping
		{
			get
			{
				return CalcDropDownHost.UltraCalculator.DigitGrouping;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.DigitGrouping = value;
			}
		}
		#endregion // DigitGrouping

		#region DropDownSize

		/// <summary>
		/// Determines if the calculator should serialize the DropDownSize property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeDropDownSize( )
		{
            // Both width and height must match the 213 x 248 default to skip serialization. For
            // example, 213 x 300 differs in height only and is still written out.
            if ((this.DropDownSize.Height == this.defaultDropDownSize.Height)
                && (this.DropDownSize.Width == this.defaultDropDownSize.Width))
                return false;
            else
                return true;
		}

		/// <summary>
		/// The size based on client area that will be used to present the calculator.
		/// </summary>
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_DropDownSize")]
		[LocalizedCategory("LC_Behavior")]
		public System.Drawing.Size DropDownSize
		{
			get
			{
				return this.dropDownSize;
			}
			set
			{
                // This only records the size. The host picks it up on its next access through
                // CalcDropDownHost, which reapplies it every time.
                this.dropDownSize = value;
			}
		}
		
		/// <summary>
		/// Resets the DropDownSize property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetDropDownSize()
		{
			// This goes through the property setter, so the host receives the default size on its
			// next access to CalcDropDownHost.
			this.DropDownSize = defaultDropDownSize;
		}

		#endregion // DropDownSize

		#region GroupSize

		/// <summary>
		/// Resets the GroupSize property of the calculator.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetGroupSize()
		{
			CalcDropDownHost.UltraCalculator.ResetGroupSize();
		}

		/// <summary>
		/// Determines if the calculator should serialize the GroupSize property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeGroupSize( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeGroupSize();
		}

		/// <summary>
		/// Gets or sets the number of digits that make up a group of digits. For example, the U.S. system has
		/// a GroupSize value of 3. This value determines how many digits will be grouped together.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraCalculatorDropDown_P_GroupSize")]
		public int GroupSize
		{
			get
			{
				return CalcDropDownHost.UltraCalculator.GroupSize;
			}
			set
			{
				this.CalcDropDownHost.UltraCalculator.GroupSize = value;
			}
		}

		#endregion // GroupSize

		#region GroupSymbol

		/// <summary>
		/// Resets the GroupSymbol property of the calculator to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetGroupSymbol()
		{
			CalcDropDownHost.UltraCalculator.ResetGroupSymbol();
		}

		/// <summary>
		/// Determines if the calculator should serialize the GroupSymbol property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeGroupSymbol( )
		{
			return CalcDropDownHost.UltraCalculator.ShouldSerializeGroupSymbol();
		}

		/// <summary>
		/// Gets or sets the character that will be used for the group symbol when the UltraCalculator is manipulating
		/// numbers. This value will only be used if the control's AutoDetectGroupSymbol property is set to false.
		/// </summary>
		[LocalizedDescription("LDR_UltraCalculator_P_DecimalSymbol")]
		[LocalizedCategory("LC_Appearance")]
		public string GroupSymbol
		{
			get
			{
				return CalcDropDownHost.UltraCalculator.GroupSymbol;
			}
			set
			{
				// Can't set group symbol if auto detect group symbol is true
				// 
				if ( this.AutoDetectGroupSymbol && DesignMode && !this.isInitializing )
				{
					throw new Exception( SR.GetString("LE_UltraCalculator_Exception_GroupSymbol") );
				}
				this.CalcDropDownHost.UltraCalculator.GroupSymbol = value;
			}
		}

		#endregion // GroupSymbol
		
		#region Editor

		/// <summary>
		/// Retrieves a reference to the current editor instance if one is assigned.
		/// </summary>
		[ Browsable(false)]
		[ DesignerSerializationVisibility (DesignerSerializationVisibility.Hidden) ]
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public override Infragistics.Win.EmbeddableEditorBase Editor
		{
			get
			{
				// This returns the editor supplied by the base class, which comes from one of the
				// CreateEditorWithText overrides below.
				return this.ProvidedEditor;
			}
		}
		#endregion // Editor
		
		#region CreateEditorWithText
		/// <summary>
		/// Instantiation routine for editor with text instance
		/// </summary>
		protected override Infragistics.Win.EditorWithText CreateEditorWithText()
		{
			// Standalone editor. The calculator dropdown editor is tied back to this control.
			return new CalcDropDownEditor(this);
		}
		#endregion // CreateEditorWithText

		#region CreateEditorWithText(Infragistics.Win.EmbeddableEditorOwnerBase owner)
		/// <summary>
		/// Instantiation routine for editor with text instance using the specified owner
		/// </summary>
		protected override Infragistics.Win.EditorWithText CreateEditorWithText(Infragistics.Win.EmbeddableEditorOwnerBase owner)
		{
			// Editor for an external owner, for example when embedded elsewhere. It still refers
			// back to this control for calculator settings.
			return new CalcDropDownEditor(owner, this);
		}
		#endregion // CreateEditorWithText

        #region CalculatorDisplayValue

		/// <summary>
		/// Retrieves the current value in CalculatorEdit
		/// </summary>
        [LocalizedDescription("LDR_UltraCalculatorDropDown_P_CalculatorDisplayValue")]
        [LocalizedCategory("LC_Appearance")]
		[ Browsable ( false ) ]
		public decimal CalculatorDisplayValue 
		{ 
			// The value is read straight from the calculator and can differ from the editor's
			// Value until CloseUp(false) copies it across.
			get { return this.CalcDropDownHost.UltraCalculator.DisplayValue; } 
		} 
		#endregion // CalculatorDisplayValue 
		#endregion InfragisticsGeneratedProperties
		#region InfragisticsGeneratedMethods
		#region CloseUp(bool)

		/// <summary>
		/// Overloaded routine that supports passage fo a boolean indicating whether the
		/// current condition of either the dropdown list, or the editor is to be used
		/// instead of the previous state.
		/// </summary>
		/// <param name="cancel">True means that the editor is to be updated to reflect the
		/// current dropdown conditions</param>
		public void CloseUp( bool cancel )
		{
            // With cancel false, the calculator's DisplayValue is copied into the editor's Value
            // before closing, so the editor shows the computed result. With cancel true, the
            // editor keeps its previous value. Either way the dropdown closes.
            if (!cancel)
                ((Infragistics.Win.EmbeddableEditorBase)this.ControlEditor).Value =
                    this.CalcDropDownHost.UltraCalculator.DisplayValue;

            ((Infragistics.Win.EmbeddableEditorBase)this.ControlEditor).CloseUp();
		}
		#endregion CloseUp(bool)

		#region PushButton(string)

		/// <summary>
		/// Accessor routine for simulating the pushing of a button
		/// </summary>
		/// <param name="key">
		/// Key for button being pushed.  The following button keys can be used for this method
		///		Key		UIElement
		///		'0'		CalculatorNumberButton 
		///		'1'		CalculatorNumberButton 
		///		'2'		CalculatorNumberButton 
		///		'3'		CalculatorNumberButton 
		///		'4'		CalculatorNumberButton 
		///		'5'		CalculatorNumberButton 
		///		'6'		CalculatorNumberButton 
		///		'7'		CalculatorNumberButton 
		///		'8'		CalculatorNumberButton 
		///		'9'		CalculatorNumberButton 
		///		'.'		CalculatorNumberButton 
		///		"Clear"	ClearButton
		///		"CE"	ClearEntryButton
		///		"Back"	BackspaceButton
		///		'+'		AddButton
		///		'-'		SubtractButton
		///		'*'		MultiplyButton
		///		'/'		DivideButton
		///		'^'		PowerButton
		///		"Root"	RootButton
		///		"Equals" EqualsButton
		///		"MS"	MemoryStoreButton
		///		"MR"	MemoryRecallButton
		///		"MC"	MemoryClearButton
		///		"M+"	MemoryAddButton
		///		"+/-"	NegateButton
		///		'('		LeftBracketButton
		///		")"		RightBracketButton
		///	
		/// </param>
		public void PushButton(	string key )
		{
			// Keys not in the list above are handled by the inner calculator. This method passes
			// the key through unchanged.
			this.CalcDropDownHost.UltraCalculator.PushButton( key );
		}
		#endregion PushButton(string)

		#region Calculator specific members

		#region IsDroppedDown

		/// <summary>
		/// Routine determines whether the dropdown calculator is currently dropped down on the screen
		/// </summary>
		/// <returns>If the dropdown control is dropped down, true is returned; otherwise false is returned</returns>
		[Browsable(false)]
		public bool IsDroppedDown
		{
			get
			{
				// This reads the state from the control's own editor, not from the calculator
				// host.
				return this.ControlEditor.IsDroppedDown;
			}
		}
		#endregion IsDroppedDown

		#region Clear

		/// <summary>
		/// Resets the dropdown control to its initial state
		/// </summary>
		public void CalculatorClear()
		{
			// Clear works on the calculator only. The editor's Value is unchanged until
			// CloseUp(false).
			this.CalcDropDownHost.UltraCalculator.Clear();
		}
		#endregion	//Reset

		#region ClearEntry

		/// <summary>
		/// Clears the value currently visible in the calculator
		/// </summary>
		public void CalculatorClearEntry()
		{
			this.CalcDropDownHost.UltraCalculator.ClearEntry();
		}
		#endregion //ClearEntry

		#region CalculatorBackspace

		/// <summary>
		/// Calculator specific backspace routine
		/// </summary>
		public void CalculatorBackspace()
		{
			this.CalcDropDownHost.UltraCalculator.BackSpace();
		}
		#endregion //Backspace
		
		#region CalculatorMemoryAdd()

		/// <summary>
		/// Adds the current value in the display to memory
		/// </summary>
		public void CalculatorMemoryAdd()
		{
			// This uses the current display value. The overload below takes an explicit number
			// instead.
			this.CalcDropDownHost.UltraCalculator.MemoryAdd();
		}
		#endregion //MemoryAdd()

		#region CalculatorMemoryAdd(System.Decimal)

		/// <summary>
		/// Adds the passed parameter to the current value in memory
		/// </summary>
		/// <param name="number">Value to be added to memory</param>
		public void CalculatorMemoryAdd( System.Decimal number )
		{
			this.CalcDropDownHost.UltraCalculator.MemoryAdd( number );
		}
		#endregion //MemoryAdd(System.Decimal)

		#region CalculatorMemoryRecall()

		/// <summary>
		/// Pulls the current value out of memory
		/// </summary>
		public void CalculatorMemoryRecall()
		{
			this.CalcDropDownHost.UltraCalculator.MemoryRecall();
		}
		#endregion //MemoryRecall()
		
		#region CalculatorMemoryStore()

		/// <summary>
		/// Stores the current value in the calculator in memory
		/// </summary>
		public void CalculatorMemoryStore()
		{
			this.CalcDropDownHost.UltraCalculator.MemoryStore();
		}
		#endregion //MemoryStore()
		
		#region CalculatorMemoryStore(System.Decimal)

		/// <summary>
		/// Stores the passed parameter into memory
		/// </summary>
		/// <param name="number">Value to be stored in memory</param>
		public void CalculatorMemoryStore( System.Decimal number )
		{
			this.CalcDropDownHost.UltraCalculator.MemoryStore( number );
		}
		#endregion //MemoryStore(System.Decimal)

		#region CalculatorMemoryClear()

		/// <summary>
		/// Clears the current value in memory
		/// </summary>
		public void CalculatorMemoryClear()
		{
			this.CalcDropDownHost.UltraCalculator.MemoryClear();
		}
		#endregion //MemoryClear()

		#endregion Calculator specific members
		#endregion InfragisticsGeneratedMethods
		#region InfragisticsGeneratedOverrides

		/// <summary>
		/// Overridden. Raises BeforeDropDown event.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="args"></param>
		protected override void OnBeforeDropDown( object sender, System.ComponentModel.CancelEventArgs args )
		{
			if ( null != this.CalcDropDownHost )
			{
				// The theme setting is copied to the host and to its dropdown control before the
				// base class raises BeforeDropDown. This way the calculator is shown with the
				// control's current SupportThemes value, even if it changed since the last
				// drop-down.
				this.CalcDropDownHost.SupportThemes = this.SupportThemes;

				if ( null != this.CalcDropDownHost.UltraCalculatorDropDown )
					this.CalcDropDownHost.UltraCalculatorDropDown.SupportThemes = this.SupportThemes;
			}

			// The base call comes last, so BeforeDropDown handlers, including any that cancel via
			// args, see the host already updated.
			base.OnBeforeDropDown( sender, args );
		}
		#region CreateOwner
		/// <summary>
		/// Returns reference to the owner object instance
		/// </summary>
		protected override Infragistics.Win.EmbeddableEditorOwnerBase CreateOwner()
		{
			// The owner object gives embedded editors access to this control's settings.
			return new UltraCalculatorDropDownOwnerInfo(this);
		}
		#endregion CreateOwner

        #region Methods

		#region OnBeginInit()
		/// <summary>
		/// Method called BeginInit() is invoked on the control.
		/// </summary>
		protected override void OnBeginInit()
		{
			// The calculator is put into initialization before the base class. Its settings are
			// assigned during initialization through the forwarding properties, and it should
			// defer processing them until EndInit.
			System.ComponentModel.ISupportInitialize ci = CalcDropDownHost.UltraCalculator as System.ComponentModel.ISupportInitialize;
			if ( null != ci )
				ci.BeginInit( );

			// The base class initialization starts after the calculator's, mirroring the reverse
			// order in OnEndInit.
			base.OnBeginInit();
		}
		#endregion OnBeginInit()

		#region OnEndInit()
		/// <summary>
		/// Method called EndInit() is invoked on the control.
		/// </summary>
		protected override void OnEndInit()
		{
			// The calculator finishes initialization before the base class ends its own. By the
			// time base EndInit runs, the calculator's deserialized settings are already applied.
			System.ComponentModel.ISupportInitialize ci = CalcDropDownHost.UltraCalculator as System.ComponentModel.ISupportInitialize;
			if ( null != ci )
				ci.EndInit( );
			
			base.OnEndInit();
		} 
		#endregion OnEndInit()

		#region Dispose
		/// <summary>
		/// Overridden. Cleans up any resources used.
		/// </summary>
		/// <param name="disposing">True to release both managed and unmanaged resources;
		/// false to release only unmanaged resources.</param>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
                // The field is checked instead of the CalcDropDownHost property, because the
                // property would create a new host just to dispose it.
                if ( null != this.calcDropDownHostValue )
				{
					this.calcDropDownHostValue.Dispose( );
					// The field is cleared so that a second Dispose call does not dispose the host
					// again.
					this.calcDropDownHostValue = null;
				}
			}
			// The base class disposes after the host, so the host is released while the control is
			// still intact.
			base.Dispose ( disposing );
		}  
		#endregion Dispose

        #endregion Methods

		#endregion InfragisticsGeneratedOverrides
	}

	#endregion CalculatorDropDown
}
