/*
 * Builds and caches the styling description of each web control: an AppStyleInfo holding a name, a
 * CSS file name, a class prefix and an ordered list of RoleInfo entries. GetAppStyleInfo by index
 * checks the catalog array first. On a miss it runs the matching Create method and stores the
 * result, so later requests get the stored entry. The name and file-name lookups walk the slots in
 * order and build any slot that is still empty. A role's second argument is a position in the
 * Shared entry's role list, which GetBaseRoleName turns back into a name, and the nested enums
 * give each role's position within its own control's list. The combo entry is derived from the
 * grid entry, so asking for it builds the grid entry as well.
 */
using System;
using System.ComponentModel;

namespace Infragistics.WebUI.Shared.AppStyling
{
    /// @exclude
    public sealed class StyleInfoCatalog
    {
        #region String constants

        /// <summary>
        /// Role names used by the Shared entry. Other entries reuse these same strings for their
        /// matching roles, so a Button role in the tab or text-edit list has the same name that
        /// GetBaseRoleName returns for SharedRoles.ButtonNormal (2).
        /// </summary>
        private const string Shared_Control = "Control";
        private const string Shared_Button = "Button";
        private const string Shared_ButtonHover = "ButtonHover";
        private const string Shared_ButtonPressed = "ButtonPressed";
        private const string Shared_ButtonDisabled = "ButtonDisabled";
        /// <summary>
        /// Hover, Selected and Disabled sit at Shared positions 6, 7 and 8, which are the
        /// HoverState, SelectedState and DisabledState values of SharedRoles.
        /// </summary>
        private const string Shared_Hover = "Hover";
        private const string Shared_Selected = "Selected";
        private const string Shared_Disabled = "Disabled";
        private const string Shared_Header = "Header";
        private const string Shared_Footer = "Footer";
        /// <summary>
        /// Item and Alt sit at Shared positions 1 and 14. The grid's Alt selector nests the Alt
        /// class inside an Item body, as TBODY.igtbl_xxxItem TR.igtbl_xxxAlt TD.
        /// </summary>
        private const string Shared_Item = "Item";
        private const string Shared_Alt = "Alt";
        private const string Shared_DropDown = "DropDown";
        /// <summary>
        /// The edit names sit at Shared positions 11 (EditWithButtons), 12 (Edit), 13
        /// (EditInContainer) and 16 (EditSelected). Edit is the one that SharedRoles calls
        /// EditField.
        /// </summary>
        private const string Shared_EditWithButtons = "EditWithButtons";
        private const string Shared_Edit = "Edit";
        private const string Shared_EditInContainer = "EditInContainer";
        private const string Shared_EditSelected = "EditSelected";

        /// <summary>
        /// Calendar role names. The calendar view entry also uses Day, WeekendDay, OtherMonthDay
        /// and TodayDay, and the month view entry uses OtherMonthDay.
        /// </summary>
        private const string Calendar_Calendar = "Calendar";
        private const string Calendar_Day = "Day";
        private const string Calendar_OtherMonthDay = "OtherMonthDay";
        private const string Calendar_WeekendDay = "WeekendDay";
        private const string Calendar_WeekendDayMajor = "WeekendDayMajor";
        private const string Calendar_SelectedDay = "SelectedDay";
        private const string Calendar_TodayDay = "TodayDay";
        /// <summary>
        /// In the calendar entry DOW maps to the Shared Header role and NextPrev to the Shared
        /// Button role; the other calendar names are local (-1).
        /// </summary>
        private const string Calendar_DOW = "DOW";
        private const string Calendar_NextPrev = "NextPrev";

        // DateChooser - Begin
        private const string DateChooser_Calendar = "Calendar";
        // DateChooser - End

        // Tree - Begin
        private const string Tree_Island = "Island";
        /// <summary>
        /// Tree role names. Node is the only one tied to a Shared role, Item, while Island, Parent,
        /// Leaf and Root are tree-only.
        /// </summary>
        private const string Tree_Node = "Node";
        private const string Tree_Parent = "Parent";
        private const string Tree_Leaf = "Leaf";
        private const string Tree_Root = "Root";
        // Tree - End

        // Menu - Begin
        private const string Menu_Island = "Island";
        /// <summary>
        /// These menu names hold the same text as the tree constants Island, Parent and Leaf; each
        /// entry keeps its own role list and CSS prefix.
        /// </summary>
        private const string Menu_Parent = "Parent";
        private const string Menu_Leaf = "Leaf";
        private const string Menu_TopLevelLeaf = "TopLevelLeaf";
        private const string Menu_TopLevelParent = "TopLevelParent";
        private const string Menu_Separator = "Separator";
        /// <summary>
        /// TopLevelHover and TopSelected are menu state roles at priority 100, and only TopSelected
        /// maps to a Shared role, SelectedState.
        /// </summary>
        private const string Menu_TopLevelHover = "TopLevelHover";
        private const string Menu_TopSelected = "TopSelected";
        // Menu - End

        // Grid - Begin
        private const string Grid_Label = "Label";
        /// <summary>
        /// Grid-only role names, all local (-1) in the grid list. ExpArea, GrpItem and the Fxd
        /// names also appear as class suffixes inside the grid selector texts, for example
        /// TD.igtbl_xxxFxdCell.
        /// </summary>
        private const string Grid_ExpArea = "ExpArea";
        private const string Grid_GrpItem = "GrpItem";
        private const string Grid_DropDownSel = "DropDownSel";
        private const string Grid_FxdCell = "FxdCell";
        private const string Grid_FxdHeader = "FxdHeader";
        private const string Grid_FxdFooter = "FxdFooter";
        private const string Grid_PagerArea = "PagerArea";
        private const string Grid_PageCurrent = "PageCurrent";
        private const string Grid_PageLink = "PageLink";
        /// <summary>
        /// The active border role names differ from the class text in their selectors:
        /// ActiveBorderTopBottom is matched as igtbl_xxxActiveBorder_TB, and Left and Right as
        /// ActiveBorder_L and ActiveBorder_R.
        /// </summary>
        private const string Grid_ActiveBorder_TopBottom = "ActiveBorderTopBottom";
        private const string Grid_ActiveBorder_Left = "ActiveBorderLeft";
        private const string Grid_ActiveBorder_Right = "ActiveBorderRight";
        private const string Grid_GroupByBox = "GroupByBox";
        private const string Grid_GroupBandLabel = "GroupBandLabel";
        private const string Grid_AddNewBox = "AddNewBox";
        /// <summary>
        /// FilterOperandButton is the last grid role, at position 25, one below GridRoles.Length.
        /// </summary>
        private const string Grid_FilterOperandButton = "FilterOperandButton";
        // Grid - End

        // Toolbar - Begin
        private const string Toolbar_Label = "Label";
        /// <summary>
        /// Toolbar_Label has the same text as Grid_Label, and Toolbar_Separator the same as
        /// Menu_Separator. All three of these toolbar roles map to the Shared Item role.
        /// </summary>
        private const string Toolbar_Separator = "Separator";
        private const string Toolbar_Control = "Control";
        private const string Toolbar_TextBox = "TextBox";
        // Toolbar - End

        // NavBar - Begin
        private const string NavBar_Control = "Control";
        //NavBar - End

        // Tab - Begin
        private const string Tab_Control_Outer = "Control_Outer";
        /// <summary>
        /// Tab role stems. CreateWebTabStyleInfo always appends an orientation suffix, and _Rounded
        /// as well for the rounded set, so none of these strings appears in a list on its own.
        /// </summary>
        private const string Tab_DefaultTab = "DefaultTab";
        private const string Tab_HoverTab = "HoverTab";
        private const string Tab_SelectedTab = "SelectedTab";
        private const string Tab_DisabledTab = "DisabledTab";
        private const string Tab_Separator = "Separator";
        /// <summary>
        /// Orientation suffixes for orient values 0 to 3, picked by the switch in
        /// CreateWebTabStyleInfo.
        /// </summary>
        private const string Tab_SuffixTop = "_Top";
        private const string Tab_SuffixBottom = "_Bottom";
        private const string Tab_SuffixLeft = "_Left";
        private const string Tab_SuffixRight = "_Right";
        /// <summary>
        /// Added after the orientation suffix, giving names such as SelectedTab_Top_Rounded.
        /// </summary>
        private const string Tab_SuffixRounded = "_Rounded";
        /// <summary>
        /// Added after DefaultTab and the orientation suffix for the edge role, for example
        /// DefaultTab_Bottom_Edge; it is never combined with _Rounded.
        /// </summary>
        private const string Tab_SuffixEdge = "_Edge";
        // Tab - End

        // WeekView - Begin
        private const string WeekView_Control = "Control";
        /// <summary>
        /// Week view names, shared by the month, day and calendar view entries. Control,
        /// CaptionHeader, DayHeader and NavigationButton appear in all four lists, though with
        /// different Shared bases in each.
        /// </summary>
        private const string WeekView_CaptionHeader = "CaptionHeader";
        private const string WeekView_NavigationButton = "NavigationButton";
        private const string WeekView_DayHeader = "DayHeader";
        private const string WeekView_TodayHeader = "TodayHeader";
        private const string WeekView_ActiveDayHeader = "ActiveDayHeader";
        private const string WeekView_Day = "Day";
        private const string WeekView_DayArea = "DayArea";
        private const string WeekView_ActiveDay = "ActiveDay";
        /// <summary>
        /// Appointment and SelectedAppointment appear in the week, month and day view lists, with
        /// the selected form at a higher priority in each: 0 and 20 in the week and month views, 15
        /// and 30 in the day view.
        /// </summary>
        private const string WeekView_Appointment = "Appointment";
        private const string WeekView_SelectedAppointment = "SelectedAppointment";
        private const string WeekView_ReminderIcon = "ReminderIcon";
        private const string WeekView_AllDayEvent = "AllDayEvent";
        // WeekView - End

        // ListBar - Begin
        private const string ListBar_Control_Exp = "Control_Exp";
        /// <summary>
        /// In the list bar, Group is local at priority 140, while Item maps to Shared Item at 160.
        /// </summary>
        private const string ListBar_Group = "Group";
        private const string ListBar_Item = "Item";
        private const string ListBar_ItemSelected = "ItemSelected";
        private const string ListBar_ItemHover = "ItemHover";
        /// <summary>
        /// The _Exp forms repeat the group and item roles at positions 5 to 8, with the same
        /// priorities and Shared bases as their plain forms at 1 to 4.
        /// </summary>
        private const string ListBar_Group_Exp = "Group_Exp";
        private const string ListBar_Item_Exp = "Item_Exp";
        private const string ListBar_ItemSelected_Exp = "ItemSelected_Exp";
        private const string ListBar_ItemHover_Exp = "ItemHover_Exp";
        /// <summary>
        /// Group button names hold the same text as Shared_Button and Shared_ButtonHover, plus
        /// ButtonSelected, which maps to Shared ButtonPressed.
        /// </summary>
        private const string ListBar_GroupButton = "Button";
        private const string ListBar_GroupButtonSelected = "ButtonSelected";
        private const string ListBar_GroupButtonHover = "ButtonHover";
        /// <summary>
        /// Header state names, which the panel entry reuses and maps all three to Shared Header. In
        /// the list bar only HeaderHover maps to a Shared role (HoverState); the collapsed and
        /// expanded headers are local.
        /// </summary>
        private const string ListBar_HeaderHover = "HeaderHover";
        private const string ListBar_HeaderCollapsed = "HeaderCollapsed";
        private const string ListBar_HeaderExpanded = "HeaderExpanded";
        // ListBar - End

        #endregion

        #region Static fields

        ///<exclude/>
        public static string SelectorStyleSetNamePlaceHolder = "xxx";

        /// <summary>
        /// Lazily filled cache of built entries, one slot per StyleInfoNames value that
        /// GetAppStyleInfo handles. Its length bounds the accepted index, so a new control type
        /// needs a larger array as well as a switch case and a Create method.
        /// </summary>
        private static AppStyleInfo[] catalog = new AppStyleInfo[21];

        #endregion

        #region Private methods

        /// <summary>
        /// Creates the base entry that the other entries point into. A RoleInfo's second argument
        /// stores a position in this list, and SharedRoles numbers the first 17 positions in the
        /// same order, so Control is 0, Button is 2 and EditSelected is 16. The roles here pass -1
        /// because they are the base list.
        /// </summary>
        private static AppStyleInfo CreateSharedStyleInfo()
        {
            // Body comes after EditSelected at position 17, which SharedRoles has no member for,
            // and it is the only Shared role with a non-null third argument. Inserting a role
            // above it would shift every SharedRoles value that the other entries use.
            return new AppStyleInfo("Shared", "ig_shared.css", "ig_", new RoleInfo[]{
                new RoleInfo(Shared_Control, -1, null, 0),
                new RoleInfo(Shared_Item, -1, null, 0),
                new RoleInfo(Shared_Button, -1, null, 0),
                new RoleInfo(Shared_ButtonHover, -1, null, 0),
                new RoleInfo(Shared_ButtonPressed, -1, null, 0),
                new RoleInfo(Shared_ButtonDisabled, -1, null, 0),
                new RoleInfo(Shared_Hover, -1, null, 0),
                new RoleInfo(Shared_Selected, -1, null, 0),
                new RoleInfo(Shared_Disabled, -1, null, 0),
                new RoleInfo(Shared_Header, -1, null, 0),
                new RoleInfo(Shared_Footer, -1, null, 0),
                new RoleInfo(Shared_EditWithButtons, -1, null, 0),
                new RoleInfo(Shared_Edit, -1, null, 0),
                new RoleInfo(Shared_EditInContainer, -1, null, 0),
                new RoleInfo(Shared_Alt, -1, null, 0), 
                new RoleInfo(Shared_DropDown, -1, null, 0),
                new RoleInfo(Shared_EditSelected, -1, null, 0),
                new RoleInfo("Body", -1, "Body", 0)
            });
        }

        /// <summary>
        /// Builds one tab entry per orientation. GetAppStyleInfo calls it with 0 to 3 for WebTab0
        /// to WebTab3 and caches each result in its own slot, so the four entries differ only in
        /// the suffix on their tab role names and share ig_tab.css.
        /// </summary>
        private static AppStyleInfo CreateWebTabStyleInfo( int orient )
        {
            string sSuffix;
            // Orientation picks the suffix: 0 gives _Top, 1 gives _Bottom, 2 gives _Left, and 3 or
            // any other value falls to _Right, so an out-of-range number still yields a complete
            // entry.
            switch( orient )
            {
                case 0 : sSuffix = Tab_SuffixTop; break;
                case 1 : sSuffix = Tab_SuffixBottom; break;
                case 2 : sSuffix = Tab_SuffixLeft; break;
                default: sSuffix = Tab_SuffixRight; break;
            }
            // For orient 2 this gives _Left_Rounded, so the role names become DefaultTab_Left,
            // HoverTab_Left_Rounded and, for the edge role, DefaultTab_Left_Edge.
            string sSuffixRounded = sSuffix + Tab_SuffixRounded;

            // Positions follow TabRoles: the Control name sits at Content (0), the four plain tabs
            // at 2 to 5, Separator at 6, the rounded tabs at 7 to 10, the edge at 11, and the
            // Shared button states at 12 to 15 as the scroll buttons. Priorities rise from default
            // 0 through hover 10 and selected 20 to disabled 30.
            return new AppStyleInfo("WebTab", "ig_tab.css", "igtab_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0 ),
                new RoleInfo( Tab_Control_Outer, -1, null, 0),
                new RoleInfo( Tab_DefaultTab + sSuffix, -1, null, 0 ),
                new RoleInfo( Tab_HoverTab + sSuffix, -1, null, 10 ),
                new RoleInfo( Tab_SelectedTab + sSuffix, -1, null, 20 ),
                new RoleInfo( Tab_DisabledTab + sSuffix, -1, null, 30 ),
                new RoleInfo( Tab_Separator + sSuffix, -1, null, 10 ) ,             
                new RoleInfo( Tab_DefaultTab + sSuffixRounded, -1, null, 0 ),
                new RoleInfo( Tab_HoverTab + sSuffixRounded, -1, null, 10 ),
                new RoleInfo( Tab_SelectedTab + sSuffixRounded, -1, null, 20 ),
                new RoleInfo( Tab_DisabledTab + sSuffixRounded, -1, null, 30 ),
                new RoleInfo( Tab_DefaultTab + sSuffix + Tab_SuffixEdge, -1, null, 0 ),
                new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 0 ),
                new RoleInfo( Shared_ButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover, null, 1 ),
                new RoleInfo( Shared_ButtonPressed, (int)StyleInfoCatalog.SharedRoles.ButtonPressed, null, 2 ),
                new RoleInfo( Shared_ButtonDisabled, (int)StyleInfoCatalog.SharedRoles.ButtonDisabled, null, 3 )
            });
        }

        /// <summary>
        /// Toolbar roles in ToolbarRoles order. Label, TextBox and Separator all point at the
        /// Shared Item role but keep their own names.
        /// </summary>
        private static AppStyleInfo CreateWebToolbarStyleInfo()
        {
            // Priorities step by ten per state (Control 0, Item 10, Button 20, ButtonHover 30,
            // ButtonPressed 40), then jump to 60 for the last three roles, which share that value.
            return new AppStyleInfo("WebToolbar", "ig_toolbar.css", "igtb_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0 ),
                new RoleInfo( Shared_Item, (int)StyleInfoCatalog.SharedRoles.Item, null, 10 ),
                new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 10 * 2 ),                 
                new RoleInfo( Shared_ButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover, null, 10 * 3 ),
                new RoleInfo( Shared_ButtonPressed, (int)StyleInfoCatalog.SharedRoles.ButtonPressed, null, 10 * 4 ),
                new RoleInfo( Toolbar_Label, (int)StyleInfoCatalog.SharedRoles.Item, null, 10 * 6 ),
                new RoleInfo( Toolbar_TextBox, (int)StyleInfoCatalog.SharedRoles.Item, null, 10 * 6 ) ,
                new RoleInfo( Toolbar_Separator, (int)StyleInfoCatalog.SharedRoles.Item, null, 10 * 6 ) 
            });
        }

        /// <summary>
        /// Uses the same first five roles and priorities as the toolbar entry, in NavbarRoles
        /// order, under its own CSS file and ignb_ prefix.
        /// </summary>
        private static AppStyleInfo CreateWebNavBarStyleInfo()
        {
            return new AppStyleInfo("WebNavBar", "ig_navbar.css", "ignb_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0 ),
                new RoleInfo( Shared_Item, (int)StyleInfoCatalog.SharedRoles.Item, null, 10 ),
                new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal,  null, 10 * 2 ),
                new RoleInfo( Shared_ButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover, null, 10 * 3 ),
                new RoleInfo( Shared_ButtonPressed, (int)StyleInfoCatalog.SharedRoles.ButtonPressed, null, 10 * 4 )
            });
        }

        /// <summary>
        /// Tree roles in TreeRoles order. Control, Node, Disabled, Hover, Edit and Selected point
        /// at Shared roles, while Island, Parent, Leaf and Root are local.
        /// </summary>
        private static AppStyleInfo CreateWebTreeStyleInfo()
        {
            // Root is raised to 50, Hover and Selected share 100, and Disabled sits one higher at
            // 101; the remaining roles stay at 0.
            return new AppStyleInfo("WebTree", "ig_tree.css", "igtr_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0 ),
                new RoleInfo( Tree_Island, -1, null, 0 ),
                new RoleInfo( Tree_Node, (int)StyleInfoCatalog.SharedRoles.Item, null, 0 ),
                new RoleInfo( Tree_Parent, -1, null, 0 ),
                new RoleInfo( Tree_Leaf, -1, null, 0 ),
                new RoleInfo( Tree_Root, -1, null, 50 ),
                new RoleInfo( Shared_Disabled, (int)StyleInfoCatalog.SharedRoles.DisabledState, null, 101 ),
                new RoleInfo( Shared_Hover, (int)StyleInfoCatalog.SharedRoles.HoverState, null, 100 ),
                new RoleInfo( Shared_Edit, (int)StyleInfoCatalog.SharedRoles.EditField, null, 0 ),
                new RoleInfo( Shared_Selected, (int)StyleInfoCatalog.SharedRoles.Item, null, 100 )
            });
        }

        /// <summary>
        /// Builds the grid entry, whose 26 roles follow GridRoles from Control (0) to
        /// FilterOperandButton (25). The combo entry copies this list by position, so reordering it
        /// also changes what the combo's indexes address. Position 6 holds the Label role, which
        /// GridRoles names RowSelector, and position 11 holds DropDownSel, named DropDownHighlight
        /// there.
        /// </summary>
        private static AppStyleInfo CreateWebGridStyleInfo()
        {
            // Unlike the other entries, most grid roles carry a selector text as the third
            // argument, concatenated when this method first runs. With the placeholder at xxx, the
            // first Item selector reads TBODY.igtbl_xxxItem TR TD. A change to
            // SelectorStyleSetNamePlaceHolder only reaches entries built after it. Edit and Button
            // take Item plus 75, which is 175.
            return new AppStyleInfo("WebGrid", "ig_grid.css", "igtbl_", new RoleInfo[]{
               new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, (int)StyleInfoCatalog.GridPriorities.Control ),
               new RoleInfo( Shared_Item, (int)StyleInfoCatalog.SharedRoles.Item, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TD, " +
                                                                                  "THEAD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TH, " +
                                                                                  "TFOOT.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TH, " +
                                                                                  "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TH", (int)StyleInfoCatalog.GridPriorities.Item ),

               new RoleInfo( Shared_Alt, (int)StyleInfoCatalog.SharedRoles.AlternateItem, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Shared_Alt + " TD", (int)StyleInfoCatalog.GridPriorities.AltItem ),
               
               new RoleInfo( Shared_Selected, (int)StyleInfoCatalog.SharedRoles.SelectedState, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Shared_Selected + " TD, " +
                                                                                              "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Shared_Item + " TR TD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Shared_Selected + ", " +
                                                                                              ".igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Shared_Selected, 
                                                                                              (int)StyleInfoCatalog.GridPriorities.Selection ),

               new RoleInfo( Shared_Header, (int)StyleInfoCatalog.SharedRoles.Header, "THEAD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH, " +
                                                                                      "TFOOT.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH, " +
                                                                                      "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH", (int)StyleInfoCatalog.GridPriorities.Header),
               new RoleInfo( Shared_Footer, (int)StyleInfoCatalog.SharedRoles.Footer, "TFOOT.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Footer + " TR TH", (int)StyleInfoCatalog.GridPriorities.Footer),

               new RoleInfo( Grid_Label, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_Label
, (int)StyleInfoCatalog.GridPriorities.HeaderOverride),
               new RoleInfo( Grid_ExpArea, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_ExpArea + ", " +
                                                                                      "TFOOT.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_ExpArea, (int)StyleInfoCatalog.GridPriorities.HeaderOverride),
               new RoleInfo( Grid_GrpItem, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_GrpItem, (int)StyleInfoCatalog.GridPriorities.HeaderOverride),
               new RoleInfo( Shared_Edit, (int)StyleInfoCatalog.SharedRoles.EditField, null, (int)StyleInfoCatalog.GridPriorities.Item + 75 ),

               new RoleInfo( Shared_DropDown, (int)StyleInfoCatalog.SharedRoles.DropDown, null, (int)StyleInfoCatalog.GridPriorities.DropDown ),
               new RoleInfo( Grid_DropDownSel, -1, null, (int)StyleInfoCatalog.GridPriorities.DropDownSel ),
                
               new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, (int)StyleInfoCatalog.GridPriorities.Item + 75 ),

               new RoleInfo( Grid_FxdCell, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_FxdCell, (int)StyleInfoCatalog.GridPriorities.FixedCell),
               new RoleInfo( Grid_FxdHeader, -1, "THEAD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_FxdHeader, (int)StyleInfoCatalog.GridPriorities.FixedHeader),
               new RoleInfo( Grid_FxdFooter, -1, "TFOOT.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Header + " TR TH.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + Grid_FxdFooter, (int)StyleInfoCatalog.GridPriorities.FixedFooter),
               #region Grid Paging
               new RoleInfo( Grid_PagerArea, -1, null, (int)StyleInfoCatalog.GridPriorities.PagerArea ),
               new RoleInfo( Grid_PageCurrent, -1, null, (int)StyleInfoCatalog.GridPriorities.PagerArea ),
               new RoleInfo( Grid_PageLink, -1, null, (int)StyleInfoCatalog.GridPriorities.PagerArea ),
               #endregion //Grid Paging
               #region Active Border
               new RoleInfo( Grid_ActiveBorder_TopBottom, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_TB" + ", " +
                                                                 ".igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_TB", 
                                                                 (int)StyleInfoCatalog.GridPriorities.ActiveBorder ),
               new RoleInfo( Grid_ActiveBorder_Left, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_L" + ", " +
                                                         ".igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_L", 
                                                         (int)StyleInfoCatalog.GridPriorities.ActiveBorder ),
               new RoleInfo( Grid_ActiveBorder_Right, -1, "TBODY.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder +Shared_Item + " TR TD.igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_R" + ", " +
                                                          ".igtbl_" + StyleInfoCatalog.SelectorStyleSetNamePlaceHolder + "ActiveBorder_R", 
                                                          (int)StyleInfoCatalog.GridPriorities.ActiveBorder ),
               #endregion //Active Border

               // GroupBy Related
               new RoleInfo( Grid_GroupByBox, -1, null, (int)StyleInfoCatalog.GridPriorities.GroupByBox ),
               new RoleInfo( Grid_GroupBandLabel, -1, null, (int)StyleInfoCatalog.GridPriorities.GroupBandLabel),
               
               // AddNew Box
               new RoleInfo( Grid_AddNewBox, -1, null, (int)StyleInfoCatalog.GridPriorities.AddNewBox), 

               #region FilterOperatorButton
               // Filtering Related
               new RoleInfo( Grid_FilterOperandButton, -1, null, (int)StyleInfoCatalog.GridPriorities.FilterOperandButton)
               #endregion // FilterOperatorButton
               
            });
        }

        /// <summary>
        /// Builds the combo entry from the grid entry. It keeps the 26 grid roles at their grid
        /// positions, adds two edit roles at 26 and 27, and clears Supported on 13 of the grid
        /// roles, so GridRoles values still index the combo's list.
        /// </summary>
        private static AppStyleInfo CreateWebComboStyleInfo()
        {
            // ComboRoles.Length is EditSelected + 1, which is 28: room for the 26 grid roles plus
            // the two combo roles. The grid list must stay at 26 roles so the copied roles and the
            // added ones neither overlap nor leave null slots.
            RoleInfo[] combinedRoleInfo = new RoleInfo[(int)StyleInfoCatalog.ComboRoles.Length];
            // Fetches the grid entry through the cache, so building the combo first also builds
            // and stores the grid entry.
            AppStyleInfo dropDownStyleInfo = GetAppStyleInfo(StyleInfoNames.WebGrid);
            for (int i = 0; i < dropDownStyleInfo.RoleInfo.Length; i++)
            {
                // Each slot receives RoleInfo.Clone of the grid role at the same index, and the
                // Supported changes below are made on these returned objects.
                combinedRoleInfo[i] = dropDownStyleInfo.RoleInfo[i].Clone();
            }
            // EditWithButtons and EditSelected take priorities 50 and 400 from ComboPriorities and
            // point at Shared positions 11 and 16.
            combinedRoleInfo[(int)StyleInfoCatalog.ComboRoles.EditWithButtons] = new RoleInfo(Shared_EditWithButtons, (int)StyleInfoCatalog.SharedRoles.EditWithButtons, null, (int)StyleInfoCatalog.ComboPriorities.EditWithButtons);
            combinedRoleInfo[(int)StyleInfoCatalog.ComboRoles.EditSelected] = new RoleInfo(Shared_EditSelected, (int)StyleInfoCatalog.SharedRoles.EditSelected, null, (int)StyleInfoCatalog.ComboPriorities.EditSelected);

            // Clears Supported on the dropdown pair, button, edit field, expansion area, the three
            // fixed roles, group item, add-new box, group-by box, group band label and filter
            // button. Control, Item, AlternateItem, Selected, Header, Footer, the Label at 6, the
            // pager roles and the active borders keep their copied setting.
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.DropDown].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.DropDownHighlight].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.Button].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.EditField].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.ExpansionArea].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.FixedCell].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.FixedFooter].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.FixedHeader].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.GroupItem].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.AddNewBox].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.GroupByBox].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.GroupBandLabel].Supported = false;
            combinedRoleInfo[(int)StyleInfoCatalog.GridRoles.FilterOperandButton].Supported = false;

            // Registered under its own name, ig_combo.css and the igcmb_ prefix, which are the
            // values the name and file-name lookups compare against.
            return new AppStyleInfo("WebCombo", "ig_combo.css", "igcmb_", combinedRoleInfo);
        }

        /// <summary>
        /// Menu roles in MenuRoles order. Control, Item, Header and the hover, top-selected and
        /// disabled roles map to Shared roles; the leaf, parent and top-level variants are local.
        /// </summary>
        private static AppStyleInfo CreateWebMenuStyleInfo()
        {
            // Everything is at priority 0 except Hover, TopLevelHover and TopSelected at 100 and
            // Disabled at 101, one above those three state roles.
            return new AppStyleInfo("WebMenu", "ig_menu.css", "igmn_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0 ),
                new RoleInfo( Menu_Island, -1, null, 0 ),
                new RoleInfo( Shared_Item, (int)StyleInfoCatalog.SharedRoles.Item, null, 0 ),
                new RoleInfo( Menu_Leaf, -1, null, 0 ),
                new RoleInfo( Menu_Parent, -1, null, 0 ),
                new RoleInfo( Menu_TopLevelLeaf, -1, null, 0 ),
                new RoleInfo( Menu_TopLevelParent, -1, null, 0 ),
                new RoleInfo( Shared_Header, (int)StyleInfoCatalog.SharedRoles.Header, null, 0 ),
                new RoleInfo( Menu_Separator, -1, null, 0 ),
                new RoleInfo( Shared_Hover, (int)StyleInfoCatalog.SharedRoles.HoverState, null, 100 ),
                new RoleInfo( Menu_TopLevelHover, -1, null, 100 ),
                new RoleInfo( Menu_TopSelected, (int)StyleInfoCatalog.SharedRoles.SelectedState, null, 100 ),
                new RoleInfo( Shared_Disabled, (int)StyleInfoCatalog.SharedRoles.DisabledState, null, 101 )
            });
        }

        /// <summary>
        /// Calendar roles in CalendarRoles order. Some enum names differ from the role names:
        /// NextPrev sits at PrevNext (3), Header at Title (5) and OtherMonthDay at OtherDay (9).
        /// </summary>
        private static AppStyleInfo CreateWebCalendarStyleInfo()
        {
            // Priorities run Control 1, Calendar 2, the plain parts 10, WeekendDay 20,
            // OtherMonthDay 30, WeekendDayMajor 35, TodayDay 50 and SelectedDay 100.
            return new AppStyleInfo("WebCalendar", "ig_calendar.css", "igcal_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 1 ),
                new RoleInfo( Calendar_DOW, (int)StyleInfoCatalog.SharedRoles.Header, null, 10),
                new RoleInfo( Calendar_Day , -1, null, 10),
                new RoleInfo( Calendar_NextPrev, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 10),
                new RoleInfo( Shared_Footer, (int)StyleInfoCatalog.SharedRoles.Footer, null, 10),
                new RoleInfo( Shared_Header, (int)StyleInfoCatalog.SharedRoles.Header, null, 10),
                new RoleInfo( Shared_DropDown, (int)StyleInfoCatalog.SharedRoles.DropDown, null, 10),
                new RoleInfo( Calendar_TodayDay , -1, null, 50),
                new RoleInfo( Calendar_SelectedDay , (int)StyleInfoCatalog.SharedRoles.SelectedState, null, 100),
                new RoleInfo( Calendar_OtherMonthDay , -1, null, 30),
                new RoleInfo( Calendar_WeekendDay , -1, null, 20),
                new RoleInfo( Calendar_WeekendDayMajor , -1, null, 35),
                new RoleInfo( Calendar_Calendar , -1, null, 2)
            });
        }

        /// <summary>
        /// Five roles indexed by DateChooserRoles, whose names differ from the role names: Control
        /// (0) is EditWithButtons, Edit (1) is EditInContainer, then come Calendar, Button and
        /// ButtonHover. Calendar is local, while the others point at Shared positions 11, 13, 2 and
        /// 3.
        /// </summary>
        private static AppStyleInfo CreateWebDateChooserStyleInfo()
        {
            // Roles must be kept in sync with StyleInfoCatalog.DateChooserRoles
            return new AppStyleInfo("WebDateChooser", "ig_datechooser.css", "igdc_", new RoleInfo[]{
                new RoleInfo( Shared_EditWithButtons, (int)StyleInfoCatalog.SharedRoles.EditWithButtons, null, 1),
                new RoleInfo( Shared_EditInContainer, (int)StyleInfoCatalog.SharedRoles.EditInContainer, null, 2),
                new RoleInfo( DateChooser_Calendar , -1, null, 1),
                new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 10),
                new RoleInfo( Shared_ButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover, null, 20)
            });
        }

        /// <summary>
        /// Week view roles in WeekViewRoles order, named by the WeekView constants plus the literal
        /// Today at position 7. NavigationButton maps to Shared Item here.
        /// </summary>
        private static AppStyleInfo CreateWebWeekViewStyleInfo()
        {
            // The active day and its header take 99, today's header and cell take 15 and a
            // selected appointment takes 20; the other roles stay at 0.
            return new AppStyleInfo("WebWeekView", "ig_weekview.css", "igwv_", new RoleInfo[]{
                new RoleInfo( WeekView_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0),
                new RoleInfo( WeekView_CaptionHeader, -1, null, 0),
                new RoleInfo( WeekView_DayHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 0),
                new RoleInfo( WeekView_TodayHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 15),
                new RoleInfo( WeekView_ActiveDayHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 99),
                new RoleInfo( WeekView_Day , -1, null, 0),
                new RoleInfo( WeekView_ActiveDay , -1, null, 99),
                new RoleInfo( "Today" , -1, null, 15),
                new RoleInfo( WeekView_Appointment , -1, null, 0),
                new RoleInfo( WeekView_SelectedAppointment , -1, null, 20),
                new RoleInfo( WeekView_AllDayEvent , -1, null, 0),
                new RoleInfo( WeekView_NavigationButton , (int)StyleInfoCatalog.SharedRoles.Item, null, 0),
                new RoleInfo( WeekView_DayArea , -1, null, 0)
            });
        }

        /// <summary>
        /// Reuses the week view names for its first 12 roles, in MonthViewRoles order, then adds
        /// WeekNumber, MonthDayOfWeekHeader, OtherMonthDayHeader and the calendar's OtherMonthDay
        /// at 12 to 15.
        /// </summary>
        private static AppStyleInfo CreateWebMonthViewStyleInfo()
        {
            // Base roles differ from the week view: CaptionHeader and MonthDayOfWeekHeader map to
            // Header, while DayHeader and NavigationButton are local here.
            return new AppStyleInfo("WebMonthView", "ig_monthview.css", "igmv_", new RoleInfo[]{
                new RoleInfo( WeekView_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0),
                new RoleInfo( WeekView_CaptionHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 0),
                new RoleInfo( WeekView_DayHeader, -1, null, 0),
                new RoleInfo( WeekView_TodayHeader, -1, null, 15),
                new RoleInfo( WeekView_ActiveDayHeader, -1, null, 99),
                new RoleInfo( WeekView_Day , -1, null, 0),
                new RoleInfo( WeekView_ActiveDay , -1, null, 99),
                new RoleInfo( "Today" , -1, null, 15),
                new RoleInfo( WeekView_Appointment , -1, null, 0),
                new RoleInfo( WeekView_SelectedAppointment , -1, null, 20),
                new RoleInfo( WeekView_AllDayEvent , -1, null, 0),
                new RoleInfo( WeekView_NavigationButton , -1, null, 0),
                new RoleInfo( "WeekNumber", -1, null, 0),
                new RoleInfo( "MonthDayOfWeekHeader", (int)StyleInfoCatalog.SharedRoles.Header, null, 10),
                new RoleInfo( "OtherMonthDayHeader", -1, null, 10),
                new RoleInfo( Calendar_OtherMonthDay, -1, null, 10)
            });
        }

        /// <summary>
        /// 22 roles in DayViewRoles order, mostly named by literals rather than constants, so a
        /// rename must be made here and in the enum.
        /// </summary>
        private static AppStyleInfo CreateWebDayViewStyleInfo()
        {
            // Priorities layer non-working slots at 0, working slots at 5, event areas, events,
            // appointments and plain edges at 15, labels and hover or selected event states at 20,
            // the four status edges and the navigation button at 25, and a selected appointment at
            // 30.
            return new AppStyleInfo("WebDayView", "ig_dayview.css", "igdv_", new RoleInfo[]{
                new RoleInfo( WeekView_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0),
                new RoleInfo( WeekView_CaptionHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 0),
                new RoleInfo( WeekView_DayHeader, (int)StyleInfoCatalog.SharedRoles.Header, null,0),
                new RoleInfo( WeekView_TodayHeader, -1, null, 20),
                new RoleInfo( "TimeSlotLabel", -1, null, 20),
                new RoleInfo( "TimeSlotLabelMinutes", -1, null, 20),
                new RoleInfo( "AllDayEventArea", -1, null, 15),
                new RoleInfo( WeekView_AllDayEvent, -1, null, 15),
                new RoleInfo( "AllDayEventSelected", (int)StyleInfoCatalog.SharedRoles.SelectedState, null, 20),
                new RoleInfo( "AllDayEventAreaSelected", -1, null, 20),
                new RoleInfo( "NonWorkingTimeSlot", -1, null, 0),
                new RoleInfo( "WorkingTimeSlot", -1, null, 5),
                new RoleInfo( WeekView_Appointment, -1, null, 15),
                new RoleInfo( "ActivityHover", (int)StyleInfoCatalog.SharedRoles.HoverState, null, 20),
                new RoleInfo( WeekView_SelectedAppointment, (int)StyleInfoCatalog.SharedRoles.SelectedState, null, 30),
                new RoleInfo( "ActivityEdge", -1, null, 15),
                new RoleInfo( "ActivityEdgeLeft", -1, null, 15),
                new RoleInfo( "ActivityEdgeBusy", -1, null, 25),
                new RoleInfo( "ActivityEdgeTentative", -1, null, 25),
                new RoleInfo( "ActivityEdgeOutofOffice", -1, null, 25),
                new RoleInfo( "ActivityEdgeFree", -1, null, 25),
                new RoleInfo( WeekView_NavigationButton, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 25)
            });
        }

        /// <summary>
        /// 12 roles in CalendarViewRoles order, mixing week view and calendar names. ActiveDay maps
        /// to Shared SelectedState, and NavigationButton maps to ButtonNormal.
        /// </summary>
        private static AppStyleInfo CreateWebCalendarViewStyleInfo()
        {
            // Priorities climb Day 0, OtherMonthDay 5, WeekendDay 10, NavigationButton 15,
            // TodayDay 20, ActivityDay 30 and ActiveDay 40.
            return new AppStyleInfo("WebCalendarView", "ig_calendarview.css", "igcv_", new RoleInfo[]{
                new RoleInfo( WeekView_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0),
                new RoleInfo( WeekView_CaptionHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 0),
                new RoleInfo( WeekView_DayHeader, (int)StyleInfoCatalog.SharedRoles.Header, null, 0),
                new RoleInfo( Calendar_Day, -1, null, 0),
                new RoleInfo( Calendar_WeekendDay, -1, null, 10),
                new RoleInfo( Calendar_OtherMonthDay, -1, null, 5),
                new RoleInfo( Calendar_TodayDay, -1, null, 20),
                new RoleInfo( "ActivityDay", -1, null, 30),
                new RoleInfo( WeekView_ActiveDay, (int)StyleInfoCatalog.SharedRoles.SelectedState, null, 40),
                new RoleInfo( Shared_Footer, (int)StyleInfoCatalog.SharedRoles.Footer, null, 0),
                new RoleInfo( Shared_DropDown, (int)StyleInfoCatalog.SharedRoles.DropDown, null, 0),
                new RoleInfo( WeekView_NavigationButton, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 15)
            });
        }

        /// <summary>
        /// Seven roles in which ControlWithButtons (0) is EditWithButtons and ControlWithoutButtons
        /// (1) is Edit. The button takes 10 and its hover, pressed and disabled states share 20.
        /// </summary>
        private static AppStyleInfo CreateWebTextEditStyleInfo()
        {
            // The roles in TextEditRoles should always match the list below.
            return new AppStyleInfo("WebTextEdit", "ig_textedit.css", "igtxt_", new RoleInfo[]{
                new RoleInfo( Shared_EditWithButtons, (int)StyleInfoCatalog.SharedRoles.EditWithButtons, null, 0),
                new RoleInfo( Shared_Edit, (int)StyleInfoCatalog.SharedRoles.EditField, null, 0),
                new RoleInfo( Shared_Button, (int)StyleInfoCatalog.SharedRoles.ButtonNormal, null, 10),                 
                new RoleInfo( Shared_ButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover, null, 20),
                new RoleInfo( Shared_ButtonPressed, (int)StyleInfoCatalog.SharedRoles.ButtonPressed, null, 20),
                new RoleInfo( Shared_ButtonDisabled, (int)StyleInfoCatalog.SharedRoles.ButtonDisabled, null, 20),
                new RoleInfo( Shared_EditInContainer, (int)StyleInfoCatalog.SharedRoles.EditInContainer, null, 0)
            });
        }

        /// <summary>
        /// 16 roles in ListBarRoles order, where GroupButton, GroupButtonSelected and
        /// GroupButtonHover hold the names Button, ButtonSelected and ButtonHover.
        /// </summary>
        private static AppStyleInfo CreateWebListBarStyleInfo()
        {
            // Priorities rise from Control 1 through the group button states (20, hover 40,
            // selected 60) and the header states (collapsed 80, expanded 100, hover 120) to group
            // 140, item 160, item hover 180 and item selected 200.
            return new AppStyleInfo("WebListBar", "ig_listbar.css", "iglb_", new RoleInfo[]{
                 new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 1),
                 new RoleInfo( ListBar_Group, -1,  null, 140),
                 new RoleInfo( Shared_Item, (int)StyleInfoCatalog.SharedRoles.Item,  null, 160),
                 new RoleInfo( ListBar_ItemSelected, (int)StyleInfoCatalog.SharedRoles.SelectedState,  null, 200),
                 new RoleInfo( ListBar_ItemHover, (int)StyleInfoCatalog.SharedRoles.HoverState,  null, 180),
                 new RoleInfo( ListBar_Group_Exp, -1,  null, 140),
                 new RoleInfo( ListBar_Item_Exp, (int)StyleInfoCatalog.SharedRoles.Item,  null, 160),
                 new RoleInfo( ListBar_ItemSelected_Exp, (int)StyleInfoCatalog.SharedRoles.SelectedState,  null, 200),
                 new RoleInfo( ListBar_ItemHover_Exp, (int)StyleInfoCatalog.SharedRoles.HoverState,  null, 180),
                 new RoleInfo( ListBar_GroupButton, (int)StyleInfoCatalog.SharedRoles.ButtonNormal,  null, 20),
                 new RoleInfo( ListBar_GroupButtonSelected, (int)StyleInfoCatalog.SharedRoles.ButtonPressed,  null, 60),
                 new RoleInfo( ListBar_GroupButtonHover, (int)StyleInfoCatalog.SharedRoles.ButtonHover,  null, 40),
                 new RoleInfo( ListBar_HeaderHover, (int)StyleInfoCatalog.SharedRoles.HoverState,  null, 120),
                 new RoleInfo( ListBar_HeaderCollapsed, -1,  null, 80),
                 new RoleInfo( ListBar_HeaderExpanded, -1,  null, 100),
                 new RoleInfo( ListBar_Control_Exp, (int)StyleInfoCatalog.SharedRoles.Control, null, 1)
            });
        }

        /// <summary>
        /// Six roles in WebPanelRoles order. The three header roles reuse the list bar header names
        /// and all map to Shared Header, GroupBoxControl maps to Control at priority 1, and Panel
        /// is local.
        /// </summary>
        private static AppStyleInfo CreateWebPanelStyleInfo()
        {
            return new AppStyleInfo("WebPanel", "ig_panel.css", "igpnl_", new RoleInfo[]{
                new RoleInfo( Shared_Control, (int)StyleInfoCatalog.SharedRoles.Control, null, 0),
                new RoleInfo( "GroupBoxControl", (int)StyleInfoCatalog.SharedRoles.Control, null, 1),
                new RoleInfo( "Panel", -1,  null, 0),
                new RoleInfo( ListBar_HeaderExpanded, (int)StyleInfoCatalog.SharedRoles.Header,  null, 0),
                new RoleInfo( ListBar_HeaderCollapsed, (int)StyleInfoCatalog.SharedRoles.Header,  null, 0),
                new RoleInfo( ListBar_HeaderHover, (int)StyleInfoCatalog.SharedRoles.Header,  null, 0)
            });
        }
        /// <summary>
        /// 16 roles in WebSpellCheckerDialogRoles order, all local (-1) and all named by literals.
        /// </summary>
        private static AppStyleInfo CreateWebSpellCheckerDialogStyleInfo()
        {
            // The generic Button and Label roles take priority 0, and each specific button or
            // label takes 1; the Button literal holds the same text as Shared_Button.
            return new AppStyleInfo("WebSpellCheckerDialog", "ig_spellCheckerDialog.css", "igspell_", new RoleInfo[]{
                new RoleInfo( "Wrapper", -1, null, 0),
                new RoleInfo( "DocumentTextPanel", -1, null, 0),
                new RoleInfo( "Button", -1, null, 0),
                new RoleInfo( "IgnoreButton", -1, null, 1),
                new RoleInfo( "IgnoreAllButton", -1, null, 1),
                new RoleInfo( "ChangeButton", -1, null, 1),
                new RoleInfo( "ChangeAllButton", -1, null, 1),
                new RoleInfo( "FinishButton", -1, null, 1),
                new RoleInfo( "AddButton", -1, null, 1),
                new RoleInfo( "ChangeToBox", -1, null, 0),
                new RoleInfo( "Suggestions", -1, null, 0),
                new RoleInfo( "Label", -1, null, 0),
                new RoleInfo( "ChangeToLabel", -1, null, 1),
                new RoleInfo( "SuggestionsLabel", -1, null, 1),
                new RoleInfo( "NotFoundLabel", -1, null, 1),
                new RoleInfo( "BadWord", -1, null, 0)
            });
        }

        #endregion


        #region public members

        ///<exclude/>
        private StyleInfoCatalog() { }

        ///<exclude/>
        public static string GetBaseRoleName(int baseRoleIndex)
        {
            // Returns the Shared role name for a base index stored in a RoleInfo; for 2 it reads
            // Shared position 2 and returns Button. The Shared slot is filled first when empty,
            // because the return line reads the catalog array directly rather than through
            // GetAppStyleInfo.
            if (catalog[(int)StyleInfoNames.Shared] == null)
                GetAppStyleInfo(StyleInfoNames.Shared);

            // -1 marks a role with no Shared counterpart, so it yields null instead of indexing
            // the list.
            if (baseRoleIndex == -1)
                return null;
              
            // Valid indexes run from 0 to 17, the Shared list's length minus one; Body at 17 has
            // no SharedRoles member.
            return catalog[(int)StyleInfoNames.Shared].RoleInfo[baseRoleIndex].RoleName;
        }

        ///<exclude/>
        public static AppStyleInfo GetAppStyleInfo(StyleInfoNames styleInfoIndex)
        {
            // The enum value is used directly as the catalog slot, so a StyleInfoNames member
            // whose value is 21 or more gets null.
            return GetAppStyleInfo((int)styleInfoIndex);
        }

        ///<exclude/>
        public static AppStyleInfo GetAppStyleInfo(int styleInfoIndex)
        {
            // Out-of-range indexes return null before the array is touched; with 21 slots, both -1
            // and 21 return null.
            if (styleInfoIndex >= catalog.Length || styleInfoIndex < 0)
                return null;

            // A filled slot is returned as is, so later callers receive the stored object rather
            // than a fresh build.
            AppStyleInfo styleInfo = catalog[styleInfoIndex];
            if (styleInfo != null )
                return styleInfo;

            // On a miss the index is cast back to StyleInfoNames to choose the Create method. The
            // assignment inside each return stores the new entry before handing it back.
            StyleInfoNames index = (StyleInfoNames)styleInfoIndex;
            switch (index)
            {
                case StyleInfoNames.Shared:
                    return catalog[styleInfoIndex] = CreateSharedStyleInfo();

                case StyleInfoNames.WebGrid:
                    return catalog[styleInfoIndex] = CreateWebGridStyleInfo();
                
                // Building the combo calls back into this method for the grid, so the grid slot is
                // filled as part of this case.
                case StyleInfoNames.WebCombo:
                    return catalog[styleInfoIndex] = CreateWebComboStyleInfo();

                // The four tab slots share one Create method and differ only in the orientation
                // passed in.
                case StyleInfoNames.WebTab0:
                    return catalog[styleInfoIndex] = CreateWebTabStyleInfo(0);
                
                case StyleInfoNames.WebTab1:
                    return catalog[styleInfoIndex] = CreateWebTabStyleInfo(1);
                
                case StyleInfoNames.WebTab2:
                    return catalog[styleInfoIndex] = CreateWebTabStyleInfo(2);
                
                case StyleInfoNames.WebTab3:
                    return catalog[styleInfoIndex] = CreateWebTabStyleInfo(3);
                
                case StyleInfoNames.WebTree:
                    return catalog[styleInfoIndex] = CreateWebTreeStyleInfo();
                
                case StyleInfoNames.WebMenu:
                    return catalog[styleInfoIndex] = CreateWebMenuStyleInfo();
                
                case StyleInfoNames.WebCalendar:
                    return catalog[styleInfoIndex] = CreateWebCalendarStyleInfo();
                
                case StyleInfoNames.WebDateChooser:
                    return catalog[styleInfoIndex] = CreateWebDateChooserStyleInfo();
                
                case StyleInfoNames.WebTextEdit:
                    return catalog[styleInfoIndex] = CreateWebTextEditStyleInfo();
                
                case StyleInfoNames.WebWeekView:
                    return catalog[styleInfoIndex] = CreateWebWeekViewStyleInfo();
                
                case StyleInfoNames.WebToolbar:
                    return catalog[styleInfoIndex] = CreateWebToolbarStyleInfo();
                
                case StyleInfoNames.WebNavBar:
                    return catalog[styleInfoIndex] = CreateWebNavBarStyleInfo();
                
                case StyleInfoNames.WebMonthView:
                    return catalog[styleInfoIndex] = CreateWebMonthViewStyleInfo();
                
                case StyleInfoNames.WebDayView:
                    return catalog[styleInfoIndex] = CreateWebDayViewStyleInfo();
                
                case StyleInfoNames.WebCalendarView:
                    return catalog[styleInfoIndex] = CreateWebCalendarViewStyleInfo();
                
                case StyleInfoNames.WebListBar:
                    return catalog[styleInfoIndex] = CreateWebListBarStyleInfo();
                
                case StyleInfoNames.WebPanel:
                    return catalog[styleInfoIndex] = CreateWebPanelStyleInfo();
                
                case StyleInfoNames.WebSpellCheckerDialog:
                    return catalog[styleInfoIndex] = CreateWebSpellCheckerDialogStyleInfo();

                // An in-range index with no case leaves its slot empty and returns null, so the
                // next request for it goes through the switch again.
                default:
                    return null;
            }
        }

        ///<exclude/>
        public static AppStyleInfo GetAppStyleInfo(string styleInfoName)
        {
            // Searches by StyleInfoName and builds each empty slot in index order along the way,
            // so a lookup for a name in a late slot creates every entry before it.
            for (int i = 0; i < catalog.Length; i++)
            {
                AppStyleInfo ret = catalog[i];
                // Goes through GetAppStyleInfo(int) rather than the Create methods, so the built
                // entry is also stored in its slot.
                if (ret == null)
                    ret = GetAppStyleInfo(i);

                if (ret.StyleInfoName == styleInfoName)
                    return ret;
            }
            return null;
        }

        ///<exclude/>
        public static AppStyleInfo GetAppStyleInfoFromFileName(string fileName)
        {
            // Follows the same walk as the name lookup but matches the CSS file name given in each
            // Create method; ig_grid.css, for example, finds the grid entry once the slots before
            // it are built.
            for (int i = 0; i < catalog.Length; i++)
            {
                AppStyleInfo ret = catalog[i];
                if (ret == null)
                    ret = GetAppStyleInfo(i);

                // A slot that GetAppStyleInfo cannot fill ends the search with null rather than
                // moving on to later slots.
                if (ret == null)
                    return null;

                // The four tab entries share ig_tab.css, so a lookup by that file name returns
                // whichever tab slot comes first in index order.
                if (ret.CssFileName == fileName)
                    return ret;
            }
            return null;
        }

        #endregion //public members

        #region enums

        /// <summary>
        /// SharedRoles
        /// </summary>
        public enum SharedRoles: int 
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Item</summary>
            Item = 1,
            /// <summary>ButtonNormal</summary>
            ButtonNormal = 2,
            /// <summary>ButtonHover</summary>
            ButtonHover = 3,
            /// <summary>ButtonPressed</summary>
            ButtonPressed = 4,
            /// <summary>ButtonDisabled</summary>
            ButtonDisabled = 5,
            /// <summary>HoverState</summary>
            HoverState = 6,
            /// <summary>SelectedState</summary>
            SelectedState = 7,
            /// <summary>DisabledState</summary>
            DisabledState = 8,
            /// <summary>Header</summary>
            Header = 9,
            /// <summary>Footer</summary>
            Footer = 10,
            /// <summary>EditWithButtons</summary>
            EditWithButtons = 11,
            /// <summary>EditField</summary>
            EditField = 12,
            /// <summary>EditInContainer</summary>
            EditInContainer = 13,
            /// <summary>AlternateItem</summary>
            AlternateItem = 14,
            /// <summary>DropDown</summary>
            DropDown = 15,
            /// <summary>EditSelected</summary>
            EditSelected = 16		
        }

        /// <summary>
        /// TabRoles
        /// </summary>
        public enum TabRoles : int
        {
            /// <summary>Content</summary>
            Content = 0,
            /// <summary>Control_Outer</summary>
            Control_Outer = 1,
            /// <summary>DefaultTab</summary>
            DefaultTab = 2,
            /// <summary>HoverTab</summary>
            HoverTab = 3,
            /// <summary>SelectedTab</summary>
            SelectedTab = 4,
            /// <summary>DisabledTab</summary>
            DisabledTab = 5,
            /// <summary>Separator</summary>
            Separator = 6,
            /// <summary>RoundedDefaultTab</summary>
            RoundedDefaultTab = 7,
            /// <summary>RoundedHoverTab</summary>
            RoundedHoverTab = 8,
            /// <summary>RoundedSelectedTab</summary>
            RoundedSelectedTab = 9,
            /// <summary>RoundedDisabledTab</summary>
            RoundedDisabledTab = 10,
            /// <summary>RoundedTabEdge</summary>
            RoundedTabEdge = 11,
            /// <summary>ScrollButtonNormal</summary>
            ScrollButtonNormal = 12,
            /// <summary>ScrollButtonHover</summary>
            ScrollButtonHover = 13,
            /// <summary>ScrollButtonPressed</summary>
            ScrollButtonPressed = 14,
            /// <summary>ScrollButtonDisabled</summary>
            ScrollButtonDisabled = 15
        }

        /// <summary>
        /// TreeRoles
        /// </summary>
        public enum TreeRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Island</summary>
            Island = 1,
            /// <summary>Node</summary>
            Node = 2,
            /// <summary>Parent</summary>
            Parent = 3,
            /// <summary>Leaf</summary>
            Leaf = 4,
            /// <summary>Root</summary>
            Root = 5,
            /// <summary>Disabled</summary>
            Disabled = 6,
            /// <summary>Hover</summary>
            Hover = 7,
            /// <summary>Edit</summary>
            Edit = 8,
            /// <summary>Selected</summary>
            Selected = 9
        }

        /// <summary>
        /// ComboPriorities
        /// </summary>
        [System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)]
        public enum ComboPriorities : int 
        {
            /// <summary>EditWithButtons</summary>
            EditWithButtons = 50,
            /// <summary>EditSelected</summary>
            EditSelected = 400,
            ///<summary>The element priority. (default-value=900). @-lowset 0 @-highset 1000. </summary>
            Default = 900,
            /// <summary>Low</summary>
            Low = 0,
            /// <summary>High</summary>
            High = 1000 
        }

        /// <summary>
        /// ComboRoles
        /// </summary>
        public enum ComboRoles
        {
            ///<summary>Edit with Buttons</summary>
            EditWithButtons = 26, 
            ///<summary>Edit</summary>
            EditSelected = 27,
            ///<summary>Length 28</summary>
            Length = (int)EditSelected + 1
        }

        /// <summary>
        /// CalendarRoles
        /// </summary>
        // Matches roles in ig_calendar.css
        public enum CalendarRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>DOW</summary>
            DOW = 1,
            /// <summary>Day</summary>
            Day = 2,
            /// <summary>PrevNext</summary>
            PrevNext = 3,
            /// <summary>Footer</summary>
            Footer = 4,
            /// <summary>Title</summary>
            Title = 5,
            /// <summary>DropDown</summary>
            DropDown = 6,
            /// <summary>TodayDay</summary>
            TodayDay = 7,
            /// <summary>SelectedDay</summary>
            SelectedDay = 8,
            /// <summary>OtherDay</summary>
            OtherDay = 9,
            /// <summary>WeekendDay</summary>
            WeekendDay = 10,
            /// <summary>WeekendDayMajor</summary>
            WeekendDayMajor = 11,
            /// <summary>Calendar</summary>
            Calendar = 12
        }
        /// @exclude
        public enum CalendarViewRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>CaptionHeader</summary>
			CaptionHeader = 1,
            /// <summary>DayHeader</summary>
			DayHeader = 2,
            /// <summary>Day</summary>
			Day = 3,
            /// <summary>WeekendDay</summary>
			WeekendDay = 4,
            /// <summary>OtherMonthDay</summary>
			OtherMonthDay = 5,
            /// <summary>TodayDay</summary>
			TodayDay = 6,
            /// <summary>ActivityDay</summary>
			ActivityDay = 7,
            /// <summary>ActiveDay</summary>
			ActiveDay = 8,
            /// <summary>Footer</summary>
			Footer = 9,
            /// <summary>DropDown</summary>
			DropDown = 10,
            /// <summary>NavigationButton</summary>
			NavigationButton = 11
		}		

        // Menu - Begin
        /// <summary>
        /// MenuRoles
        /// </summary>
        // Matches roles in ig_menu.css
        public enum MenuRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Island</summary>
            Island = 1,
            /// <summary>Item</summary>
            Item = 2,
            /// <summary>Leaf</summary>
            Leaf = 3,
            /// <summary>Parent</summary>
            Parent = 4,
            /// <summary>TopLevelLeaf</summary>
            TopLevelLeaf = 5,
            /// <summary>TopLevelParent</summary>
            TopLevelParent = 6,
            /// <summary>Header</summary>
            Header = 7,
            /// <summary>Separator</summary>
            Separator = 8,
            /// <summary>Hover</summary>
            Hover = 9,
            /// <summary>TopLevelHover</summary>
            TopLevelHover = 10,
            /// <summary>TopSelected</summary>
            TopSelected  = 11,
            /// <summary>Disabled</summary>
            Disabled = 12
        }
        // Menu - End

        /// <summary>
        /// WeekViewRoles
        /// </summary>
        // Matches roles in ig_weekview.css
        public enum WeekViewRoles : int
        {
            /// <summary>Control</summary>
			Control = 0,
            /// <summary>CaptionHeader</summary>
			CaptionHeader = 1,
            /// <summary>DayHeader</summary>
			DayHeader = 2,
            /// <summary>TodayHeader</summary>
			TodayHeader = 3,
            /// <summary>ActiveDayHeader</summary>
			ActiveDayHeader = 4,
            /// <summary>Day</summary>
			Day = 5,
            /// <summary>ActiveDay</summary>
			ActiveDay = 6,
            /// <summary>Today</summary>
			Today = 7,
            /// <summary>Appointment</summary>
			Appointment = 8,
            /// <summary>SelectedAppointment</summary>
			SelectedAppointment = 9,
            /// <summary>AllDayEvent</summary>
			AllDayEvent = 10,
            /// <summary>NavigationButton</summary>
			NavigationButton = 11,
            /// <summary>DayArea</summary>
			DayArea = 12,
        }
        /// @exclude
        public enum MonthViewRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>CaptionHeader</summary>
            CaptionHeader = 1,
            /// <summary>DayHeader</summary>
            DayHeader = 2,
            /// <summary>TodayHeader</summary>
            TodayHeader = 3,
            /// <summary>ActiveDayHeader</summary>
            ActiveDayHeader = 4,
            /// <summary>Day</summary>
            Day = 5,
            /// <summary>ActiveDay</summary>
            ActiveDay = 6,
            /// <summary>Today</summary>
            Today = 7,
            /// <summary>Appointment</summary>
            Appointment = 8,
            /// <summary>SelectedAppointment</summary>
            SelectedAppointment = 9,
            /// <summary>AllDayEvent</summary>
            AllDayEvent = 10,
            /// <summary>NavigationButton</summary>
            NavigationButton = 11,
            /// <summary>WeekNumber</summary>
            WeekNumber = 12,
            /// <summary>MonthDayOfWeekHeader</summary>
            MonthDayOfWeekHeader = 13,
            /// <summary>OtherMonthDayHeader</summary>
            OtherMonthDayHeader = 14,
            /// <summary>OtherMonthDay</summary>
            OtherMonthDay = 15
        }
        /// @exclude
        public enum DayViewRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>CaptionHeader</summary>
            CaptionHeader = 1,
            /// <summary>DayHeader</summary>
            DayHeader = 2,
            /// <summary>TodayHeader</summary>
            TodayHeader = 3,
            /// <summary>TimeSlotLabel</summary>
            TimeSlotLabel = 4,
            /// <summary>TimeSlotLabelMinutes</summary>
            TimeSlotLabelMinutes = 5,
            /// <summary>AllDayEventArea</summary>
            AllDayEventArea = 6,
            /// <summary>AllDayEvent</summary>
            AllDayEvent = 7,
            /// <summary>AllDayEventSelected</summary>
            AllDayEventSelected = 8,
            /// <summary>AllDayEventAreaSelected</summary>
            AllDayEventAreaSelected = 9,
            /// <summary>NonWorkingTimeSlot</summary>
            NonWorkingTimeSlot = 10,
            /// <summary>WorkingTimeSlot</summary>
            WorkingTimeSlot = 11,
            /// <summary>Appointment</summary>
            Appointment = 12,
            /// <summary>ActivityHover</summary>
            ActivityHover = 13,
            /// <summary>SelectedAppointment</summary>
            SelectedAppointment = 14,
            /// <summary>ActivityEdge</summary>
            ActivityEdge = 15,
            /// <summary>ActivityEdgeLeft</summary>
            ActivityEdgeLeft = 16,
            /// <summary>ActivityEdgeBusy</summary>
            ActivityEdgeBusy = 17,
            /// <summary>ActivityEdgeTentative</summary>
            ActivityEdgeTentative = 18,
            /// <summary>ActivityEdgeOutofOffice</summary>
            ActivityEdgeOutofOffice = 19,
            /// <summary>ActivityEdgeFree</summary>
            ActivityEdgeFree = 20,
            /// <summary>NavigationButton</summary>
            NavigationButton = 21
        }
        /// <summary>
        /// ListBarRoles
        /// </summary>
        // Matches roles in ig_listbar.css
        public enum ListBarRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Group</summary>
            Group = 1,
            /// <summary>Item</summary>
            Item = 2,
            /// <summary>ItemSelected</summary>
            ItemSelected = 3,
            /// <summary>ItemHover</summary>
            ItemHover = 4,
            /// <summary>Group_Exp</summary>
            Group_Exp = 5,
            /// <summary>Item_Exp</summary>
            Item_Exp = 6,
            /// <summary>ItemSelected_Exp</summary>
            ItemSelected_Exp = 7,
            /// <summary>ItemHover_Exp</summary>
            ItemHover_Exp = 8,
            /// <summary>Button</summary>
            GroupButton = 9,
            /// <summary>ButtonSelected</summary>
            GroupButtonSelected = 10,
            /// <summary>ButtonHover</summary>
            GroupButtonHover = 11,
            /// <summary>HeaderHover</summary>
            HeaderHover = 12,
            /// <summary>HeaderCollapsed</summary>
            HeaderCollapsed = 13,
            /// <summary>HeaderExpanded</summary>
            HeaderExpanded = 14,
            /// <summary>Control_Exp</summary>
            Control_Exp = 15
        }
		// ListBar - End

        
        #region WebGrid

        /// <summary>
        /// GridRoles
        /// </summary>
        // Matches roles in ig_grid.css
        public enum GridRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Item</summary>
            Item = 1,
            /// <summary>AlternateItem</summary>
            AlternateItem = 2,
            /// <summary>Selected</summary>
            Selected = 3,
            /// <summary>Header</summary>
            Header = 4,
            /// <summary>Footer</summary>
            Footer = 5,
            /// <summary>RowSelector</summary>
            RowSelector = 6,
            /// <summary>ExpansionArea</summary>
            ExpansionArea = 7,
            /// <summary>GroupItem</summary>
            GroupItem = 8,
            /// <summary>EditField</summary>
            EditField = 9,
            /// <summary>DropDown</summary>
            DropDown = 10,
            /// <summary>DropDownHighlight</summary>
            DropDownHighlight = 11,
            /// <summary>Button</summary>
            Button = 12,
            /// <summary>FixedCell</summary>
            FixedCell = 13,
            /// <summary>FixedHeader</summary>
            FixedHeader = 14,
            /// <summary>FixedFooter</summary>
            FixedFooter = 15,
            /// <summary>PagerArea</summary>
            PagerArea = 16,
            /// <summary>PageCurrent</summary>
            PageCurrent = 17,
            /// <summary>PageLink</summary>
            PageLink = 18,
            /// <summary>ActiveBorderTopBottom</summary>
            ActiveBorderTopBottom = 19,
            /// <summary>ActiveBorderLeft</summary>
            ActiveBorderLeft = 20,
            /// <summary>ActiveBorderRight</summary>
            ActiveBorderRight = 21,
            /// <summary>GroupByBox</summary>
            GroupByBox = 22,
            /// <summary>GroupBandLabel</summary>
            GroupBandLabel = 23,
            /// <summary>AddNewBox</summary>
            AddNewBox = 24,
            /// <summary>FilterOperandButton</summary>
            FilterOperandButton = 25, 
            /// <summary>Length</summary>
            Length = 26
        }
        /// <summary>
        /// GridPriorities
        /// </summary>
        // CSS classes are added in a way that the later defined ones which have the same priority override
        // the class value of the earlier defined.
        [System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)]
        public enum GridPriorities : int
        {
            /// <summary>Control priority.</summary>
            Control = 50,

            /// <summary>Item priority.</summary>
            Item = 100,
            
            /// <summary>Alternate item priority.</summary>
            AltItem = 150,
            /// <summary>Header priority.</summary>
            Header = 200,
            /// <summary>Footer priority.</summary>
            Footer = 250,

            /// <summary>DropDown priority.</summary>
            DropDown = 350,
            /// <summary>DropDown selection priority.</summary>
            DropDownSel = 375,

            /// <summary>Selection priority.</summary>
            Selection = 400,

            // Overrides
            /// <summary>Control override priority.</summary>
            ControlOverride = 75,
            /// <summary>Item override priority.</summary>
            ItemOverride = 125,
            /// <summary>Alternate item override priority.</summary>
            AltItemOverride = 175,
            /// <summary>Header override priority.</summary>
            HeaderOverride = 300,
            /// <summary>Footer override priority.</summary>
            FooterOverride = 325,

            /// <summary>The default priority (900).</summary>
            Default = 900,

            /// <summary>The lowest possible priority (0).</summary>
            Low = 0,
            /// <summary>The highest possible priority (1000).</summary>
            High = 1000,

            /// <summary>Label</summary>
            Label = 300,
            /// <summary>ExpArea</summary>
            ExpArea = 300,
            /// <summary>GrpItem</summary>
            GrpItem = 300,


            /// <summary>FixedCell</summary>
            FixedCell = 175,
            /// <summary>FixedHeader</summary>
            FixedHeader = 300,
            /// <summary>FixedFooter</summary>
            FixedFooter = 325,

            /// <summary>PagerArea</summary>
            PagerArea = 75,
            /// <summary>PageCurrent</summary>
            PageCurrent = 75,
            /// <summary>PageLink</summary>
            PageLink = 75,

            /// <summary>ActiveBorder</summary>
            ActiveBorder = 900,

            /// <summary>GroupByBox</summary>
            GroupByBox = 75,

            /// <summary>GroupBandLabel</summary>
            GroupBandLabel = 300,

            /// <summary>AddNewBox</summary>
            AddNewBox = 75,

            /// <summary>FilterOperandButton</summary>
            FilterOperandButton = 125
        }

        #endregion

        #region WebDateChooser

        /// <summary>
        /// DateChooserRoles
        /// </summary>
        public enum DateChooserRoles : int
        {
            /// <summary>Control</summary>
            Control = 0,
            /// <summary>Edit</summary>
            Edit = 1,
            /// <summary>Calendar</summary>
            Calendar = 2,
            /// <summary>Button</summary>
            Button = 3,
            /// <summary>ButtonHover</summary>
            ButtonHover = 4
        }
        #endregion

        #region WebNavBar

        /// <summary>
        /// NavbarRoles
        /// </summary>
        public enum NavbarRoles : int
        {
            /// <summary>Control</summary>
			Control = 0,
            /// <summary>Item</summary>
			Item = 1,
            /// <summary>Button</summary>
			Button = 2,
            /// <summary>ButtonHover</summary>
			ButtonHover = 3,
            /// <summary>ButtonPressed</summary>
			ButtonPressed = 4
		}
        #endregion

        #region WebToolbar

        /// <summary>
        /// ToolbarRoles
        /// </summary>
        public enum ToolbarRoles : int
        {
            /// <summary>Control</summary>
			Control = 0,
            /// <summary>Item</summary>
			Item = 1,
            /// <summary>Button</summary>
			Button = 2,
            /// <summary>ButtonHover</summary>
			ButtonHover = 3,
            /// <summary>ButtonPressed</summary>
			ButtonPressed = 4,
            /// <summary>Label</summary>
			Label = 5,
            /// <summary>TextBox</summary>
			TextBox = 6,
            /// <summary>Separator</summary>
			Separator = 7
		}
		#endregion

        #region TextEditRoles

        /// <summary>
        /// TextEditRoles
        /// </summary>
        public enum TextEditRoles : int
		{
            /// <summary>ControlWithButtons</summary>
			ControlWithButtons = 0,
			/// <summary>ControlWithoutButtons</summary>
			ControlWithoutButtons = 1,
			/// <summary>Button</summary>
			Button = 2,
			/// <summary>ButtonHover</summary>
			ButtonHover = 3,
			/// <summary>ButtonPressed</summary>
			ButtonPressed = 4,
			/// <summary>ButtonDisabled</summary>
			ButtonDisabled = 5,
			/// <summary>EditInContainer</summary>
			EditInContainer = 6
		}
        #endregion

        #region WebPanel
        /// <summary>
        /// WebPanelRoles
        /// </summary>
        public enum WebPanelRoles : int
		{
			// @exclude
			Control = 0,
            // @exclude
			GroupBoxControl = 1,
            // @exclude
			Panel = 2,
			// @exclude
			HeaderExpanded = 3,
			// @exclude
			HeaderCollapsed = 4,
			// @exclude
			HeaderHover = 5
		}
        #endregion

        #region WebSpellCheckerDialog

        /// <summary>
        /// WebSpellCheckerDialogRoles
        ///</summary>
        public enum WebSpellCheckerDialogRoles : int
		{
			/// <summary>
			/// Each value is the position of the same-named role in the spell checker dialog's
			/// list, starting with Wrapper at 0.
			/// </summary>
			Wrapper = 0,
			DocumentTextPanel = 1,
			/// <summary>
			/// Button (2) is the generic button role at priority 0; the specific buttons at 3 to 8
			/// follow at priority 1.
			/// </summary>
			Button = 2,
			IgnoreButton = 3,
			IgnoreAllButton = 4,
			ChangeButton = 5,
			ChangeAllButton = 6,
			FinishButton = 7,
			AddButton = 8,
			/// <summary>
			/// ChangeToBox and Suggestions stay at priority 0, like the generic roles.
			/// </summary>
			ChangeToBox = 9,
			Suggestions = 10,
			/// <summary>
			/// Label (11) is the generic label; ChangeToLabel, SuggestionsLabel and NotFoundLabel
			/// at 12 to 14 take priority 1.
			/// </summary>
			Label = 11,
			ChangeToLabel = 12,
			SuggestionsLabel = 13,
			NotFoundLabel = 14,
			/// <summary>
			/// BadWord is the last of the 16 roles, so a role added to the list needs a new value
			/// here at the matching position.
			/// </summary>
			BadWord = 15
		}
        #endregion

        #endregion

    }
}
