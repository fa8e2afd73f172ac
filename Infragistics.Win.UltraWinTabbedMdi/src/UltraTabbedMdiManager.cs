/*
 * Persists and restores the manager's settings through an ObjectStreamer, and attaches the manager
 * to an MDI parent form and its MdiClient control. CreateObjectStreamer writes only properties
 * that differ from their defaults, under string names. InitializeFrom maps those names to integer
 * cases through a lookup table, resets the component and then assigns each field it finds. Where
 * it takes over a sub-object such as a collection or a settings object, it rewires the
 * SubObjectPropChanged handler and sets the owner. RestoreTabs then pairs restored tabs with
 * existing child forms through the RestoreTab event and ICustomMdiTab unique ids. HookMdiParent
 * and HookMdiClient register with MdiParentManager, attach event handlers and subclass each window
 * handle once it exists, using the hookedMdiParent and hookedMdiClient flags to avoid hooking
 * twice; UnhookMdiParent undoes this in reverse and releases tabs and forms.
 */
namespace Infragistics.Win.UltraWinTabbedMdi {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Collections;
    using System.Security;
    using System.Runtime.Serialization;
    using Infragistics.Win;
    using Infragistics.Shared;
    using Infragistics.Shared.Serialization;
    using Infragistics.Win.UltraWinTabs;

	public partial class UltraTabbedMdiManager : UltraComponentControlManagerBase,
                                                 Infragistics.Shared.IUltraLicensedComponent,
                                                 IImageListProvider,
                                                 System.ComponentModel.ISupportInitialize,
                                                 Infragistics.Win.UltraWinTabs.ITabbedMdiManager
	{
        /// <summary>
        /// Rebuilds the manager from a stream: it checks that the stream came from this assembly,
        /// calls ResetComponent(true) and then applies each named entry through the switch below.
        /// Entries whose value is not a SerializationEntry, or whose name is null or not in
        /// offsetTable, are passed over without error, so a stream with extra or unknown names
        /// still loads.
        /// </summary>
        private void InitializeFrom(ObjectStreamer streamer)
        {
            // offsetTable is a field built only on the first call and reused afterwards; capacity
            // 66 with load factor 0.5 leaves ample room for the 32 names added here.
            if ( offsetTable == null )
            {
                // set up the member offset hashtable
                //
                offsetTable = new Hashtable( 66, 0.5f );
                // Each name must match the key CreateObjectStreamer writes, and its number must
                // match a case in the switch below; adding a property means touching all three
                // places. The numbers only select a case and need not follow stream order.
                offsetTable.Add( "AllowHorizontalTabGroups",    0 );
                offsetTable.Add( "AllowVerticalTabGroups",      1 );
                offsetTable.Add( "Appearance",                  2 );
                offsetTable.Add( "SplitterAppearance",          3 );
                offsetTable.Add( "Appearances",                 4 );
                offsetTable.Add( "TabSettings",                 5 );
                offsetTable.Add( "TabGroupSettings",            6 );
                offsetTable.Add( "TabGroups",                   7 );
                offsetTable.Add( "ShowToolTips",                8 );
                offsetTable.Add( "UseMnemonics",                9 );
                offsetTable.Add( "Orientation",                 10 );
                offsetTable.Add( "SplitterBorderStyle",         11 );
                offsetTable.Add( "MaxTabGroups",                12 );
                offsetTable.Add( "ImageSize",                   13 );
                offsetTable.Add( "ImageTransparentColor",       14 );
                offsetTable.Add( "AlphaBlendMode",              15 );
                offsetTable.Add( "Enabled",                     16 );
                // CreateObjectStreamer never writes "FlatMode" or "SupportThemes"; they are only
                // read, and cases 17 and 18 convert their bool values into the DefaultableBoolean
                // properties UseFlatMode and UseOsThemes.
                offsetTable.Add( "FlatMode",                    17 );
                offsetTable.Add( "SupportThemes",               18 );
                offsetTable.Add( "UseFlatMode",                 19 );
                offsetTable.Add( "UseOsThemes",                 20 );
                offsetTable.Add( "HiddenTabs",                  21 );
                offsetTable.Add( "SplitterWidth",               22 );            
                offsetTable.Add( "ActiveTabGroupIndex",         23 );
                offsetTable.Add( "BorderStyle",                 24 );
                offsetTable.Add( "BorderColor",                 25 );  
                offsetTable.Add( "ViewStyle",                   26 );
                offsetTable.Add( "AllowNestedTabGroups",        27 );
                offsetTable.Add( "MaximizedTabGroupDisplayStyle",28); 
                offsetTable.Add( "IsActiveTabGroupMaximized",   29 );   
                offsetTable.Add( "AllowMaximize",               30 );
                offsetTable.Add( "TabNavigationMode",           31 );
            }

            // make sure we're deserializing the proper object
            //
            if (streamer.AssemblyName == null || // Make sure AssemblyName is not null
                streamer.AssemblyName.IndexOf( "Infragistics.Win.UltraWinTabbedMdi" ) < 0 )
                throw new System.InvalidCastException(Shared.SR.GetString("LE_V2_Exception_41"));

            // The reset runs before any entry is applied, so a property missing from the stream
            // (because it held its default when written) keeps whatever value ResetComponent
            // leaves, not the value from before loading.
            this.ResetComponent( true );

            // loop through each item in the stream 
            //
            foreach ( DictionaryEntry d in streamer.Dictionary )
            {
                // Only SerializationEntry values carry a Name to look up; any other dictionary
                // value is ignored.
                if ( d.Value is SerializationEntry )
                {
                    // extract the index of the item
                    //
                    SerializationEntry se = (SerializationEntry)d.Value;
                    string key = se.Name;
                    // A Hashtable indexer returns null for an absent key, so an unknown name and a
                    // null name both end up with a null offset.
                    object offset = (key != null)?offsetTable[ key ] : null; // Handle null key

                    // A null offset means the name has no case, so the entry is skipped rather
                    // than reaching the default assert.
                    if ( offset != null )
                    {
                        // initialize the appropriate member based on the index
                        // sequence is pretty arbitrary here
                        //
                        switch( (int)offset )
                        {
                            // Simple value cases pass the field's current value, as left by
                            // ResetComponent, as the third argument to DeserializeProperty and
                            // cast the result back to the field's type.
                            case 0:
                                // AllowHorizontalTabGroups
                                this.allowHorizontalTabGroups = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), (bool)this.allowHorizontalTabGroups );
                                break;

                            case 1:
                                // AllowVerticalTabGroups
                                //
                                this.allowVerticalTabGroups = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), (bool)this.allowVerticalTabGroups );
                                break;

                            // If an appearance holder already exists, the stored data is copied
                            // into it with InitializeFrom, so the existing instance and its
                            // SubObjectPropChanged subscription stay in place. Only when no holder
                            // exists is the deserialized one adopted and subscribed.
                            case 2:
                                // Appearance
                                //
                                AppearanceHolder deserializedAppearanceHolder = (AppearanceHolder)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( AppearanceHolder ), this.appearanceHolder );
								if(this.appearanceHolder != null)
									this.appearanceHolder.InitializeFrom(deserializedAppearanceHolder);
								else
								{
									// The adopted holder can be null when deserialization yields
									// nothing, hence the second null check before subscribing.
									this.appearanceHolder = deserializedAppearanceHolder;
									if(this.appearanceHolder!= null)
										this.appearanceHolder.SubObjectPropChanged += new SubObjectPropChangeEventHandler(SubObjectPropChangeHandler);
								}
                                break;

                            // Same copy-or-adopt pattern as case 2, applied to
                            // splitterAppearanceHolder.
                            case 3:
                                // SplitterAppearance
                                //
                                AppearanceHolder splitterAppearanceHolder = (AppearanceHolder)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( AppearanceHolder ), this.appearanceHolder );
								if(this.splitterAppearanceHolder != null)
									this.splitterAppearanceHolder.InitializeFrom(splitterAppearanceHolder);
								else
								{
									this.splitterAppearanceHolder = splitterAppearanceHolder;
									if(this.splitterAppearanceHolder != null)
										this.splitterAppearanceHolder.SubObjectPropChanged += new SubObjectPropChangeEventHandler(SubObjectPropChangeHandler);
								}
                                break;

                            // Unlike the appearance holders, the Appearances collection is
                            // replaced outright: the old collection is detached first so its
                            // changes no longer reach this manager.
                            case 4:
                                // Appearances
                                //
                                if ( this.appearances != null )
                                {
                                    // Removing a freshly created delegate works because delegates
                                    // compare equal when they share the same target and method.
                                    this.appearances.SubObjectPropChanged -= new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                    this.appearances = null;
                                }

                                this.appearances = (AppearancesCollection)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( AppearancesCollection ), this.appearances );
                                if ( this.appearances != null )
                                {
									// Initialize(this) is called before the handler is attached,
									// so the new collection is bound to this manager before it can
									// report changes.
									this.appearances.Initialize(this);
                                    this.appearances.SubObjectPropChanged += new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                }

                                break;

                            // TabSettings uses copy-or-adopt: an existing instance receives the
                            // data through InitializeFrom; a new one is adopted, given this
                            // manager as owner and subscribed.
                            case 5:
                                // TabSettings
                                //

								MdiTabSettings deserializedTabSettings = (MdiTabSettings)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( MdiTabSettings ), this.tabSettings );
                                if ( this.tabSettings == null )
                                {
									this.tabSettings = deserializedTabSettings;
									if ( this.tabSettings != null )
                                    {
                                        this.tabSettings.InitializeOwner( this );
                                        this.tabSettings.SubObjectPropChanged += new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                    }
                                }
								else
									this.tabSettings.InitializeFrom(deserializedTabSettings);
                                break;

                            // Same copy-or-adopt handling as TabSettings, for the tab group
                            // settings.
                            case 6:
                                // TabGroupSettings
                                //
                                MdiTabGroupSettings deserializedTabGroupSettings = (MdiTabGroupSettings)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( MdiTabGroupSettings ), this.tabGroupSettings );

                                if ( this.tabGroupSettings == null )
                                {
                                    this.tabGroupSettings = deserializedTabGroupSettings;
                                    if ( this.tabGroupSettings != null )
                                    {
                                        this.tabGroupSettings.InitializeOwner( this );
                                        this.tabGroupSettings.SubObjectPropChanged += new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                    }
                                }
								else
									this.tabGroupSettings.InitializeFrom(deserializedTabGroupSettings);
                                break;

                            // The tab group collection is replaced. Each restored group is then
                            // told about this manager through InitializeTabbedMdiManager, because
                            // groups read from the stream have no link to it yet.
                            case 7:
                                // TabGroups
                                //
                                if ( this.tabGroups != null )
                                {
                                    this.tabGroups.SubObjectPropChanged -= new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                    this.tabGroups = null;
                                }

                                this.tabGroups = (MdiTabGroupsCollection)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( MdiTabGroupsCollection ), this.tabGroups );

                                if ( this.tabGroups != null )
                                {
                                    this.tabGroups.SubObjectPropChanged += new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );

                                    // The typed enumerator yields MdiTabGroup directly, so no cast
                                    // is needed in the loop.
                                    MdiTabGroupsCollection.MdiTabGroupEnumerator e = this.tabGroups.GetEnumerator();
                                    MdiTabGroup tabGroup;

                                    while (e.MoveNext())
                                    {
                                        tabGroup = e.Current;
                                        tabGroup.InitializeTabbedMdiManager(this);
                                    }
                                }

                                break;

                            case 8:
                                // ShowToolTips
                                //
                                this.showToolTips = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), (bool)this.showToolTips );
                                break;

                            case 9:
                                // UseMnemonics
                                //
                                this.useMnemonics = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), (bool)this.useMnemonics );
                                break;
                                
                            // Orientation, SplitterBorderStyle, MaxTabGroups, ImageSize and
                            // ImageTransparentColor are written straight to their fields, so no
                            // property setter logic runs while loading.
                            case 10:
                                // Orientation
                                //
                                this.orientation = (System.Windows.Forms.Orientation)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( System.Windows.Forms.Orientation ), (System.Windows.Forms.Orientation)this.orientation );
                                break;

                            case 11:
                                // SplitterBorderStyle
                                //
                                this.splitterBorderStyle = (Infragistics.Win.UIElementBorderStyle)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( Infragistics.Win.UIElementBorderStyle ), (Infragistics.Win.UIElementBorderStyle)this.splitterBorderStyle );
                                break;

                            case 12:
                                // MaxTabGroups
                                //
                                this.maxTabGroups = (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( int ), (int)this.maxTabGroups );
                                break;

                            case 13:
                                
                                // ImageSize
                                //
                                this.imageSize = (System.Drawing.Size)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( System.Drawing.Size ), (System.Drawing.Size)this.imageSize );
                                break;

                            case 14:
                                
                                // ImageTransparentColor
                                //
                                this.imageTransparentColor = (System.Drawing.Color)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( System.Drawing.Color ), (System.Drawing.Color)this.imageTransparentColor );
                                break;

							// AlphaBlendMode and Enabled are assigned through their properties
							// rather than fields, so whatever their setters do also runs during
							// loading.
							case 15:
								// AlphaBlendMode
								//
								this.AlphaBlendMode = (Infragistics.Win.AlphaBlendMode)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( Infragistics.Win.AlphaBlendMode ), (Infragistics.Win.AlphaBlendMode)this.AlphaBlendMode );
								break;

							case 16:
								// Enabled
								//
								this.Enabled = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), (bool)this.Enabled );
								break;

                            // The bool is read with false as its fallback: true gives UseFlatMode
                            // = True and false gives Default. A stored false therefore never
                            // produces DefaultableBoolean.False.
                            case 17:
                                this.UseFlatMode = ((bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), false )) ? DefaultableBoolean.True : DefaultableBoolean.Default;
                                break;

                            // The bool is read with true as its fallback and is inverted: a stored
                            // false gives UseOsThemes = False and true gives Default. For example,
                            // SupportThemes = false yields DefaultableBoolean.False.
                            case 18:
                                this.UseOsThemes = (!(bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( bool ), true )) ? DefaultableBoolean.False : DefaultableBoolean.Default;
                                break;

                            // Cases 17 and 19 both set UseFlatMode, and cases 18 and 20 both set
                            // UseOsThemes; if a stream held both names, the one enumerated later
                            // would win.
                            case 19:
                                // UseFlatMode
                                //
                                this.UseFlatMode = (DefaultableBoolean)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( DefaultableBoolean ), this.UseFlatMode );
                                break;

                            case 20:
                                // UseOsThemes
                                //
                                this.UseOsThemes = (DefaultableBoolean)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( DefaultableBoolean ), this.UseOsThemes );
                                break;

                            // The hidden tab collection is replaced in the same way as the tab
                            // groups, and each restored tab gets this manager as owner through
                            // InitializeOwner.
                            case 21:
                                // HiddenTabs
                                //
                                if ( this.hiddenTabs != null )
                                {
                                    this.hiddenTabs.SubObjectPropChanged -= new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );
                                    this.hiddenTabs = null;
                                }

                                this.hiddenTabs = (HiddenMdiTabsCollection)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( HiddenMdiTabsCollection ), this.hiddenTabs );

                                if ( this.hiddenTabs != null )
                                {
                                    this.hiddenTabs.SubObjectPropChanged += new SubObjectPropChangeEventHandler( SubObjectPropChangeHandler );

                                    MdiTabsBaseCollection.MdiTabEnumerator e = this.hiddenTabs.GetEnumerator();
                                    MdiTab hiddenTab;

                                    while (e.MoveNext())
                                    {
                                        hiddenTab = e.Current;
                                        hiddenTab.InitializeOwner(this);
                                    }
                                }

                                break;

                            // The fallback here comes from the SplitterWidth property, while the
                            // result is stored in the splitterWidth field.
                            case 22:

                                // SplitterWidth
                                //
                                this.splitterWidth = (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( int ), (int)this.SplitterWidth );
                                break;

                            // The index is only stored in serializedActiveTabGroupIndex, with -1
                            // when it cannot be read; this method does not activate any group. The
                            // value is written from GetTabGroupIndex in CreateObjectStreamer.
                            case 23:

                                // ActiveTabGroupIndex
                                //
                                this.serializedActiveTabGroupIndex = (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( int ), -1 );
                                break;

                            case 24:

                                // BorderStyle
                                //
                                this.borderStyle = (MdiClientBorderStyle)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( MdiClientBorderStyle ), this.borderStyle );
                                break;

                            // BorderColor falls back to Color.Empty, which matches the writer,
                            // since CreateObjectStreamer omits an empty colour.
                            case 25:
                                // BorderColor
                                //
                                this.borderColor = (System.Drawing.Color)Infragistics.Shared.Serialization.Utils.DeserializeProperty( se, typeof( System.Drawing.Color ), System.Drawing.Color.Empty );
                                break;

                            // From here on, cases use a fixed fallback value rather than the
                            // current field.
                            case 26:
                                // ViewStyle
                                //
                                this.viewStyle = (ViewStyle)Utils.DeserializeProperty( se, typeof( ViewStyle ), ViewStyle.Standard );
                                break;

                            case 27:
                                // AllowNestedTabGroups
                                //
                                this.allowNestedTabGroups = (DefaultableBoolean)Utils.DeserializeProperty( se, typeof( DefaultableBoolean ), DefaultableBoolean.Default );
                                break;

                            // The fallback, CompressUnmaximizedGroups, is a fixed value rather
                            // than the field's current value.
                            case 28:
                                this.maximizedTabGroupDisplayStyle = (MaximizedMdiTabGroupDisplayStyle)Utils.DeserializeProperty( se, typeof( MaximizedMdiTabGroupDisplayStyle ), MaximizedMdiTabGroupDisplayStyle.CompressUnmaximizedGroups );
                                break;

                            case 29:

                                // Maximized state and AllowMaximize both fall back to false when
                                // the entry cannot be read.
                                this.isActiveTabGroupMaximized = (bool)Utils.DeserializeProperty(se, typeof(bool), false);
                                break;

                            case 30:

                                this.allowMaximize = (bool)Utils.DeserializeProperty(se, typeof(bool), false);
                                break;

                            case 31:

                                // ActivationOrder is also the value CreateObjectStreamer treats as
                                // default, so the writer and the reader agree on it.
                                this.tabNavigationMode = (MdiTabNavigationMode)Utils.DeserializeProperty(se, typeof(MdiTabNavigationMode), MdiTabNavigationMode.ActivationOrder);
                                break;

                            // This is reached only if offsetTable holds a number that has no case;
                            // Debug.Assert reports it in debug builds, and in release builds the
                            // entry is skipped.
                            default:
                                Debug.Assert( false, "Invalid offset" );
                                break;
                        }
                    }
                }
            }
        }
        
		/// <summary>
		/// Builds the stream that InitializeFrom reads. It tags the stream with the assembly name
		/// InitializeFrom checks, then adds a named entry only when a property differs from its
		/// default, using either a ShouldSerialize method or a direct comparison. Entry names must
		/// match the offsetTable keys; the order of adds does not matter, because the reader
		/// dispatches on names.
		/// </summary>
		private ObjectStreamer CreateObjectStreamer()
        {
            int numItems = 25;
            // The assembly name given here is the one InitializeFrom searches
            // streamer.AssemblyName for; with a different name, loading throws
            // InvalidCastException.
            ObjectStreamer streamer = new ObjectStreamer( "Infragistics.Win.UltraWinTabbedMdi", numItems );
            System.Collections.IDictionary d = streamer.Dictionary;

            // AllowHorizontalTabGroups
            if (this.ShouldSerializeAllowHorizontalTabGroups())
                d.Add("AllowHorizontalTabGroups", this.AllowHorizontalTabGroups);

            // AllowVerticalTabGroups
            //
            if( this.ShouldSerializeAllowVerticalTabGroups() )
                d.Add( "AllowVerticalTabGroups", this.AllowVerticalTabGroups );

            // Appearance
            //
            if(  this.ShouldSerializeAppearance()  )
                d.Add( "Appearance", this.appearanceHolder );

            // SplitterAppearance
            //
            if(  this.ShouldSerializeSplitterAppearance()  )
                d.Add( "SplitterAppearance", this.splitterAppearanceHolder );

            // Appearances
            //
            if(  this.ShouldSerializeAppearances()  )
                d.Add( "Appearances", this.Appearances );

            // TabSettings
            //
            if(  this.ShouldSerializeTabSettings() )
                d.Add( "TabSettings", this.TabSettings );

            // TabGroupSettings
            //
            if(  this.ShouldSerializeTabGroupSettings() )
                d.Add( "TabGroupSettings", this.TabGroupSettings );

            // TabGroups
            //
            if(  this.ShouldSerializeTabGroups() )
                d.Add( "TabGroups", this.TabGroups );

            // ShowToolTips
            //
            if(  this.ShouldSerializeShowToolTips() )
                d.Add( "ShowToolTips", this.ShowToolTips );

            // UseMnemonics
            //
            if(  this.ShouldSerializeUseMnemonics() )
                d.Add( "UseMnemonics", this.UseMnemonics );
                
            // Orientation
            //
            if(  this.ShouldSerializeOrientation() )
                d.Add( "Orientation", this.Orientation );

            // SplitterBorderStyle
            //
            if(  this.ShouldSerializeSplitterBorderStyle()  )
                d.Add( "SplitterBorderStyle", this.SplitterBorderStyle );

            // MaxTabGroups
            //
            if(  this.ShouldSerializeMaxTabGroups() )
                d.Add( "MaxTabGroups", this.MaxTabGroups );

            // SplitterWidth
            //
            if(  this.ShouldSerializeSplitterWidth() )
                d.Add( "SplitterWidth", this.SplitterWidth );

            // ImageSize
            //
            if(  this.ShouldSerializeImageSize()  )
                d.Add( "ImageSize", this.ImageSize );

            // ImageTransparentColor
            //
            if(  this.ShouldSerializeImageTransparentColor()  )
                d.Add( "ImageTransparentColor", this.ImageTransparentColor );

            // AlphaBlendMode
            //
            if(  this.AlphaBlendMode != AlphaBlendMode.Disabled )
                d.Add( "AlphaBlendMode", this.AlphaBlendMode );

            // Enabled
            //
            if(  this.Enabled == false )
                d.Add( "Enabled", this.Enabled );

            // UseFlatMode
            //
            if ( this.UseFlatMode != DefaultableBoolean.Default )
                d.Add( "UseFlatMode", this.UseFlatMode );

            // UseOsThemes
            //
            if ( this.UseOsThemes != DefaultableBoolean.Default )
                d.Add( "UseOsThemes", this.UseOsThemes );

            // HiddenTabs
            //
            if(  this.HasHiddenTabs )
                d.Add( "HiddenTabs", this.HiddenTabs );

            // The active group index is written only when there is an active tab that belongs to a
            // group; otherwise the entry is omitted and the reader leaves
            // serializedActiveTabGroupIndex as ResetComponent set it.
            MdiTab tab = this.ActiveTab;
            if ( tab != null && tab.TabGroup != null )
                d.Add( "ActiveTabGroupIndex", GetTabGroupIndex( this.ActiveTab, null ) );

            // BorderStyle
            //
            if (this.BorderStyle != MdiClientBorderStyle.Default)
                d.Add("BorderStyle", this.BorderStyle);

            // BorderColor
            //
            if (!this.BorderColor.IsEmpty)
                d.Add("BorderColor", this.BorderColor);

            // ViewStyle
            //
            if (this.ShouldSerializeViewStyle())
                d.Add("ViewStyle", this.ViewStyle);

            // AllowNestedTabGroups
            //
            if (this.ShouldSerializeAllowNestedTabGroups())
                d.Add("AllowNestedTabGroups", this.AllowNestedTabGroups);

            // MaximizedTabGroupDisplayStyle
            //
            if (this.ShouldSerializeMaximizedTabGroupDisplayStyle())
                d.Add("MaximizedTabGroupDisplayStyle", this.MaximizedTabGroupDisplayStyle);

            // IsActiveTabGroupMaximized
            //
            if (this.ShouldSerializeIsActiveTabGroupMaximized())
                d.Add("IsActiveTabGroupMaximized", this.IsActiveTabGroupMaximized);

            // AllowMaximize
            //
            if (this.ShouldSerializeAllowMaximize())
                d.Add("AllowMaximize", this.AllowMaximize);

            // This is written only for values other than ActivationOrder, the same value case 31
            // uses as its fallback.
            if (this.TabNavigationMode != MdiTabNavigationMode.ActivationOrder)
                d.Add("TabNavigationMode", this.TabNavigationMode);

            return streamer;
        }

		#region RestoreTabs

		/// <summary>
		/// Links deserialized tabs to live child forms. For each tab, it proposes a matching form
		/// through FindMatchingForm when the tab has PersistedInfo, then raises RestoreTab so a
		/// handler can supply or replace the form. If a form results, it is moved onto the tab and
		/// the tab's form settings are applied. The event args' second argument is true only when
		/// the collection is an MdiTabsCollection.
		/// </summary>
		private void RestoreTabs( MdiTabsBaseCollection tabs )
		{
			// While isRestoringTabs is set, OnMdiParentMdiChildActivated returns early, so
			// reassigning forms here raises no tab activation; the finally block clears the flag
			// even if a handler throws.
			this.isRestoringTabs = true;

			try
			{
				MdiTabsCollection mdiTabs = tabs as MdiTabsCollection;

                Form mdiChild;

                MdiTabsBaseCollection.MdiTabEnumerator e = tabs.GetEnumerator();
                MdiTab tab;

                while (e.MoveNext())
                {
                    tab = e.Current;

                    RestoreTabEventArgs e2 = new RestoreTabEventArgs( tab, mdiTabs != null );

					if ( tab.PersistedInfo != null )
						e2.Form = this.FindMatchingForm( tab );

					// The event fires for every tab, even when no form was found, so a handler can
					// attach a form to a tab that has no PersistedInfo.
					this.InvokeEvent( TabbedMdiEventIds.RestoreTab, e2 );
					
					if ( e2.Form != null )
					{
                        mdiChild = e2.Form;

						// If the chosen form already belongs to another tab, that tab's MdiChild
						// is cleared first so the form does not end up attached to two tabs.
						MdiTab formTab = this.GetTabFromForm( mdiChild, false, false, false );

						if ( formTab != null )
							formTab.MdiChild = null;
					
						tab.MdiChild = mdiChild;
						
						// Settings are applied only after MdiChild is assigned, since they relate
						// to the tab's form.
						this.InitializeTabFormSettings( tab );
					}
				}
			}
			finally
			{
				this.isRestoringTabs = false;
			}
		}

        /// <summary>
        /// Returns the first MDI child that implements ICustomMdiTab, whose UniqueId equals the
        /// tab's PersistedInfo (compared with object.Equals) and that has no tab yet. It returns
        /// null when the tab, its PersistedInfo or the MDI parent is null, or when no child
        /// qualifies.
        /// </summary>
        private Form FindMatchingForm( MdiTab tab )
		{
            if (tab == null ||
                tab.PersistedInfo == null || 
                this.mdiParent == null )
                return null;

			foreach ( Form form in this.MdiParent.MdiChildren )
			{
				ICustomMdiTab customMdiTab = form as ICustomMdiTab;

				if ( customMdiTab != null && 
					object.Equals( customMdiTab.UniqueId, tab.PersistedInfo ) &&
					this.GetTabFromForm( form, false, false, false ) == null )
					return form;
			}

			return null;
		}

		#endregion RestoreTabs

        #region EnsureOnlyOneTabbedMdiManager

        /// <summary>
        /// Throws InvalidOperationException when MdiParentManager already has a different manager
        /// registered for the form; this same manager passes. The check is skipped in design mode
        /// and for a null form.
        /// </summary>
        private void EnsureOnlyOneTabbedMdiManager( System.Windows.Forms.Form form )
        {
            if ( this.DesignMode )
                return;

            if ( form == null )
                return;

            // only one UltraTabbedMdiManager can be associated with a Mdi Parent
            ITabbedMdiManager existingTabbedMdiManager = MdiParentManager.GetTabbedMdiManager(form);

            if (existingTabbedMdiManager != null && existingTabbedMdiManager != this)
                throw new System.InvalidOperationException(Shared.SR.GetString("LE_V2_Exception_42"));
        }

        #endregion EnsureOnlyOneTabbedMdiManager

        #region UnhookMdiParent

        /// <summary>
        /// Reverses HookMdiParent. It does nothing in design mode, without a parent or when not
        /// hooked. It unregisters from MdiParentManager, detaches the parent's events, removes the
        /// subclassing, clears the flag, unhooks the MdiClient and finally releases tabs and forms.
        /// </summary>
        private void UnhookMdiParent()
        {
            if ( this.DesignMode )
                return;

            if ( this.mdiParent == null )
                return;

            if ( !this.hookedMdiParent )
                return;

            MdiParentManager.UnregisterTabbedMdiManager( this, this.mdiParent );

            this.mdiParent.ControlAdded -= new ControlEventHandler(OnMdiParentFormControlAdded);
            this.mdiParent.ControlRemoved -= new ControlEventHandler(OnMdiParentFormControlRemoved);

            this.mdiParent.MdiChildActivate -= new EventHandler(OnMdiParentMdiChildActivated);
            this.mdiParent.HandleCreated -= new EventHandler(OnMdiParentHandleCreated);

            this.UnsubclassMdiParent();

            // The flag is cleared before the client is unhooked and the tabs are released, so a
            // later HookMdiParent call can attach again.
            this.hookedMdiParent = false;

            this.UnhookMdiClient( this.mdiClient );

            // We need to release the tabs and the forms so that the UltraTabbedMdiManager can
            // be rerooted somewhere else or in case the child forms are being destroyed.
            //
            this.ReleaseMdiTabsAndForms( );
        }

        #endregion UnhookMdiParent

        #region HookMdiParent

        /// <summary>
        /// Attaches the manager to its MDI parent. It is skipped in design mode, without a parent,
        /// or while IsInitializing is true. The single-manager check runs before the
        /// hookedMdiParent test, so a conflicting manager causes a throw even on repeated calls.
        /// </summary>
        private void HookMdiParent()
        {
            if ( this.DesignMode )
                return;

            if ( this.mdiParent == null )
                return;

            if ( this.IsInitializing )
                return;

            // only one UltraTabbedMdiManager can be associated with a Mdi Parent
            this.EnsureOnlyOneTabbedMdiManager( this.mdiParent );

            if( this.hookedMdiParent )
                return;

			// Registration comes after the single-manager check, so MdiParentManager holds at most
			// this manager for a parent that passed the check.
			MdiParentManager.RegisterTabbedMdiManager( this, this.mdiParent );

            this.mdiParent.ControlAdded += new ControlEventHandler(OnMdiParentFormControlAdded);
            this.mdiParent.ControlRemoved += new ControlEventHandler(OnMdiParentFormControlRemoved);

            this.mdiParent.MdiChildActivate += new EventHandler(OnMdiParentMdiChildActivated);

            this.hookedMdiParent = true;

            // Subclassing needs a window handle; if the parent has none yet, it is deferred to
            // OnMdiParentHandleCreated.
            if( !this.mdiParent.IsHandleCreated )
                this.mdiParent.HandleCreated += new EventHandler(OnMdiParentHandleCreated);
            else
                this.SubclassMdiParent( this.mdiParent );

            // Passing null makes HookMdiClient search the parent's Controls for its MdiClient.
            this.HookMdiClient( null );

            // Tabs for already open child forms are created only if an MdiClient was found and
            // hooked.
            if ( this.mdiClient != null )
                this.CreateTabsForForms( this.MdiParent.MdiChildren );
        }

        #endregion HookMdiParent

        #region HookMdiClient

        /// <summary>
        /// Attaches to the MdiClient, either the one given or the first MdiClient among the
        /// parent's controls. It returns early in design mode, while initializing, when already
        /// hooked, without a parent, or when no client exists. A client without a handle is
        /// subclassed later from OnMdiClientHandleCreated.
        /// </summary>
        private void HookMdiClient( MdiClient mdiClient )
        {
            if ( this.DesignMode || this.IsInitializing )
                return;

            if ( this.hookedMdiClient )
                return;

            if ( this.mdiParent == null )
                return;

            if ( mdiClient == null )
            {
                foreach ( Control control in this.mdiParent.Controls )
                {
                    if ( control is MdiClient )
                    {
                        mdiClient = control as MdiClient;
                        break;
                    }
                }
            }

            if ( mdiClient == null )
                return;

            // The client is stored before its events are attached, so handlers and UnhookMdiClient
            // see the same instance.
            this.mdiClient = mdiClient;

            this.mdiClient.ControlAdded += new ControlEventHandler(OnMdiClientControlAdded);
            this.mdiClient.ControlRemoved += new ControlEventHandler(OnMdiClientControlRemoved);
            this.mdiClient.Resize += new EventHandler(OnMdiClientResize);
            this.mdiClient.LocationChanged += new EventHandler(OnMdiClientLocationChanged);
            this.mdiClient.Layout += new LayoutEventHandler(OnMdiClientLayout);

            if ( !this.mdiClient.IsHandleCreated )
                this.mdiClient.HandleCreated += new EventHandler(OnMdiClientHandleCreated);

            // The flag is set before subclassing, so a SecurityException swallowed inside
            // SubclassMdiClient still leaves the client counted as hooked.
            this.hookedMdiClient = true;

            if ( this.mdiClient.IsHandleCreated )
                this.SubclassMdiClient( mdiClient );
        }

        #endregion HookMdiClient

        #region UnhookMdiClient

        /// <summary>
        /// Detaches from the given MdiClient or, when null, from the first MdiClient among the
        /// parent's controls. Removing handlers that were never added has no effect, so this also
        /// runs safely for a client that was never hooked.
        /// </summary>
        private void UnhookMdiClient( MdiClient mdiClient )
        {
            if ( mdiClient == null )
            {
                foreach ( Control control in this.mdiParent.Controls )
                {
                    if ( control is MdiClient )
                    {
                        mdiClient = control as MdiClient;
                        break;
                    }
                }
            }

            if ( mdiClient == null )
                return;

            mdiClient.HandleCreated -= new EventHandler(OnMdiClientHandleCreated);
            mdiClient.ControlAdded -= new ControlEventHandler(OnMdiClientControlAdded);
            mdiClient.ControlRemoved -= new ControlEventHandler(OnMdiClientControlRemoved);
            mdiClient.Resize -= new EventHandler(OnMdiClientResize);
            mdiClient.LocationChanged -= new EventHandler(OnMdiClientLocationChanged);
            mdiClient.Layout -= new LayoutEventHandler(OnMdiClientLayout);
            this.hookedMdiClient = false;

            // Subclassing is removed after the events, and the mdiClient field is cleared last so
            // HookMdiClient can attach again.
            this.UnsubclassMdiClient();

            this.mdiClient = null;
        }

        #endregion UnhookMdiClient

        #region Subclassing MdiClient

        /// <summary>
        /// Subclasses the client's window once its handle exists. An existing subclasser is reused
        /// when its Activate call returns true; otherwise a new one is created. A SecurityException
        /// clears hasUnmanagedCodeRights instead of propagating.
        /// </summary>
        private void SubclassMdiClient( MdiClient mdiClient )
        {
            if ( this.IsMdiClientSubclassed )
                return;

            if ( !mdiClient.IsHandleCreated )
                return;

            try
            {
                if (this.mdiClientSubclasser != null && this.mdiClientSubclasser.Activate(this, mdiClient))
                    return;

                this.SubclassMdiClientUnsafe(mdiClient);
            }
            catch (SecurityException)
            {
                // In a Low Trust environment we can't do subclassing so record the fact
                // and avoid any other requests because they'll cause unnecessary exceptions.
                //
                this.hasUnmanagedCodeRights = false;
            }
        }

        /// <summary>
        /// AssignHandle attaches the new subclasser to the client's window handle, and the
        /// subclasser is stored only after that call succeeds.
        /// </summary>
        private void SubclassMdiClientUnsafe(MdiClient mdiClient)
        {
            MdiClientSubclasser subclasser = new MdiClientSubclasser(this);
            subclasser.AssignHandle(mdiClient.Handle);
            this.mdiClientSubclasser = subclasser;
        }

        /// <summary>
        /// Unsubclass detaches from the window but keeps the subclasser object, so a later
        /// SubclassMdiClient can reactivate it through Activate.
        /// </summary>
        private void UnsubclassMdiClient()
        {
            if ( this.mdiClientSubclasser == null )
                return;

            this.mdiClientSubclasser.Unsubclass();
        }

        #endregion Subclassing MdiClient

        #region Subclassing MdiParent

        /// <summary>
        /// Same reuse-or-create logic as SubclassMdiClient, applied to the parent form's window
        /// handle.
        /// </summary>
        private void SubclassMdiParent( Form mdiParent )
        {
            if ( this.IsMdiParentSubclassed )
                return;

            if ( !mdiParent.IsHandleCreated )
                return;

            try
            {
                if (this.mdiParentSubclasser != null && this.mdiParentSubclasser.Activate(this, mdiParent))
                    return;

                this.SubclassMdiParentUnsafe(mdiParent);
            }
            catch (SecurityException)
            {
                // In a Low Trust environment we can't do subclassing so record the fact
                // and avoid any other requests because they'll cause unnecessary exceptions.
                //
                this.hasUnmanagedCodeRights = false;
            }
        }

        /// <summary>
        /// The subclasser is stored only after AssignHandle succeeds on the parent's handle.
        /// </summary>
        private void SubclassMdiParentUnsafe(Form mdiParent)
        {
            MdiParentSubclasser subclasser = new MdiParentSubclasser(this);
            subclasser.AssignHandle(mdiParent.Handle);
            this.mdiParentSubclasser = subclasser;
        }

        /// <summary>
        /// The subclasser object is kept after Unsubclass, so SubclassMdiParent can reuse it.
        /// </summary>
        private void UnsubclassMdiParent()
        {
            if ( this.mdiParentSubclasser == null )
                return;

            this.mdiParentSubclasser.Unsubclass();
        }

        #endregion Subclassing MdiParent

        #region MdiParent event handlers

        /// <summary>
        /// Only an MdiClient being added matters; the manager hooks it as soon as it appears on the
        /// parent.
        /// </summary>
        private void OnMdiParentFormControlAdded(object sender, ControlEventArgs e)
        {
            if (!(e.Control is MdiClient))
                return;

            // we can hook into the MdiClient control (which is a NativeWindow) and receive messages from it.
            // we're interested in the WM_MDIACTIVATE message so that we can perform Z-ordering.
            //
            this.HookMdiClient(e.Control as MdiClient);
        }

        /// <summary>
        /// This mirrors the add handler by unhooking an MdiClient that leaves the parent.
        /// </summary>
        private void OnMdiParentFormControlRemoved(object sender, ControlEventArgs e)
        {
            if (!(e.Control is MdiClient))
                return;

            this.UnhookMdiClient(e.Control as MdiClient);
        }

        /// <summary>
        /// Runs whenever the parent's active MDI child changes. It ignores changes caused by
        /// restoring or releasing tabs, or made during initialization. It repaints the old and new
        /// active tabs, and for changes the manager did not start itself, selects the active tab,
        /// scrolls it into view and raises the tab-activated event.
        /// </summary>
        private void OnMdiParentMdiChildActivated(object sender, EventArgs e)
        {
            // check if this MdiChildActivate is the result of synchronizing the MDI child forms
            // with the MDI tabs.
            //
            if ( this.IsRestoringTabs || this.IsReleasingTabs )
                return;
                
            if ( this.IsInitializing )
                return;

            // The last active tab group is cached before cachedActiveTab is overwritten below.
            this.CacheLastActiveTabGroup();

            // Dirty the previously active tab as well so that it repaints itself.
            //
            if ( null != this.cachedActiveTab && null != this.cachedActiveTab.TabGroup )
                this.cachedActiveTab.TabGroup.DirtyTabItem( this.cachedActiveTab, true, false, false );

            // cachedActiveTab is updated between the two repaints, so both the previously active
            // and the newly active tab are dirtied.
            this.cachedActiveTab = this.ActiveTab;

            if ( null != this.cachedActiveTab && null != this.cachedActiveTab.TabGroup )
                this.cachedActiveTab.TabGroup.DirtyTabItem( this.cachedActiveTab, true, false, false );

            // when we activate a child form the active tab will already have been activated for us so
            // we just need to ensure that the tab is visible and invoke the public event - this path
            // might get called after our MdiParent.ActiveMdiChild value has been set, which occurs
            // after we call SetActiveMdiChild(). This means the value replayed in ActiveTab might [temporarily]
            // be wrong, so we must specify this little special case...
			//
            if ( this.IsActivatingMdiChild )
                return;

            // MdiParent.ActiveMdiChild changes after the tab (via clicking on a tab) and that's why
            // we need to find a way so we don't set ActiveMdiChild again in this MdiChildActivate
            // callback. The SubclasserActivatingMdiChild flag supports that.
            // 
            if ( this.SubclasserActivatingMdiChild )
                return;            

            // This is reached only for activations started outside the manager, such as by code or
            // the OS, so the tab selection is brought in line with the new active child here.
            this.EnsureActiveTabIsSelected( true );
            
            if ( this.ActiveTab != null )
                this.ActiveTab.EnsureTabInView();
            
            this.InvokeTabActivatedEvent( );
        }

        #endregion MdiParent event handlers

        #region MdiParent and MdiClient control event handlers

        /// <summary>
        /// Subclasses the parent once its handle exists. The handler unsubscribes itself only when
        /// subclassing succeeded, so after a failure, such as a SecurityException, it tries again
        /// on the next handle creation.
        /// </summary>
        private void OnMdiParentHandleCreated(object sender, EventArgs e)
        {
            // if we are not already subclasses the controls's handled, then do so now
            //
            if ( !this.IsMdiParentSubclassed )
                this.SubclassMdiParent( sender as Form );

            if (!this.IsMdiParentSubclassed)
                return;

            Control control = sender as Control;

            if (control != null)
                control.HandleCreated -= new EventHandler(OnMdiParentHandleCreated);
        }

        #endregion MdiParent and MdiClient control event handlers

        #region MdiClient control event handlers

        /// <summary>
        /// A move of the MdiClient changes where the tab groups must sit, so their layout is
        /// recalculated.
        /// </summary>
        private void OnMdiClientLocationChanged(object sender, EventArgs e)
        {
            this.PositionAndSizeTabGroups();
        }

        /// <summary>
        /// Same deferred subclassing as OnMdiParentHandleCreated, for the MdiClient: it stays
        /// subscribed until subclassing succeeds.
        /// </summary>
        private void OnMdiClientHandleCreated(object sender, EventArgs e)
        {
            if (!this.IsMdiClientSubclassed)
                this.SubclassMdiClient( sender as MdiClient );

            if (!this.IsMdiClientSubclassed)
                return;

            Control control = sender as Control;

			if (control != null)
				control.HandleCreated -= new EventHandler(OnMdiClientHandleCreated);
		}

		/// <summary>
		/// This handler is attached and detached together with the other MdiClient handlers; its
		/// body takes no action.
		/// </summary>
		private void OnMdiClientLayout(object sender, LayoutEventArgs e)
		{

		}

		#endregion MdiClient control event handlers
    }
}
