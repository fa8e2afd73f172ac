using System;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;

namespace Infragistics.Win
{
    /// <summary>
    /// Provides the colors to use during Microsoft® Windows® XP rendering.
    /// </summary>
    public abstract class MicrosoftColorTable
    {
        /// <summary>
        /// The theme index is computed only when the active styles file has this file name. Any
        /// other styles file is treated as NO_THEME.
        /// </summary>
        private const string DefaultXpThemeFile = "luna.msstyles";

        /// <summary>
        /// Backing store for NonThemeColorsRefreshNeeded. It is static, so handlers added by any
        /// derived table stay referenced for the life of the application unless they are explicitly
        /// removed.
        /// </summary>
        private static EventHandler nonThemeColorsRefreshNeeded;

        /// <summary>
        /// Returns the light outer border color for menus that "pop up" over other user interface elements when an item is both highlighted and selected.
        /// </summary>
        public abstract Color AddRemoveHighlight { get; }

        /// <summary>
        /// Returns the light outer border color for menus that "pop up" over other user interface elements when an item is highlighted, and selected.
        /// </summary>
        public abstract Color AddRemoveOpenHighlight { get; }

        /// <summary>
        /// Returns the starting color of the gradient used at the left edge of the DockArea (DockableControlPane) objects.
        /// </summary>
        public abstract Color DockAreaGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient used at the left edge of the DockArea (DockableControlPane) objects.
        /// </summary>
        public abstract Color DockAreaGradientDark { get; }

        /// <summary>
        /// Returns the color that is added to the color used for Toolbar elements to create the color to use for DockableWindow backgrounds.  For more information, see FloatingWindow.
        /// </summary>
        public abstract Color FloatingControlContainerToolbar { get; }

        /// <summary>
        /// Returns a color that, in the case of the NormalColor in Windows® XP or in DefaultTheme and BlendedTheme in Microsoft® Windows® 2000 or Microsoft® Windows® NT®, can be used with FloatingToolbarCaptionText to create the caption background for a docked DockableWindow or FloatingWindow.
        /// </summary>
        /// <value>
        /// The caption background is created by using a flat brush for the FloatingToolbarCaption color, and then adding a gradient that uses the FloatingToolbarCaptionText color as the starting color in the center of the caption.
        /// </value>
        public abstract Color FloatingToolbarCaption { get; }

        /// <summary>
        /// Returns a color that, in the case of the NormalColor in Windows® XP or in DefaultTheme and BlendedTheme in Microsoft® Windows® 2000 or Microsoft® Windows® NT®, can be used with FloatingToolbarCaption to create the caption background for a docked DockableWindow or FloatingWindow.
        /// For more information on how to use the FloatingToolbarCaptionText and FloatingToolbarCaption in combination to achieve the look of a Microsoft® Windows® XP docked window caption, see FloatingToolbarCaption.
        /// </summary>
        public abstract Color FloatingToolbarCaptionText { get; }

        /// <summary>
        /// Returns the dark color used to render grab handles when using the NormalColor Theme.
        /// </summary>
        public abstract Color GrabHandleDarkSquare { get; }

        /// <summary>
        /// Returns the lighter color in the or CheckedGradient that is used on the interior of the HighlightBackground and HighlightNotPressedBackground for objects in menus and on Tools when their Checked property is true (you can use this color to create filled brushes for these interior areas).
        /// </summary>
        public abstract Color HighlightMouseDownGradientLight { get; }

        /// <summary>
        /// Returns the starting color of the gradient used in the highlighted and pressed Tool gripper.
        /// </summary>
        public abstract Color HighlightMouseDownGradientDark { get; }

        /// <summary>
        /// Returns the lighter color in the gradient for the HighlightBackground Tool when it is not pressed.
        /// </summary>
        public abstract Color HighlightNotPressedGradientLight { get; }

        /// <summary>
        /// Returns the starting color of the gradient used in the highlighted Tool gripper.
        /// </summary>
        public abstract Color HighlightNotPressedGradientDark { get; }

        /// <summary>
        /// Returns the color of the highlight background for a button within the navigation area of a task pane when the mouse is over the button but it is not pressed.
        /// </summary>
        public abstract Color HighlightNotPressedTaskPaneNavigationAreaButton { get; }

        /// <summary>
        /// Returns the starting color of the gradient used when an object that has a MenuItemDisplayStyle.Office2003 is highlighted.
        /// </summary>
        public abstract Color HighlightPopupMenuItem { get; }

        /// <summary>
        /// Returns the lighter color in the gradient for the HighlightBackground Tool when it is pressed.
        /// </summary>
        public abstract Color HighlightPressedGradientLight { get; }

        /// <summary>
        /// Returns the starting color of the gradient used in the highlighted and pressed Tool gripper.
        /// </summary>
        public abstract Color HighlightPressedGradientDark { get; }

        /// <summary>
        /// Returns the color of the highlight background for a button within the navigation area of a task pane when the mouse is over the button and the user has clicked down on the button.
        /// </summary>
        public abstract Color HighlightPressedTaskPaneNavigationAreaButton { get; }

        /// <summary>
        /// Returns the solid color given to a QuickCustomize when the it is hightlights and a FloatingToolsWindow is displayed at the same time.
        /// </summary>
        public abstract Color HighlightQuickCustomizeFloating { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use when a the gripper or border of a QuickCustomizeTool is highlights.
        /// </summary>
        public abstract Color HighlightQuickCustomizeGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use when a the gripper or border of a QuickCustomizeTool is highlights.
        /// </summary>
        public abstract Color HighlightQuickCustomizeGradientDark { get; }

        /// <summary>
        /// Returns the highlighted color that may be used by a custom painter when a mouse is over the up or down task pane scroll buttons.
        /// </summary>
        public abstract Color HighlightTaskPaneScrollButton { get; }

        /// <summary>
        /// Returns the highlighted border color for the up or down task pane scroll buttons when a mouse is hovering over them.
        /// </summary>
        public abstract Color HighlightTaskPaneScrollButtonBorder { get; }

        /// <summary>
        /// Returns the starting color of the gradient background to use for a menu bar.
        /// </summary>
        public abstract Color MainMenuBarGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient background to use for a menu bar.
        /// </summary>
        public abstract Color MainMenuBarGradientDark { get; }

        /// <summary>
        /// Returns the color of the light part of the gradient used in the expand button of a menu.
        /// </summary>
        public abstract Color MenuExpandButtonGradientLight { get; }

        /// <summary>
        /// Returns the color of the dark part of the gradient used in the expand button of a menu.
        /// </summary>
        public abstract Color MenuExpandButtonGradientDark { get; }

        /// <summary>
        /// Returns the primary dark color in the gradient used to draw a FloatingPopupMenu.
        /// </summary>
        public abstract Color MenuIconAreaGradientLight { get; }

        /// <summary>
        /// Returns the primary dark color in the gradient used to draw a FloatingPopupMenu.
        /// </summary>
        public abstract Color MenuIconAreaGradientDark { get; }

        /// <summary>
        /// Returns the primary light color in the gradient used to draw a FloatingPopupMenu when it is expanded.
        /// </summary>
        public abstract Color MenuIconAreaExpandedGradientLight { get; }

        /// <summary>
        /// Returns the secondary dark color in the gradient used to draw a FloatingPopupMenu when it is expanded.
        /// </summary>
        public abstract Color MenuIconAreaExpandedGradientDark { get; }

        /// <summary>
        /// Returns the color of checkmarks used to show an item is selected in a menu.
        /// </summary>
        public abstract Color MenuItemCheckmark { get; }

        /// <summary>
        /// Returns the color of the checkmarks used to show an item is selected in a popup menu and the user’s mouse cursor is hovering over the selected item.
        /// </summary>
        public abstract Color MenuItemCheckmarkHighlight { get; }

        /// <summary>
        /// Returns the color to use for an item that has a mouse straddling it while a popup menu is displayed.
        /// </summary>
        public abstract Color MenuDroppedBackColor { get; }

        /// <summary>
        /// Returns the border color of the splitter between the UltraExplorerBar and the items area when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneBorder { get; }

        /// <summary>
        /// Returns the text foreground color for an ExplorerBarGroup when it is fully expanded.
        /// </summary>
        public abstract Color OutlookNavPaneCurrentGroupHeaderForecolor { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use for the header of a group when it is fully expanded.
        /// </summary>
        public abstract Color OutlookNavPaneCurrentGroupHeaderGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use for the header of a group when it is fully expanded.
        /// </summary>
        public abstract Color OutlookNavPaneCurrentGroupHeaderGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use for the header of a group when its is not selected or expanded, and is not hovering over it with the mouse.
        /// </summary>
        public abstract Color OutlookNavPaneGroupHeaderGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use for the header of a group when its is not selected or expanded, and is not hovering over it with the mouse.
        /// </summary>
        public abstract Color OutlookNavPaneGroupHeaderGradientDark { get; }

        /// <summary>
        /// Returns the text foreground color for an ExplorerBarGroup that is not expanded, but its isn't being hovered over or single-clicked with the mouse.
        /// </summary>
        public abstract Color OutlookNavPaneGroupHeaderForecolor { get; }

        /// <summary>
        /// Returns the icon background color of the navigation area when the mouse is over it, but the mouse button is not clicked.
        /// </summary>
        public abstract Color OutlookNavPaneHotGroupHeaderGradientLight { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use for the header of a group when the mouse is hovering over it, but the mouse bottom is not clicked.
        /// </summary>
        public abstract Color OutlookNavPaneHotGroupHeaderGradientDark { get; }

        /// <summary>
        /// Returns the text foreground color for an ExplorerBarGroup when the mouse is hovering over it.
        /// </summary>
        public abstract Color OutlookNavPaneHotGroupHeaderForecolor { get; }

        /// <summary>
        /// Returns the icon background color of the navigation area when the mouse is over the overflow area, but the mouse button is not clicked.
        /// </summary>
        public abstract Color OutlookNavPaneHotOverflowButtonGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient used in the overflow button of the navigation area when the mouse is over the button, but the mouse button is not clicked.
        /// </summary>
        public abstract Color OutlookNavPaneHotOverflowButtonGradientDark { get; }

        /// <summary>
        /// Returns the interior color of the items area in an UltraExplorerBar when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneItemAreaBackcolor { get; }

        /// <summary>
        /// Returns the interior color of the overflow button in an UltraExplorerBar when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneOverflowButtonBackcolor { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use for the header of a group when a mouse has been pressed over it.
        /// </summary>
        public abstract Color OutlookNavPanePressedGroupHeaderGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use for the header of a group when a mouse has been pressed over it.
        /// </summary>
        public abstract Color OutlookNavPanePressedGroupHeaderGradientDark { get; }

        /// <summary>
        /// Returns the text foreground color for an ExplorerBarGroup when the mouse has been pressed over it.
        /// </summary>
        public abstract Color OutlookNavPanePressedGroupHeaderForecolor { get; }

        /// <summary>
        /// Returns the icon background color of the navigation area when the mouse is over the overflow area and the mouse button is clicked.
        /// </summary>
        public abstract Color OutlookNavPanePressedOverflowButtonGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient used in the overflow button of the navigation area when the mouse is over the button and the mouse button is clicked.
        /// </summary>
        public abstract Color OutlookNavPanePressedOverflowButtonGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use for the header of a selected group.
        /// </summary>
        public abstract Color OutlookNavPaneSelectedGroupHeaderGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use for the header of a selected group.
        /// </summary>
        public abstract Color OutlookNavPaneSelectedGroupHeaderGradientDark { get; }

        /// <summary>
        /// Returns the text foreground color for an ExplorerBarGroup that is selected, but it is no longer expanded or being hovered over with the mouse
        /// </summary>
        public abstract Color OutlookNavPaneSelectedGroupHeaderForecolor { get; }

        /// <summary>
        /// Returns the icon background color of the navigation area when the mouse is over the overflow area, but the mouse button is clicked.
        /// </summary>
        public abstract Color OutlookNavPaneSelectedOverflowButtonGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient used in the overflow button of the navigation area when the mouse is over the button, but the mouse button is clicked.
        /// </summary>
        public abstract Color OutlookNavPaneSelectedOverflowButtonGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient used in the UltraExplorerBar splitter when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneSplitterGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient used in the UltraExplorerBar splitter when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneSplitterGradientDark { get; }

        /// <summary>
        /// Returns the darkest color used to draw the square dots in the UltraExplorerBar splitter when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneSplitterDarkSquare { get; }

        /// <summary>
        /// Returns the lightest color used to draw the square dots in the UltraExplorerBar splitter when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneSplitterLightSquare { get; }

        /// <summary>
        /// Returns the middle color used to draw the square dots in the UltraExplorerBar splitter when its ShowNavigationArea property is set to ShowNavigationArea.Auto.
        /// </summary>
        public abstract Color OutlookNavPaneSplitterMiddleSquare { get; }

        /// <summary>
        /// Returns the light (top) color of the gradient used in labels and separators inside an explorer bar.
        /// </summary>
        public abstract Color OutlookNavPaneLabelItemGradientLight { get; }

        /// <summary>
        /// Returns the dark (bottom) color of the gradient used in labels and separators inside an explorer bar.
        /// </summary>
        public abstract Color OutlookNavPaneLabelItemGradientDark { get; }

        /// <summary>
        /// Returns the color of text for items that have no image.
        /// </summary>
        public abstract Color OutlookNavPaneItemWithNoImageForeColor { get; }
        /// <summary>
        /// Returns the color of the border for the popup menu.
        /// </summary>
        public abstract Color PopupMenuBorder { get; }

        /// <summary>
        /// Returns the starting color of the gradient to use when a ButtonTool whose InstanceProps.IsToolOpen property is true.
        /// </summary>
        public abstract Color PopupMenuToolOpenGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient to use when a ButtonTool whose InstanceProps.IsToolOpen property is true.
        /// </summary>
        public abstract Color PopupMenuToolOpenGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient Tool background when a Tool is pressed and is not highlighted.
        /// </summary>
        public abstract Color PressedGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient Tool background when a Tool is pressed and is not highlighted.
        /// </summary>
        public abstract Color PressedGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient that is used when a QuickCustomizeTool is pressed.
        /// </summary>
        public abstract Color QuickCustomizeGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient that is used when a QuickCustomizeTool is pressed.
        /// </summary>
        public abstract Color QuickCustomizeGradientDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient that is used when a QuickCustomizeTool is pressed when a DockableWindow, FloatingWindow, or FloatingToolsWindow is also active.
        /// </summary>
        public abstract Color QuickCustomizeOpenGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient that is used when a QuickCustomizeTool is pressed when a DockableWindow, FloatingWindow, or FloatingToolsWindow is also active.
        /// </summary>
        public abstract Color QuickCustomizeOpenGradientDark { get; }

        /// <summary>
        /// Returns the color to use when a QuickCustomizeTool is pressed when a FloatingToolsWindow is also active.
        /// </summary>
        public abstract Color QuickCustomizeOpenFloating { get; }

        /// <summary>
        /// Returns the light color used for the to draw GrabHandles when using the NormalColor Theme.
        /// </summary>
        public abstract Color SeparatorLight { get; }

        /// <summary>
        /// Returns the dark color used for the to draw GrabHandles when using the NormalColor Theme.
        /// </summary>
        public abstract Color SeparatorDark { get; }

        /// <summary>
        /// Returns the light color used for the active caption of a task pane.
        /// </summary>
        public abstract Color TaskPaneActiveCaptionLight { get; }

        /// <summary>
        /// Returns the dark color used for the active caption of a task pane.
        /// </summary>
        public abstract Color TaskPaneActiveCaptionDark { get; }

        /// <summary>
        /// Returns the color used for the border around the UltraTaskPane control.
        /// </summary>
        public abstract Color TaskPaneBorder { get; }

        /// <summary>
        /// Returns the color to use for the background canvas in the content area (i.e. the items area) of a task pane.
        /// </summary>
        public abstract Color TaskPaneContentArea { get; }

        /// <summary>
        /// Returns the color to use for the background canvas in the navigation area of a task pane.
        /// </summary>
        public abstract Color TaskPaneNavigationArea { get; }

        /// <summary>
        /// Returns the darker, bottommost color used in the gradient of the separator between buttons in the navigation area of a task pane.
        /// </summary>
        public abstract Color TaskPaneNavigationToolSeparatorDark { get; }

        /// <summary>
        /// Returns the starting color of the gradient used in the separator between buttons in the navigation area of a task pane.
        /// </summary>
        public abstract Color TaskPaneNavigationToolSeparatorLight { get; }

        /// <summary>
        /// Returns the normal color that may be used by a custom painter when drawing up or down task pane scroll buttons.
        /// </summary>
        public abstract Color TaskPaneScrollButton { get; }

        /// <summary>
        /// Returns the border color of the up or down task pane scroll buttons at their normal state (i.e. not highlighted).
        /// </summary>
        public abstract Color TaskPaneScrollButtonBorder { get; }

        /// <summary>
        /// Returns the color used for tearaway/grab bars above DockableWindow, FloatingWindow, and FloatingToolsWindow objects.
        /// </summary>
        public abstract Color TearawayStrip { get; }

        /// <summary>
        /// Returns the dark color used for DockableWindow, FloatingWindow and FloatingToolsWindow corners when this theme is in effect.
        /// </summary>
        public abstract Color ToolbarCornerShadowDark { get; }

        /// <summary>
        /// Returns the light color used for DockableWindow, FloatingWindow and FloatingToolsWindow corners when this theme is in effect.
        /// </summary>
        public abstract Color ToolbarCornerShadowLight { get; }

        /// <summary>
        /// Returns the middle color used for DockableWindow, FloatingWindow and FloatingToolsWindow corners when this theme is in effect.
        /// </summary>
        public abstract Color ToolbarCornerShadowMedium { get; }

        /// <summary>
        /// Returns the starting color of the gradient background for the Toolbar tools background.
        /// If the ColorTheme is NormalColor, this is also the starting color of the caption area for a docked DockableWindow or a FloatingWindow.
        /// </summary>
        public abstract Color ToolbarGradientLight { get; }

        /// <summary>
        /// Returns the ending color of the gradient background for the Toolbar tools background.
        /// If the ColorTheme is NormalColor, this is also the ending color of the caption area for a docked DockableWindow or a FloatingWindow.
        /// </summary>
        public abstract Color ToolbarGradientDark { get; }

        /// <summary>
        /// Returns the color used for the line at the base of a menu bar.
        /// </summary>
        public abstract Color ToolbarUnderline { get; }

        /// <summary>
        /// Returns the outline color of a tool including MenuTools.
        /// </summary>
        public abstract Color ToolBorder { get; }

        /// <summary>
        /// Returns the outline color of a tool when it's "pressed" (i.e. MouseDown).
        /// </summary>
        public abstract Color ToolBorderMouseDown { get; }

        /// <summary>
        /// Event that gets raised when the attribute of the theme changes (for example themes get switched).
        /// </summary>
        protected static event EventHandler NonThemeColorsRefreshNeeded
        {
            // The add and remove accessors are synchronized so concurrent subscriptions do not
            // lose a handler while the static delegate is being combined. Because the event is
            // static, it locks on the type. The raise path in OnNonThemeColorsRefreshNeeded takes
            // no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                nonThemeColorsRefreshNeeded += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                nonThemeColorsRefreshNeeded -= value;
            }
        }

        #region UseThemes

        /// <summary>
        /// True only when every condition holds: the application is themed, its controls are
        /// themed, a non-empty theme name is reported, and the theme comes from the Microsoft
        /// styles file. The null check comes before the Length check so that a null name
        /// short-circuits instead of throwing.
        /// </summary>
        private static bool UseThemes
        {
            get
            {
                // Even in non-themed mode the msstyles take priority, so they need to be checked.
                // 
                return 
                    XPThemes.IsAppThemed 
                    // When partial theming is used and controls are not themed, the msstyles are
                    // not enabled either.
                    // 
                    && XPThemes.AppControlsThemeThemed

                    && null != XPThemes.CurrentThemeName
                    && XPThemes.CurrentThemeName.Length > 0
                    // We can only determine the theme if it's in the Microsoft theme
                    // resource file.
                    // 
                    && XPThemes.IsMicrosoftThemeFile;
            }
        }

        /// <summary>
        /// These three fields form a static cache shared by every derived table. A lastThemeIndex
        /// of -1 means nothing has been computed yet; it is never returned once the themed branch
        /// has run at least once with new names.
        /// </summary>
        private static string lastThemeName = null;
        private static string lastThemeFileName = null;
        private static int lastThemeIndex = -1;

        // The current theme index every MicrosoftColorTable derived class
        // can use to avoid comparing theme names repeatedly. These constants
        // can be used in the case statements to figure out what theme is in effect.
        // 
        private static readonly int BLUE_THEME = 0;
        /// <summary>
        /// GREEN_THEME and SILVER_THEME are private, so derived classes can only compare against
        /// NO_THEME by name and must use the literal values for the colored themes.
        /// </summary>
        private static readonly int GREEN_THEME = 1;
        private static readonly int SILVER_THEME = 2;
        
        /// <summary>
        /// This constant can be used in a switch statement to check for no theme being
        /// applied.
        /// </summary>
        protected static readonly int NO_THEME = 3;

        /// <summary>
        /// Returns one of BLUE_THEME, GREEN_THEME, SILVER_THEME or NO_THEME for use in switch
        /// statements in derived tables. Reading this property can raise
        /// NonThemeColorsRefreshNeeded as a side effect, so it should not be read from inside a
        /// handler of that event unless the repeated call is acceptable. The static cache fields
        /// are read and written without locking, so concurrent reads from several threads may each
        /// do the file check.
        /// </summary>
        protected static int CurrentThemeIndex
        {
            get
            {
                if ( UseThemes )
                {
                    // This value is always overwritten before it is read; it ends up true only
                    // when the theme file checks below pass.
                    bool useCache = true;
                    string currentThemeName = XPThemes.CurrentThemeName;
                    string currentThemeFileName = XPThemes.CurrentThemeFileName;

                    // When both the theme name and theme file name match the previous call, the
                    // cached index is returned without touching the file system and without
                    // raising NonThemeColorsRefreshNeeded, so the event fires only when the theme
                    // actually changes to or stays in a no-theme state on a fresh evaluation. The
                    // comparison uses string equality, so a null name on both sides also counts as
                    // a match.
                    if ( currentThemeName == lastThemeName && currentThemeFileName == lastThemeFileName )
                        return lastThemeIndex;

                    // The cached name and file name are updated before the index is computed, so
                    // if anything below throws, the next call will see matching names and return
                    // whatever lastThemeIndex held before, which may be -1 on the very first call.
                    lastThemeName = currentThemeName;
                    lastThemeFileName = currentThemeFileName;

                    // If there is a microsoft theme file and the current theme is not from it or
                    // there is no theme file that we have an entry for, then don't use themes.
                    useCache = File.Exists( currentThemeFileName )
						&& 0 == string.Compare( Path.GetFileName( currentThemeFileName ), DefaultXpThemeFile, true );

                    if ( useCache )
                    {
                        // The color scheme names are compared with exact, case-sensitive equality,
                        // so a scheme whose name differs only in case maps to NO_THEME. Any
                        // unrecognized scheme inside the default styles file also maps to NO_THEME
                        // rather than to one of the three colored indexes.
                        if ( "HomeStead" == currentThemeName )
                            lastThemeIndex = MicrosoftColorTable.GREEN_THEME;
                        else if ( "Metallic" == currentThemeName )
                            lastThemeIndex = MicrosoftColorTable.SILVER_THEME;
                        else if ( "NormalColor" == currentThemeName )
                            lastThemeIndex = MicrosoftColorTable.BLUE_THEME;
                        else
                            lastThemeIndex = MicrosoftColorTable.NO_THEME;
                    }
                    else
                    {
                        lastThemeIndex = MicrosoftColorTable.NO_THEME;
					}

					// Subscribers are notified only after lastThemeIndex has been set, so a
					// handler that reads CurrentThemeIndex again hits the cache and gets NO_THEME
					// instead of recursing into this getter.
					if ( MicrosoftColorTable.NO_THEME == lastThemeIndex )
						MicrosoftColorTable.OnNonThemeColorsRefreshNeeded();

                    return lastThemeIndex;
                }
                else
                {
					// Unlike the themed branch, this branch has no cache: every read while themes
					// are off raises NonThemeColorsRefreshNeeded again, so handlers must tolerate
					// being called repeatedly for the same state. The cached names are left
					// untouched here, so switching themes back on later compares against the last
					// themed values.
					MicrosoftColorTable.OnNonThemeColorsRefreshNeeded();

					return MicrosoftColorTable.NO_THEME;
                }
            }
        }
		#endregion // UseThemes

		/// <summary>
		/// The event is raised with a null sender because it is static and not tied to any table
		/// instance; handlers must not rely on the sender. The field is read once for the null
		/// check and again for the call, so a handler removed on another thread in between could
		/// leave a null delegate to invoke.
		/// </summary>
		private static void OnNonThemeColorsRefreshNeeded()
		{
			if ( null != nonThemeColorsRefreshNeeded )
				nonThemeColorsRefreshNeeded( null, new EventArgs() );
		}
    }
}
