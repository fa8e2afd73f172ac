using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using Infragistics.Shared;
using System.Collections;
using Infragistics.Win;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// A collection of UltraPreviewPageInfo objects
	/// </summary>
	/// <remarks>
	/// <para class="body">
	/// Contains a collection of UltraPreviewPageInfo. Surfaced by the UltraPrintPreviewControl.GetPreviewPages method.
	/// </para>
	/// </remarks>
	public class UltraPreviewPageInfoCollection : SubObjectsCollectionBase, IEnumerable
    {
        #region Member Variables
        /// <summary>
        /// Both flags start true and stay true for zero or one page. They are only recomputed by
        /// CheckForEqualPageSize.
        /// </summary>
        private bool allPagesHaveSameSize = true;
        private bool allPagesHaveSameMargins = true;
        #endregion Member Variables // Member Variables

        #region Constructor
        internal UltraPreviewPageInfoCollection( )
		{

		}

        #endregion Constructor // Constructor

        #region Indexer


        /// <summary>
		/// Returns a UltraPreviewPageInfo object for the specified document page index location
		/// </summary>
		public UltraPreviewPageInfo this[ int index ]
		{
			get
			{
				return this.GetItem( index ) as UltraPreviewPageInfo;
			}
		}

        #endregion Indexer // Indexer

        #region Properties

        #region AllPagesHaveSameSize
        internal bool AllPagesHaveSameSize
		{
			get
			{
				return this.allPagesHaveSameSize;
			}
		}
        #endregion AllPagesHaveSameSize

        #region AllPagesHaveSameMargins
        internal bool AllPagesHaveSameMargins
		{
			get
			{
				return this.allPagesHaveSameMargins;
			}
		}
        #endregion AllPagesHaveSameMargins

        #endregion Properties // Properties

        #region Methods

        #region Add
        internal UltraPreviewPageInfo Add( int pageNumber, Rectangle marginBounds )
		{
			UltraPreviewPageInfo previewPageInfo = new UltraPreviewPageInfo( pageNumber, marginBounds );

			this.InternalAdd( previewPageInfo );
			
			return previewPageInfo;
		}
        #endregion Add

        #region CheckForEqualPageSize
        internal void CheckForEqualPageSize( )
		{
			// The flags are reset first so a previous run's false values do not persist when pages
			// change.
			this.allPagesHaveSameSize = true;
			this.allPagesHaveSameMargins = true;

			if ( this.Count > 1 )
			{
				// Every page is compared against page 0. For example, sizes 850x1100, 850x1100,
				// 1100x850 clear allPagesHaveSameSize at i=2.
				Size pageSize = this[0].PhysicalSize;
				Rectangle marginBounds = this[ 0 ].MarginBounds;
				

				for ( int i = 1; i < this.Count; ++i )
				{
					// Once a flag is false its check is skipped, and the loop stops when both are
					// false.
					if ( this.allPagesHaveSameSize == true )
					{
						// First, check the size
						//
						if ( pageSize != this[ i ].PhysicalSize )
							this.allPagesHaveSameSize = false;
					}

					if ( this.allPagesHaveSameMargins == true )
					{
						// Then the MarginBounds
						//
						if ( marginBounds != this[ i ].MarginBounds )
							this.allPagesHaveSameMargins = false;
					}

					// leave the loop if the size or margins are not all equal.
					if ( this.allPagesHaveSameSize == false && 
						 this.allPagesHaveSameMargins == false )
						break;
				}
			}
		}

        #endregion CheckForEqualPageSize

        #endregion //Methods

        #region Base Class Overrides

        #region CreateArray

        /// <summary>
        /// Creates and array of UltraPreviewPageInfo.
        /// </summary>
        /// <returns>An array of UltraPreviewPageInfo objects.</returns>
        protected override object[] CreateArray()
		{
			// The array is typed as UltraPreviewPageInfo rather than object, and sized to the
			// current Count.
			UltraPreviewPageInfo[] pPageInfoCollection = 
				new UltraPreviewPageInfo[ this.Count ];

			return pPageInfoCollection;
		}
		#endregion  //CreateArray
 
		#region All

		/// <summary>
		/// Values property
		/// </summary>
		/// <remarks>
		/// <seealso cref="Count"/>
		/// </remarks>
        public override object[] All
        {
            get
            {
                return base.All; 
            }
            // Pages are added only through the internal Add, so assigning the contents is refused,
            // matching IsReadOnly.
            set
            {				
                throw new NotSupportedException( );
            }
        }

		#endregion All

		#region InitialCapacity

		/// <summary>
		/// Returns the initial capacity of the array list
		/// </summary>
		protected override int InitialCapacity
		{
			get
			{
				// This reserves room for 50 pages up front.
				return 50;
			}
		}
		#endregion  //InitialCapacity

		#region IsReadOnly

		/// <summary>
		/// Returns a boolean indicating whether this collection is read only.
		/// </summary>
		public override bool IsReadOnly
		{
			get
			{
				return true;
			}
		}

		#endregion IsReadOnly

		#region OnDispose

		/// <summary>
		/// Called when the collection is being disposed.
		/// </summary>
		protected override void OnDispose()
		{
			// cleanup the items in this collection.
			this.DisposeCollectionItems();

			base.OnDispose();
		}

		#endregion OnDispose

        #endregion Base Class Overrides

        #region IEnumerable

        IEnumerator IEnumerable.GetEnumerator( )
        {
            return new UltraPreviewPageInfoCollectionEnumerator( this );
        }

        #endregion IEnumerable

        #region UltraPreviewPageInfoCollectionEnumerator

        /// <summary>
		/// The enumerator for UltraPreviewPageInfoCollection
		/// </summary>
		public class UltraPreviewPageInfoCollectionEnumerator : DisposableObjectEnumeratorBase
		{
			UltraPreviewPageInfoCollection collection;

			/// <summary>
			/// Constructor. Intialize with an array.
			/// </summary>
			public UltraPreviewPageInfoCollectionEnumerator( UltraPreviewPageInfoCollection collection ):base(collection)
			{
				this.collection = collection;
			}

			/// <summary>
			/// Enumerator property
			/// </summary>
			public UltraPreviewPageInfo Current
			{
				get
				{
					// Returns null if the current item is not an UltraPreviewPageInfo.
					return ( (IEnumerator)this ).Current as UltraPreviewPageInfo;
				}
			}
		}
		#endregion UltraPreviewPageInfoCollectionEnumerator

    }

    #region UltraPrintPreviewController

    /// <summary>
	/// The program interface that controls printing to a UltraPrintPreviewControl.
	/// </summary>
	/// <remarks>
	/// <p class="body">
	/// Stores a list of the UltraPreviewPageInfo generated via the UltraPrintPreviewClass.
	/// The UltraPrintPreviewControl uses the UltraPreviewPageInfo objects in conjunction
	/// with its <see cref="UltraPrintPreviewControl.ZoomFactor"/>,
	/// <see cref="UltraPrintPreviewControl.Columns"/>,
	/// <see cref="UltraPrintPreviewControl.Rows"/>, and
	/// <see cref="UltraPrintPreviewControl.StartPage"/> properties to draw the preview to the screen.
	/// </p>
	/// </remarks>
	internal class UltraPrintPreviewController : PrintController 
    {
		#region Member Variables

		/// <summary>
		/// The built-in preview controller does the actual image capture, and this class wraps it
		/// per print run.
		/// </summary>
		private PreviewPrintController printController;
		private UltraPreviewPageInfoCollection	list;
		private int					pageNumber;
		private PointF				dpi;
        private bool useAntiAlias = false;
        private int maximumPageNumber = 0;
		#endregion Member Variables

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary>
		public UltraPrintPreviewController( )
		{
			
		}

		#endregion //Constructor

		#region Properties

        #region UseAntiAlias

        /// <summary>
        /// Returns/Sets a value indicating if anti-aliasing should be used to draw the preview.
        /// </summary>
        public bool UseAntiAlias
        {
            get
            {
                return useAntiAlias;
            }
            set
            {
                useAntiAlias = value;
            }
        }

		#endregion UseAntiAlias

        #region PreviewPages

        /// <summary>
		/// Returns a collection of UltraPreviewPageInfo.
		/// </summary>
		public UltraPreviewPageInfoCollection PreviewPages
		{
			get
			{
				// Lazy creation lets PreviewPages be read before any print run. OnStartPrint
				// replaces the list with a fresh one.
				if (null == this.list)
                    this.list = new UltraPreviewPageInfoCollection();

				return this.list;
			}
        }

        #endregion PreviewPages

        #region MaximumPageNumber

        /// <summary>
		/// Returns/Sets the maximum number of document pages that will be loaded.
		/// </summary>
		public int MaximumPageNumber
		{
			get
			{
				return this.maximumPageNumber;
			}
			set
			{
				this.maximumPageNumber = value;
			}
		}

        #endregion MaximumPageNumber

        #region Dpi

        /// <summary>
		/// Returns the dpi of the device on which printing took place.
		/// </summary>
		public PointF Dpi
		{
			get
			{
				return this.dpi;
			}
		}
        #endregion Dpi

        #endregion Properties

        #region Methods

        #region SynchronizeLists

        /// <summary>
        /// Each page must already have an entry at the same index in list, or the indexer fails.
        /// Images and sizes are matched to entries by position.
        /// </summary>
        private void SynchronizeLists(PreviewPageInfo[] pageInfo)
		{
			for (int i = 0; i < pageInfo.Length; i++)
			{
				this.list[i].InitializePreviewPageInfo( pageInfo[i].Image, pageInfo[i].PhysicalSize );
			}

			// This runs after all sizes are set, since the comparison reads PhysicalSize.
			this.list.CheckForEqualPageSize( );
		}

		#endregion //SynchronizeLists

        #region OnStartPrint
		/// <exclude />
		public override void OnStartPrint(PrintDocument document, PrintEventArgs e)
		{
			// A new inner controller and a new list per run mean pages from an earlier print are
			// never mixed in.
			this.printController = new PreviewPrintController();
			this.list = new UltraPreviewPageInfoCollection();
			this.pageNumber = 0;
			this.dpi = PointF.Empty;
			this.printController.OnStartPrint( document, e );
		}

        #endregion OnStartPrint

        #region OnEndPage
		/// <exclude />
		public override void OnEndPage(PrintDocument document, PrintPageEventArgs e)
		{
			// Calls arriving outside a start/end pair are ignored.
			if (null == this.printController)
				return;

			this.printController.OnEndPage( document, e );

			// check to see if we've already created the max pages
			if (this.maximumPageNumber > 0 &&
				this.pageNumber >= this.maximumPageNumber )
			{
				// if so tell the print system that we do not want
				// any more pages.
				e.HasMorePages = false;
			}
		}
        #endregion OnEndPage

        #region OnEndPrint
		/// <exclude />
		public override void OnEndPrint(PrintDocument document, PrintEventArgs e)
		{
			if (null == this.printController)
				return;

			this.printController.OnEndPrint( document, e );
			// The preview page images are available only after the inner controller has ended
			// printing, hence this order.
			this.SynchronizeLists( this.printController.GetPreviewPageInfo( ) );
			// Clearing this makes any later OnEndPage or OnEndPrint a no-op until the next
			// OnStartPrint.
			this.printController = null;
		}

		#endregion OnEndPrint
		#endregion Methods

	}

	#endregion //UltraPrintPreviewController

	#region UltraStatusPrintController
	/// <summary>
	/// Wraps another controller and shows a status dialog on its own STA thread. Cancelling that
	/// dialog cancels the print run.
	/// </summary>
	internal class UltraStatusPrintController : PrintController 
    {
        private PrintController		printController;
		private int					pageNumber;
		private string				documentName;
		private UltraStatusPrintDialog dialog;
		private System.Threading.Thread dialogThread;
		/// <summary>
		/// Set only on the dialog thread when the dialog closes, and read by the printing thread
		/// through IsPrintCancelled.
		/// </summary>
		private bool				dialogCancelled;

		// The printCancelled flag is volatile since it is accessed from the thread
		// of the status dialog as well.
		//
		private volatile bool				printCancelled;

		/// <summary>
		/// Guards dialog and dialogThread between the printing thread and the dialog thread.
		/// </summary>
		private object syncObject = new object( );

		private string dialogTitle = null;

		#region UltraStatusPrintController constructor

		public UltraStatusPrintController( PrintController printController ) 
			: this ( printController, null )
		{
		}

		public UltraStatusPrintController( PrintController printController, string dialogTitle )
		{
			if ( null == printController )
				throw new ArgumentNullException( );

			this.printController = printController;
			this.dialogTitle = dialogTitle;
		}
		#endregion //UltraStatusPrintController constructor

		#region Private/Internal Properties
		
		#region IsPrintCancelled
		private bool IsPrintCancelled
		{
			get
			{
				return this.dialogCancelled;
			}
		}
		#endregion //IsPrintCancelled

		#region DialogCenter

		private Point dialogCenter = Point.Empty;
		internal Point DialogCenter
		{
			get
			{
				return dialogCenter;
			}
			set
			{
				dialogCenter = value;
			}
		}
		#endregion //DialogCenter

		#endregion //Private/Internal Properties

		#region Private Methods

		#region CreateBackgroundThread
		private void CreateBackgroundThread( )
		{
			// Without an interactive session no dialog is shown and dialogThread stays null, so
			// StopBackgroundThread only sets the flag.
			if ( !SystemInformation.UserInteractive )
				return;

			lock ( this.syncObject )
			{
				// Set the printCancelled flag to false to indicate that the printing
				// is not cancelled.
				//
				this.printCancelled = false; 

				// Start the background thread that will display the dialog
				//
				this.dialogThread = new System.Threading.Thread(new System.Threading.ThreadStart(this.StartPrintStatusDialog));
				// Windows Forms needs an STA thread for the dialog's message loop.
				this.dialogThread.ApartmentState = System.Threading.ApartmentState.STA;
				this.dialogThread.Start();
			}
		}
		#endregion //CreateBackgroundThread

		#region StopBackgroundThread

		private void StopBackgroundThread( )
		{
			lock ( this.syncObject ) 
			{
				// set the printCancelled flag to true to indicate that
				// painting is done
				this.printCancelled = true;

				if ( null == this.dialogThread )
					return;
			
				Form dlgTmp = this.dialog;

				if ( null != dlgTmp )
				{
					// if the thread owning the status dialog windows handle is the thread
					// which is printing then simply close the form. otherwise we must 
					// ask the thread to close it
					//
					if ( dlgTmp.IsHandleCreated )
					{
						if ( !dlgTmp.Disposing && !dlgTmp.IsDisposed )
							dlgTmp.BeginInvoke( new MethodInvoker( dlgTmp.Close ) );
					}
					else
					{
						dlgTmp.Close( );
					}

					this.dialog = null;
				}

				if ( this.dialogThread.IsAlive )
				{
					// We should join without timing out so the background thread doesn't
					// interact with the new UltraStatusPrintDialog that gets created next time
					// print preview is invoked.
					//
					this.dialogThread.Join( );
				}
				
				// don't need it any more, so null it out
				this.dialogThread = null;
			}
		}
		#endregion //StopBackgroundThread

		#region UpdateBackgroundThreadInfo
		private void UpdateBackgroundThreadInfo( )
		{
			// Lock-free early exit on the volatile flag. The dialog state is re-checked under the
			// lock below.
			if ( this.printCancelled )
				return;

			lock ( this.syncObject ) 
			{
				UltraStatusPrintDialog dlgTmp = this.dialog;

				// BeginInvoke needs a created handle, and Initialize must run on the dialog's own
				// thread.
				if ( null != dlgTmp && dlgTmp.Visible && dlgTmp.IsHandleCreated && !dlgTmp.Disposing && !dlgTmp.IsDisposed )
					dlgTmp.BeginInvoke( new UltraStatusPrintDialog.InitializePrintDialogDelegate( dlgTmp.Initialize ), 
															new object[] { this.pageNumber, this.documentName } );
			}
		}
		#endregion //UpdateBackgroundThreadInfo

		#region StartPrintStatusDialog

		private void StartPrintStatusDialog( ) 
		{
			if ( this.printCancelled )
				return;

			System.Threading.Monitor.Enter( this.syncObject );
			UltraStatusPrintDialog localDialog = null;

			try
			{
				// Checked again after taking the lock because the flag may have been set while
				// waiting.
				if ( !printCancelled )
				{
					Point dlgCenter = this.dialogCenter;

					localDialog = new UltraStatusPrintDialog( );
					localDialog.TopMost = true;
					localDialog.Closed += new EventHandler( OnStatusDialogClosed );

					// If a dialog title is specified use it as the caption of
					// the dialog.
					//
					if ( null != this.dialogTitle )
						localDialog.Text = this.dialogTitle;

					if ( !dlgCenter.IsEmpty )
					{
						localDialog.StartPosition = FormStartPosition.Manual;
						Size dlgSize  = localDialog.Size;
						// The location puts the dialog's center on dlgCenter. For example, center
						// (500,400) with size 300x100 gives location (350,350). An empty point,
						// including (0,0), keeps the CenterScreen start position.
						localDialog.Location = new Point( dlgCenter.X - dlgSize.Width / 2, dlgCenter.Y - dlgSize.Height / 2 );
					}

					localDialog.Visible = true;
					this.dialog = localDialog;
				}
			}
			finally
			{
				// Release the syncObject lock before entering the message loop
				// otherwise we will keep the object locked forever.
				//
				System.Threading.Monitor.Exit( this.syncObject );
			}
			
			// This blocks this thread until the dialog closes, and the dialog is disposed here on
			// the thread that owns it.
			Application.Run( localDialog );
			localDialog.Dispose( );
		}
		#endregion //StartPrintStatusDialog

		#region OnStatusDialogClosed
		private void OnStatusDialogClosed( object sender, EventArgs e )
		{
			Form o = sender as Form;

			o.Closed -= new EventHandler( OnStatusDialogClosed );
			// Clicking Cancel closes the form with DialogResult.Cancel because of the button's
			// DialogResult, which marks the print run cancelled.
			this.dialogCancelled = o.DialogResult == DialogResult.Cancel;
		}
		#endregion //OnStatusDialogClosed

		#endregion //Private Methods

		#region Overriden Methods
		/// <exclude />
		public override void OnStartPrint(System.Drawing.Printing.PrintDocument document, System.Drawing.Printing.PrintEventArgs e)
		{
			base.OnStartPrint (document, e);

			this.pageNumber = 0;
			this.dialogCancelled = false;
			this.printController.OnStartPrint( document, e );

			// The dialog starts only if the inner controller did not cancel the start.
			if ( !e.Cancel )
			{
				this.documentName = document.DocumentName;
				this.CreateBackgroundThread();
			}
		}

        /// <exclude />
		public override System.Drawing.Graphics  OnStartPage(System.Drawing.Printing.PrintDocument document, System.Drawing.Printing.PrintPageEventArgs e)
		{
			// Incremented before the dialog update, so the first page is reported as page 1.
			this.pageNumber ++;
			base.OnStartPage (document, e);

			this.UpdateBackgroundThreadInfo();
			try
			{
				return this.printController.OnStartPage( document, e );
			}
			finally
			{
				// This runs in finally so a cancel from the dialog is applied even if the inner
				// OnStartPage throws.
				if ( this.IsPrintCancelled )
					e.Cancel = true;
			}
		}

        /// <exclude />
		public override void OnEndPage(System.Drawing.Printing.PrintDocument document, System.Drawing.Printing.PrintPageEventArgs e)
		{
			this.printController.OnEndPage( document, e );

			if ( this.IsPrintCancelled )
				e.Cancel = true;

			base.OnEndPage (document, e);
		}

        /// <exclude />
		public override void OnEndPrint(System.Drawing.Printing.PrintDocument document, System.Drawing.Printing.PrintEventArgs e)
		{
			// The inner controller finishes first, then the dialog thread is shut down.
			this.printController.OnEndPrint( document, e );

			if ( this.IsPrintCancelled )
				e.Cancel = true;

			this.StopBackgroundThread();
			base.OnEndPrint (document, e);
		}

		#endregion //Overriden Methods
	}
	#endregion //UltraStatusPrintController

	#region UltraStatusPrintDialog

	internal class UltraStatusPrintDialog : System.Windows.Forms.Form 
    {
		// Delegate used to invoke Initialize on the thread of the dialog.
		//
		internal delegate void InitializePrintDialogDelegate( int pageNumber, string documentName );

		private System.Windows.Forms.Label lblMessage;
		private System.Windows.Forms.Button btnCancel;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		#region UltraStatusPrintDialog constructor

		public UltraStatusPrintDialog()
		{
			//
			// Required for Windows Form Designer support
			//
			this.InitializeComponent();

			//	Force the maximize and minimize buttons to show, then
			//	hide them again and set the border style.
			this.MaximizeBox = true;
			this.MinimizeBox = true;
			this.ControlBox = true;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;

			this.Text = SR.GetString("UltraStatusPrintDialog_Title");
			this.btnCancel.Text = SR.GetString("UltraStatusPrintDialog_Cancel");
			// The label stays empty until the first Initialize call arrives from the printing
			// thread.
			this.lblMessage.Text = ""; 
		}
		#endregion //UltraStatusPrintDialog constructor

		#region Dispose

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion //Dispose

		#region InitializeComponent
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.lblMessage = new System.Windows.Forms.Label();
            this.btnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblMessage
            // 
            this.lblMessage.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(346, 32);
            this.lblMessage.TabIndex = 0;
            this.lblMessage.Text = "label1";
            this.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(128, 40);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(96, 24);
            this.btnCancel.TabIndex = 1;
            this.btnCancel.Text = "&Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // UltraStatusPrintDialog
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(346, 72);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.btnCancel,
                                                                          this.lblMessage});
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "UltraStatusPrintDialog";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "UltraStatusPrintDialog";
            this.ResumeLayout(false);

		}
		#endregion //InitializeComponent

		#region Initialize
		internal void Initialize( int pageNumber, string documentName )
		{
			// A BeginInvoke queued before the form closed can still arrive, so disposed forms are
			// ignored.
			if ( this.IsDisposed || this.Disposing )
				return;

			this.lblMessage.Text = String.Format( SR.GetString("UltraStatusPrintDialog_Label"), pageNumber, documentName );			
		}
		#endregion //Initialize

		#region btnCancel_Click
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}
		#endregion //btnCancel_Click
	}
	#endregion //UltraStatusPrintDialog

    #region PreviewThumbnailKeyActionMapping Class

    /// <summary>
	/// A key action mapping that is specific to a <see cref="UltraPrintPreviewThumbnail"/> control.
	/// </summary>
	/// <remarks>
	/// <seealso cref="UltraPrintPreviewThumbnail.KeyActionMappings"/>
	/// </remarks>
	public class PreviewThumbnailKeyActionMapping : KeyActionMappingBase
	{
		/// <summary>
		/// Constructor
		/// </summary>
		public PreviewThumbnailKeyActionMapping
		(
			System.Windows.Forms.Keys keyCode,
			UltraPrintPreviewThumbnailAction actionCode,
			UltraPrintPreviewThumbnailStates stateDisallowed,
			UltraPrintPreviewThumbnailStates stateRequired,
			SpecialKeys specialKeysDisallowed,
			SpecialKeys specialKeysRequired
		)
			: base(keyCode, actionCode, (long) stateDisallowed, (long) stateRequired, specialKeysDisallowed, specialKeysRequired)
		{
		}

		#region ActionCode

		/// <summary>
		/// Returns or sets a value indicating what action is taken when the <see cref="KeyActionMappingBase.KeyCode"/> 
		/// and <see cref="KeyActionMappingBase.KeyState"/> are detected
		/// </summary>
		public new UltraPrintPreviewThumbnailAction ActionCode
		{
			get
			{
				return (UltraPrintPreviewThumbnailAction) base.ActionCode;
			}
			set
			{
				// Only the action code is validated, and state values are stored as given.
				Infragistics.Win.Misc.Utilities.VerifyIsValidEnum(typeof(UltraPrintPreviewThumbnailAction), (int)value);
				base.ActionCode = value;
			}
		}
		#endregion // ActionCode
		
		#region StateDisallowed

		/// <summary>
		/// Returns or sets the the state the element cannot be in when the action occurs.
		/// </summary>
		public new UltraPrintPreviewThumbnailStates StateDisallowed
		{
			get
			{
				return (UltraPrintPreviewThumbnailStates) base.StateDisallowed;
			}
			set
			{
				base.StateDisallowed = (long)value;
			}
		}

		#endregion // StateDisallowed

		#region StateRequired

		/// <summary>
		/// Returns or sets the state the element must be in when the action occurs.
		/// </summary>
		/// <remarks>
		/// <seealso cref="KeyActionMappingBase.StateRequired"/>
		/// </remarks>
		public new UltraPrintPreviewThumbnailStates StateRequired
		{
			get
			{
				return (UltraPrintPreviewThumbnailStates) base.StateRequired;
			}
			set
			{
				base.StateRequired = (long)value;
			}
		}

		#endregion // StateRequired		
	}
	#endregion //PreviewThumbnailKeyActionMapping Class	

    #region PreviewControlKeyActionMapping Class

    /// <summary>
	/// A key action mapping that is specific to a <see cref="UltraPrintPreviewControl"/> control.
	/// </summary>
	/// <remarks>
	/// <seealso cref="UltraPrintPreviewControl.KeyActionMappings"/>
	/// </remarks>
	public class PreviewControlKeyActionMapping : KeyActionMappingBase
	{
		/// <summary>
		/// Constructor
		/// </summary>
		public PreviewControlKeyActionMapping
		(
			System.Windows.Forms.Keys keyCode,
			UltraPrintPreviewControlAction actionCode,
			UltraPrintPreviewControlStates stateDisallowed,
			UltraPrintPreviewControlStates stateRequired,
			SpecialKeys specialKeysDisallowed,
			SpecialKeys specialKeysRequired
		)
			: base(keyCode, actionCode, (long) stateDisallowed, (long) stateRequired, specialKeysDisallowed, specialKeysRequired)
		{
		}

		#region ActionCode

		/// <summary>
		/// Returns or sets a value indicating what action is taken when the <see cref="KeyActionMappingBase.KeyCode"/> 
		/// and <see cref="KeyActionMappingBase.KeyState"/> are detected
		/// </summary>
		public new UltraPrintPreviewControlAction ActionCode
		{
			get
			{
				return (UltraPrintPreviewControlAction) base.ActionCode;
			}
			set
			{
				Infragistics.Win.Misc.Utilities.VerifyIsValidEnum(typeof(UltraPrintPreviewControlAction), (int)value);
				base.ActionCode = value;
			}
		}
		#endregion // ActionCode
		
		#region StateDisallowed

		/// <summary>
		/// Returns or sets the the state the element cannot be in when the action occurs.
		/// </summary>
		public new UltraPrintPreviewControlStates StateDisallowed
		{
			get
			{
				return (UltraPrintPreviewControlStates) base.StateDisallowed;
			}
			set
			{
				base.StateDisallowed = (long)value;
			}
		}

		#endregion // StateDisallowed

		#region StateRequired

		/// <summary>
		/// Returns or sets the state the element must be in when the action occurs.
		/// </summary>
		public new UltraPrintPreviewControlStates StateRequired
		{
			get
			{
				return (UltraPrintPreviewControlStates) base.StateRequired;
			}
			set
			{
				base.StateRequired = (long)value;
			}
		}

		#endregion // StateRequired		
	}
	#endregion //PreviewControlKeyActionMapping Class	
}
