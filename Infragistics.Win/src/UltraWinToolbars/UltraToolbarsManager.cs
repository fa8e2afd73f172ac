using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Security.Permissions;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win.UltraWinToolbars.Design;

namespace Infragistics.Win.UltraWinToolbars
{
    /// <summary>
	/// Represents a component that manages toolbars and menus in a container.
	/// </summary>
	/// <remarks>
	/// <p class="body">Use the <b>UltraToolbarsManager</b> component to manage a collection of toolbars and menus which can be docked to any of the four sides of any form that uses it.</p>
	/// <p class="body">For more information see the help topic <a href="UltraWinToolbars_UltraToolbarsManager.htm">UltraToolbarsManager Overview</a>.</p>
	/// </remarks>
    public partial class UltraToolbarsManager : 
        UltraComponentControlManagerBase, 
        ISupportInitialize, 
        IToolsCollectionOwner, 
        IUltraLicensedComponent, 
		IExtenderProvider,
		IMessageFilter,
		IImageListProvider,
		IPopupItemProvider
	{
		internal void OnResizeToolEnd()
		{
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;

			Rectangle lastRect = Rectangle.Empty;

			// The last frame was drawn with DrawReversibleFrame, which inverts pixels, so drawing
			// the same frame again erases it. The rectangle is shifted by one pixel on the sides
			// that were not dragged so that it matches the frame drawn while resizing.
			if (toolResizeInitialEdge == ToolResizeEdges.Left)
				lastRect = new Rectangle(toolResizeLastRect.X + 1, toolResizeLastRect.Y + 1, toolResizeLastRect.Width - 1, toolResizeLastRect.Height - 1);
			else if (toolResizeInitialEdge == ToolResizeEdges.Right)
				lastRect = new Rectangle(toolResizeLastRect.X, toolResizeLastRect.Y + 1, toolResizeLastRect.Width, toolResizeLastRect.Height - 1);
			else if (toolResizeInitialEdge == ToolResizeEdges.Top)
				lastRect = new Rectangle(toolResizeLastRect.X + 1, toolResizeLastRect.Y + 1, toolResizeLastRect.Width - 1, toolResizeLastRect.Height - 1);
			else
				lastRect = new Rectangle(toolResizeLastRect.X + 1, toolResizeLastRect.Y, toolResizeLastRect.Width - 1, toolResizeLastRect.Height); 

			// Erasing has to happen before the width changes and the elements are dirtied, or the
			// old XOR frame would stay on screen.
			ControlPaint.DrawReversibleFrame( lastRect,
												SystemColors.Control, FrameStyle.Thick );

			// Set the width of the tool.
			//
			if (this.toolResizeInitialEdge == ToolResizeEdges.Left ||
				this.toolResizeInitialEdge == ToolResizeEdges.Right)
			{
				// For a left or right edge the change in width is added to the resolved width; for
				// example, a 40 pixel wide tool dragged from 100 to 130 pixels ends up 70 wide.
				int delta = 0;

				if (this.toolBeingResized.OwnerIsToolbarInternal)
					delta = this.toolResizeLastRect.Width - this.toolResizeInitialRect.Width;
				else
				{
					// We should include the delta for the checkmargin.
					//
					MenuItemBase mib = this.toolBeingResized.UIElement.GetContext(typeof(MenuItemBase), true) as MenuItemBase;
					// Menu items also add the agent's width delta for the check margin, so the
					// stored width covers the whole item and not only the text area.
					if (mib != null)
					{
						delta = this.toolResizeLastRect.Width - this.toolResizeInitialRect.Width +
							mib.MenuAgent.GetMenuItemWidthDelta(mib);
					}
					else
						delta = this.toolResizeLastRect.Width - this.toolResizeInitialRect.Width;
				}

				this.toolBeingResized.UnderlyingTool.InstanceProps.Width = this.toolBeingResized.WidthResolved + delta;
			}
			else
			{
				// Top and bottom edges also write to Width, using the change in height; a vertical
				// tool stores its long side as Width.
				this.toolBeingResized.UnderlyingTool.InstanceProps.Width = this.toolBeingResized.WidthResolved +
					(this.toolResizeLastRect.Height - this.toolResizeInitialRect.Height);
			}


			// A menu's dropdown is resized once the item width has changed.
			if (this.toolBeingResized.OwnerIsMenuInternal)
				this.toolBeingResized.OwningMenuInternal.MenuAgent.RecalculateDropdownSize();
                
            // Clearing the tool and the last rectangle ends the resize, so a later OnResizeToolEnd
            // has nothing left to erase.
            this.toolBeingResized = null;
            this.toolResizeLastRect = Rectangle.Empty;

			SetCustomizeDialogCapture(false);

			this.DirtyChildElements();
		}

        internal void OnTaskPaneContentControlLeave(UltraTaskPaneToolbar toolbar)
        {
            if (toolbar == null)
                return;

            // Only a leave from the task pane that is currently remembered clears it; leaves from
            // other panes are ignored.
            if (toolbar == this.LastActiveTaskPane)
            {
                this.LastActiveTaskPane = null;

                this.VerifyActiveTaskPaneToolbar();
            }
        }

        internal void OnTaskPaneContentControlEnter(UltraTaskPaneToolbar toolbar)
        {
            this.LastActiveTaskPane = toolbar;
        }

		internal void PerformExitEditModeTasks()
		{
			// We should add the items from the edit box when exiting the edit mode.
			//
			if (this.ToolBeingEdited != null)
			{
				FontListTool flt = this.ToolBeingEdited.UnderlyingTool as FontListTool;
				FontNameEditor fne = this.ToolBeingEdited.Editor as FontNameEditor;

				// The MRU list from the editor is saved back only when both the tool and its
				// editor are font types.
				if (flt != null && fne != null)
					flt.MruItems.All = fne.MRUList;
			}
		}

        /// <summary>
		/// Indicates whether a point should be considered as in a resize area.  
		/// </summary>
		/// <param name="resizeArea">A ToolResizeEdges value that specifies which areas of the tool can be dragged to resize the tool.</param>
		/// <param name="toolRect">The rect for the tool an element containing the point is associated with</param>
		/// <param name="point">The point to check in the element's coordinate system (usually ControlElement.ClientToScreen)</param>
		/// <returns>True if the point is in a resize area, false otherwise</returns>
		internal static bool PointInToolResizeArea( ToolResizeEdges resizeArea, Rectangle toolRect, Point point )
		{
			// if there's no combination of edges, then return false
			// as we can't resize if there's no edge.
			//
			if ( resizeArea == ToolResizeEdges.None )
				return false;

			Rectangle checkRect			= Rectangle.Empty;
			// Each enabled edge has a 5 pixel grip strip just inside the tool rectangle; for a
			// tool at X 10 with Width 50, the right strip is X 55 to 59.
			int gripRange				= 5;	

			// determine range
			ArrayList rects = new ArrayList(4);

			if ( ( resizeArea & ToolResizeEdges.Top ) == ToolResizeEdges.Top )
				rects.Add( ToolResizeEdges.Top );

			if ( ( resizeArea & ToolResizeEdges.Bottom ) == ToolResizeEdges.Bottom )
				rects.Add( ToolResizeEdges.Bottom );

			if ( ( resizeArea & ToolResizeEdges.Left ) == ToolResizeEdges.Left )
				rects.Add( ToolResizeEdges.Left );

			if ( ( resizeArea & ToolResizeEdges.Right ) == ToolResizeEdges.Right )
				rects.Add( ToolResizeEdges.Right );

			// Corners lie in two strips, so the first edge that contains the point wins. The edges
			// are checked in the order top, bottom, left, right.
			foreach ( ToolResizeEdges edge in rects )
			{
				checkRect = toolRect;
				switch( edge )
				{
					case ToolResizeEdges.Top:
						checkRect.Height = gripRange;
					break;

					case ToolResizeEdges.Bottom:
						checkRect.Y = checkRect.Bottom - gripRange;
						checkRect.Height = gripRange;
					break;

					case ToolResizeEdges.Left:
						checkRect.Width = gripRange;
					break;

					case ToolResizeEdges.Right:
						checkRect.X = checkRect.Right - gripRange;
						checkRect.Width = gripRange;
					break;

					default:
						System.Diagnostics.Debug.Assert(false, "Unknown edge type with ToolBeingResized property!");
					break;
				}

				if ( checkRect.Contains( point ) )
					return true;
			}

			return false;
		}

		internal bool ProcessCtrlTabNavigation()
		{
			ToolBase activeTool = this.ToolWithFocus;

			// Ctrl+Tab navigation is refused while any edit, resize, customize, drag or tearaway
			// operation is running.
			if (this.ToolBeingEdited == null &&
				this.ToolBeingResized == null &&
				this.Customizing == false &&
				this.ToolbarBeingDragged == null &&
				this.ToolBeingDragged == null &&
				this.tearawayBeingDragged == null)
			{
				// we should only allow the navigation if there is an active tool or 
				// we were the last source activated and are in winXP mode
				if (activeTool != null ||
					(this.LastActiveTaskPane != null &&
					this.IsTaskPaneToolbarActive(this.LastActiveTaskPane)))
				{
					if ((Control.ModifierKeys & Keys.Control) == Keys.Control)
					{
						UltraToolbar currentToolbar;

						if (activeTool != null)
							currentToolbar = this.GetRootToolbar(activeTool);
						else
							currentToolbar = this.LastActiveTaskPane;

						if (currentToolbar != null)
						{
							// Holding Shift reverses the direction of the move.
							bool tabForward = (Control.ModifierKeys & Keys.Shift) == 0;

							UltraToolbar nextToolbar = this.GetNextToolbar(currentToolbar, tabForward, true);
							UltraToolbar lastToolbar = null;

							// The loop stops on wrapping back to the start toolbar, on a null
							// result, or when the same toolbar comes back twice, so it can never
							// spin forever. Toolbars without a focusable tool are skipped.
							while (nextToolbar != currentToolbar &&
								    nextToolbar != null &&
									nextToolbar != lastToolbar)
							{
								ToolBase tool = nextToolbar.Tools.GetNextTool(null, true, true, true, false);

								if (tool != null)
								{
									// Close all open toolbar submenus
									//
									this.CloseAllOpenToolbarSubmenus();

									// A task pane takes focus through Activate, with no capture
									// and no active tool; other toolbars take capture and their
									// first tool becomes active.
									if (nextToolbar is UltraTaskPaneToolbar)
									{
										this.ToolbarWithCapture = null;
										this.ActiveTool = null;
										((UltraTaskPaneToolbar)nextToolbar).Activate(false);
									}
									else
									{
										this.ToolbarWithCapture = nextToolbar;
										this.ActiveTool = tool;
									}
									return true;
								}

								lastToolbar = nextToolbar;
                                nextToolbar = this.GetNextToolbar(nextToolbar, tabForward, true);
							}
						}
					}
				}
			}

			return false;
		}

		// We need to open a menu when the customization dialog's context menu is
		// displayed. Added a new method so we can share the logic between the normal
		// MouseDown and the one fired due to a contextmenu.
		//
		internal void ProcessMenuMouseDownWhileCustomizing(ControlUIElementBase controlElement, MouseEventArgs e)
		{	
			if (controlElement == null || !this.Customizing)
				return;

			Control control = controlElement.Control;

			// Be sure the control is still valid.
			//
			if (control == null || control.IsDisposed || control.Disposing)
				return;

			Point point = new Point( e.X, e.Y );

			UIElement elem = controlElement.ElementFromPoint( point );
			if (elem == null)
				return;

			MenuItemBase menuItem = null;

			// find the first MenuItemBase in the chain
			while (elem != controlElement)
			{
				menuItem = elem.GetContext( typeof( MenuItemBase ), false ) as MenuItemBase;
				if (menuItem != null)
					break;

				elem = elem.Parent;
			}

			// if we don't have a tool then just ignore this and return
			// from this method
			//
			if (menuItem == null || menuItem.Tool == null || menuItem.ParentCollection == null)
				return;

			if (menuItem.Tool.IsSpecialTool)
			{
				// see if its the special tool for the 'new item placeholder'
				if (menuItem.Tool is NewToolPlaceHolderTool && this.Customizing)
				{
					// convert to control coordinates..
					Point pt = control.PointToScreen( new Point( e.X, e.Y ) );
					this.CustomizeDialog.DisplayNewToolContextMenu( menuItem.Tool as NewToolPlaceHolderTool, pt );
				}

				return;
			}

			// Only one menu item is marked as being customized at a time; the previous item is
			// unmarked only if it still exists and still belongs to a collection.
			if (this.menuItemBeingCustomized != null && 
				!this.menuItemBeingCustomized.Disposed &&
				this.menuItemBeingCustomized.ParentCollection != null)
			{
				this.menuItemBeingCustomized.IsBeingCustomized = false;
			}

			menuItem.IsBeingCustomized	= true;
			this.menuItemBeingCustomized		= menuItem;

			// Opening a popup keeps its ancestors open and closes only its siblings; any other
			// click closes every open submenu.
			if (menuItem.Tool != null && menuItem.Tool.UnderlyingTool is PopupMenuTool &&
				e.Button == MouseButtons.Left)
			{
				// bubble up open subitems since we are about to open one of our siblings.
				menuItem.MenuAgent.CloseOpenSubmenuTools(menuItem, false);
			}
			else
			{
				// take down all open submenu items
				menuItem.MenuAgent.CloseOpenSubmenuTools(null, false);
			}
			
			elem.Parent.Invalidate();

			if (e.Button == MouseButtons.Right)
			{
				Point pt = control.PointToScreen( new Point(e.X, e.Y) );
				menuItem.DisplayCustomizeContextMenu( pt );
			}

			// Toggle a popup item while in customization mode
			if (menuItem.Tool != null && 
				menuItem.Tool.UnderlyingTool is PopupMenuTool &&
				e.Button == MouseButtons.Left)
			{
				if (menuItem.IsOpen)
				{
					// close the menu
					menuItem.CloseDropDown(false);
				}	
				else
				{
					// open the menu

					Rectangle menuItemRect;

					// Use the popup menu's rect rather than just the menu item's rect if
					// the style is xp, 2003 or vs2005.
					//
					if ( this.IsXpOr2003OrVS2005Style )
					{
						PopupMenuControlUIElement popupElement = elem.GetAncestor( typeof( PopupMenuControlUIElement ) ) as PopupMenuControlUIElement;
						if ( popupElement != null )
						{
							menuItemRect = popupElement.Rect;
							// In the XP, 2003 and VS2005 styles the submenu lines up with the
							// whole popup, shrunk by one pixel on each side, so its edge meets the
							// border.
							menuItemRect.Inflate( -1, -1 );
						}
						else
							menuItemRect = elem.Rect;
					}
					else
						menuItemRect = elem.Rect;

					// convert to control coordinates..
					Point screenLocation = new Point( menuItemRect.Right, elem.Rect.Top );
					
					menuItem.DropDown( menuItem.MenuAgent.PopupControl,
						control.PointToScreen(screenLocation), 
						control.RectangleToScreen(menuItemRect),
						DropDownPosition.SubMenu, false, false, false, 
						// do not notify owner if we're in customize mode
						this.Customizing == false);
				}
			}
			else if ( this.IsDesignMode && menuItem is TaskPaneToolMenuItem && menuItem.Tool != null )
			{
				// toggle tasks when the image area is clicked
				if ( menuItem.GetImageRect(elem).Contains(point) )
				{
					menuItem.OnClick();
				}
			}

			// If this is the left button, begin a drag or resize operation
			if ( e.Button == MouseButtons.Left )			
			{				
				// A press in the adjustable area starts a resize along the edge under the point;
				// anywhere else it starts a drag.
				if ( elem.PointInAdjustableArea( point ) )
				{
					this.OnResizeToolBegin(menuItem.Tool, this.ElementEdgeContainingPoint(elem, point));
				}
				else
				{
					this.OnDragToolBegin(menuItem.Tool);
				}
			}
		}

		internal bool ProcessToolbarMouseDownWhileCustomizing(ControlUIElementBase controlElement, MouseEventArgs e)
		{
			if (controlElement == null || !this.Customizing)
				return false;

			Control control = controlElement.Control;

			// Be sure the control is still valid.
			//
			if (control == null || control.IsDisposed || control.Disposing)
				return false;

			Point point = new Point( e.X, e.Y );

			UIElement elem = controlElement.ElementFromPoint( point );
			if (elem == null)
				return false;
			
			UltraToolbar toolbarBeingMoved = null;

			// if its a floating toolbar window then only allow the event when
			// its a left click and the element that was clicked is the caption
			//
			if (control is FloatingToolbarWindow)
			{
				if (e.Button != MouseButtons.Left)
					return false;

				if (elem is FloatingToolbarCaptionAreaUIElement ||
					elem.GetAncestor(typeof(FloatingToolbarCaptionAreaUIElement)) != null)
				{
					// We need to close all the open popups when clicking on the caption areas
					// or the format areas (since they'll have explicit style context).
					//
					this.PopupManager.CloseAllPopups();
				}

				if (elem is TextUIElement)
					elem = elem.Parent;

				if (elem is FloatingToolbarCaptionAreaUIElement == false)
					return false;

				toolbarBeingMoved = ((FloatingToolbarWindow)control).Toolbar;
			}

			if (e.Button == MouseButtons.Left)
			{
				if (elem is GrabHandleUIElement)
					toolbarBeingMoved = ((GrabHandleUIElement)elem).Toolbar;
				else if (elem is ToolbarUIElement)
					toolbarBeingMoved = ((ToolbarUIElement)elem).Toolbar;
				else if (elem is TaskPaneToolbarUIElement)
					toolbarBeingMoved = ((TaskPaneToolbarUIElement)elem).Toolbar;
				// Allow click and drag from the separators and pagercontentarea too.
				else if (elem is ToolSeparatorUIElement || 
					elem is Infragistics.Win.Pager.PagerContentAreaUIElement ||
					// Also allow clicking on a pager toolbar nav button or toolbar nav tool separator elements.
					elem is NavigationButtonAreaUIElement ||
					elem is NavigationToolSeparatorUIElement)
					toolbarBeingMoved = elem.GetContext(typeof(UltraToolbar)) as UltraToolbar;

				if (toolbarBeingMoved != null)
				{
					// A toolbar inside a task pane is always moved as its owning task pane.
					if (toolbarBeingMoved.OwningTaskPaneToolbar != null)
						toolbarBeingMoved = toolbarBeingMoved.OwningTaskPaneToolbar;

					// Avoid attempting to position inherited toolbars while we are in design mode.
					//
					if (toolbarBeingMoved.Inherited && this.DesignMode)
						return false;

					Point dragOffset = ToolbarUIElement.GetToolbarDragOffset(toolbarBeingMoved, toolbarBeingMoved.UIElement, point);

					// call the virtual function so derived classes can handle this.
					this.OnDragToolbarBegin( toolbarBeingMoved, dragOffset );

					// return true to indicate that we're handling the method
					return true;
				}
			}

			ToolBase tool = null;

			while (elem != controlElement)
			{
				tool = elem.GetContext( typeof( Infragistics.Win.UltraWinToolbars.ToolBase ), false ) as Infragistics.Win.UltraWinToolbars.ToolBase;
			
				if (tool != null)
					break;

				elem = elem.Parent;
			}

			// if we don't have a tool then just ignore this and return
			// from this method
			//
			if (tool == null)
				return false;

			// Special tools cannot be customized directly; only the new tool placeholder,
			// including the one that replaces a task pane label while its insert message is shown,
			// gets a context menu.
			if (tool.IsSpecialTool && 
				// This is one special tool that we want to allow the customize to navigate. The previous code
				// would convert this one into the placeholder for a new tool.
				//
				(tool is TaskPaneToolbarMenuTool) == false)
			{
				if (tool is TaskPaneToolbarLabelTool &&
					((TaskPaneToolbarLabelTool)tool).OwningTaskPaneToolbar.ShowInsertNewToolMessage )
				{
					this.CloseAllOpenToolbarSubmenus();

					tool = ((TaskPaneToolbarLabelTool)tool).OwningTaskPaneToolbar.Tools.NewToolPlaceHolder;
				}

				// Not all special tools are associated with a toolbar. Only regular tools could be
				// directly associated with a menu. So let's call the property that actually navigates
				// that chain to get back the associated toolbar.
				//
				if (e.Button == MouseButtons.Left && this.CustomizeDialog != null && tool != null && tool.OwnerIsToolbarInternal && tool.OwningToolbarInternal.OwningTaskPaneToolbar != null ||
					tool.OwnerIsMenuInternal && tool.OwningMenuInternal is TaskPaneToolbarMenuTool)
					this.CustomizeDialog.SetCapture(true);

				if (tool is NewToolPlaceHolderTool)
				{
					// convert to control coordinates..
					Point pt = elem.Control.PointToScreen( new Point( e.X, e.Y ) );
					this.CustomizeDialog.DisplayNewToolContextMenu( tool as NewToolPlaceHolderTool, pt );
					return true;
				}
				else
				{
					// our customization dialog will not allow you to customize 
					// non-tool elements. since that is the only consumer of
					// this virtual function we can immediately return
					//
					return false;
				}
			}

			// Enforce the AllowCustomization restriction.
			//
			if (tool != null && 
				tool.OwnerIsToolbarInternal && 
				tool.OwningToolbarInternal.SettingsResolved.AllowCustomizeResolved == false)
			{
				return true;
			}

			if (tool != null && tool.IsSpecialTool)
				this.ToolBeingCustomized = null;
			else
				this.ToolBeingCustomized = tool;

			PopupMenuTool popupTool = tool as PopupMenuTool;
			
			if (popupTool != null)
			{
				// if its the right button then display the context menu.
				// we don't want to allow this for special tools as we
				// would not have an underlying tool to remove from the
				// collection
				if (e.Button == MouseButtons.Right && !tool.IsSpecialTool)
				{
					// Close any open toolbars or taskpanes.
					//
					if (popupTool.OwningToolbarInternal.ToolbarType == ToolbarType.Menu ||
						popupTool.OwningToolbarInternal.ToolbarType == ToolbarType.TaskPaneHeader)
					{
						this.CloseAllOpenToolbarSubmenus();
					}

					Point pt = control.PointToScreen( new Point(e.X, e.Y) );
					if (this.CustomizeDialog != null)
						this.CustomizeDialog.DisplayToolContextMenu( popupTool, pt );
				}

				if (e.Button == MouseButtons.Left)
				{
					if (popupTool.IsOpen)
					{
						// close the menu
						popupTool.CloseDropDown(false);
					}	
					else
					{
						if (popupTool.OwningToolbarInternal != null)
						{
							// Close any open toolbars or taskpanes when we open our popups.
							//
							
							if (popupTool.OwningToolbarInternal.ToolbarType == ToolbarType.Menu ||
								popupTool.OwningToolbarInternal.ToolbarType == ToolbarType.TaskPaneHeader)
							{
								this.CloseAllOpenToolbarSubmenus();
							}
						}

						Control containerControl = null;
						
						if (popupTool.OwningToolbarInternal.ToolbarType == ToolbarType.Menu )
							containerControl = this.DockWithinContainer;
						else
							containerControl = control;

						Rectangle pulldownScreenRect = control.RectangleToScreen( elem.Rect );

						// With the Office2000 style the dropdown opens at the item's bottom; other
						// styles open one pixel higher so the borders overlap.
						bool dropdownIsPopup = this.Style == ToolbarStyle.Office2000;

						Point pt;
					
						if (popupTool.OwningToolbarInternal != null && 
							popupTool.OwningToolbarInternal.OwningTaskPaneToolbar != null)
						{
							if (dropdownIsPopup)
								pt = control.PointToScreen(new Point(elem.Rect.Right - popupTool.MenuAgent.CalculateRequiredDropDownSize().Width, elem.Rect.Bottom));
							else
								pt = control.PointToScreen(new Point(elem.Rect.Right - popupTool.MenuAgent.CalculateRequiredDropDownSize().Width, elem.Rect.Bottom - 1));
						}
						else if (popupTool.IsVertical)
							pt = control.PointToScreen( new Point(elem.Rect.X, elem.Rect.Top) );
						else if (dropdownIsPopup == false)
							pt = control.PointToScreen( new Point(elem.Rect.X, elem.Rect.Bottom - 1) );
						else
							pt = control.PointToScreen( new Point(elem.Rect.X, elem.Rect.Bottom) );
						
						
						DropDownPosition dropDownPosition;
						
						// The 'Right' drop down position is used when
						// a toolbar tool is vertical.
						if (popupTool.IsVertical)
							dropDownPosition = DropDownPosition.Right;
						else
							dropDownPosition = DropDownPosition.Under;

						// If its a popup style, then we want to set the 
						// screen rectable to be the item rectangle adjusted 
						// to ignore the borders associated with it.
						//
						if (dropdownIsPopup == false)
						{
							// ok this is used to eliminate the one pixel overlap which
							// can occur in MainMenuUIElement. this is handled by the
							// scroll menu ui element to set the postionpainting rect
							pulldownScreenRect = PopupToolUIElement.GetMenuDropDownExclusionRect( pulldownScreenRect, dropDownPosition );
						}

						popupTool.DropDown(containerControl, 
							pt, 
							pulldownScreenRect, 
							dropDownPosition,
							false, true, false,
							this.Customizing == false,
							null);
					}
				}
			
				// if its the left button and its not a special tool then
				// begin a drag operation.
				if (e.Button == MouseButtons.Left && !tool.IsSpecialTool)
				{
					// call the virtual function so derived classes can handle this.
					this.OnDragToolBegin( popupTool );
				}
				else if (e.Button == MouseButtons.Left && 
					// Since all the task pane tools were getting wrapped wtih the new tool message,
					// we can't just use popupTool == tasktool. In that tool we set the popupTool to be the 
					// same as the task tool.
					//
					this.CustomizeDialog != null &&
					tool is TaskPaneToolbarMenuTool)
				{
					// in this case were our context menu tool
					this.CustomizeDialog.SetCapture(true);
				}
			}
			else
			{
				if (tool != null && (tool.OwningToolbarInternal.ToolbarType == ToolbarType.Menu ||
					tool.OwningToolbarInternal.ToolbarType == ToolbarType.TaskPaneHeader))
				{
					this.CloseAllOpenToolbarSubmenus();
				}
				
				if (e.Button == MouseButtons.Right)
				{
					// convert to control coordinates..
					Point pt = elem.Control.PointToScreen( new Point(e.X, e.Y) );
					if (this.CustomizeDialog != null)
						this.CustomizeDialog.DisplayToolContextMenu( tool, pt );
				}

				// If this is the left button, begin a drag or resize operation
				if (e.Button == MouseButtons.Left)
				{
					if ( elem.PointInAdjustableArea( point ) )
					{
						this.OnResizeToolBegin( tool, this.ElementEdgeContainingPoint(elem, point) );
					}
					else
					{
						this.OnDragToolBegin( tool );
					}
				}
	
			}

			return true;
		}

		internal static void RaiseMouseHookEvent(MouseHookEventArgs e)
		{
			// we don't have to bother with the main container checks 
			// since this should only be invoked when the main container
			// checks have already been performed.

			if (UltraToolbarsManager.mouseHookDelegate != null)
				UltraToolbarsManager.mouseHookDelegate(null, e);
		}

		private void RefreshStatusBar()
		{
            // If we are in the form designer, then don't proceed
            if (this.IsDesignMode)
                return;

            if (this.DockWithinContainer == null)
                return;

			// While customizing, the status text is cleared; with an active tool it shows that
			// tool's tooltip text. Otherwise the status bars sense their own text.
			bool autoSenseState = false;
			string text = null;

			if (this.Customizing == true)
				text = string.Empty;
			else if (ActiveTool != null)
				text = ActiveTool.ToolTipTextResolved;
			else
				autoSenseState = true;

			// Only controls directly in the container are searched, so a status bar nested deeper
			// is not updated.
			foreach(Control control in this.DockWithinContainer.Controls)
			{
				IStatusBar iStatusBar = control as IStatusBar;

				if (iStatusBar != null)
				{
					iStatusBar.AutoSense = autoSenseState;

					if (!autoSenseState)
						iStatusBar.StatusText = text;
				}
			}

		}

		internal void RemoveToolbarFromDockArea(UltraToolbar toolbar)
		{
			if (toolbar.DockedPosition == DockedPosition.Floating)
			{
				FloatingToolbarWindowBase floatingWindow = this.GetFloatingWindow(toolbar);

				if ( floatingWindow != null)
				{
					// While a drag is running, mouse capture moves to the dock area before the
					// window is hidden, so the drag carries on after the floating window goes
					// away.
					if ( this.IsToolbarBeingDragged( toolbar ) )
					{
						// if we are dragging then set the capture to the 
						// dock area that contains the toolbar being dragged
						this.TransferToolbarDragMouseCapture(this.GetToolbarDockArea(toolbar));

						// now reparent the toolbar
						floatingWindow.DockArea.ReparentContainedControls( toolbar, false );

						// Destroy any pager control associated with the toolbar
						if ( toolbar.DockedPosition == DockedPosition.Floating )
							this.DestroyPagerControlForToolbar( toolbar, floatingWindow.DockArea );
             
			    		// and hide the form
						try
						{
							// If the floating window was active, the main form is activated so
							// focus is not lost when the window hides. Any exception here also
							// falls back to activating the form.
							if (floatingWindow == Form.ActiveForm)
								this.ActivateForm();
						}
						catch
						{
							this.ActivateForm();
						}

						floatingWindow.Hide();
					}
					else
					{
						// set the "FloatingLocation" & "FloatingSize" properties to be that of the FloatingToolbarWindow / dock area
						toolbar.InternalSetFloatingLocation(floatingWindow.Location);
						// The floating location and size are saved before the window is closed, so
						// floating the toolbar again brings back the same bounds.
						toolbar.InternalSetFloatingSize(floatingWindow.DockArea.Size);

						floatingWindow.DockArea.RemoveToolbar( toolbar );
						floatingWindow.Close();
						floatingWindow.Dispose();			
					}
				}

				return;
			}

			DockedPosition dockPosition = toolbar.DockedPosition;

			// look for a dock area that is docked at the appropriate side.
			int pos = (int)dockPosition;

			// dockAreas is indexed by the DockedPosition value; Floating was already handled
			// above.
			UltraToolbarsDockArea dockArea = this.dockAreas[pos];

			// if we didn't have one, just ignore the call.
			//
			if (dockArea == null)
			{
				System.Diagnostics.Debug.WriteLine("Dock area " + pos.ToString() + " not found!");
				return;
			}

			// otherwise invoke the remove method
			dockArea.RemoveToolbar(toolbar);
		}

		internal static bool ShouldActivateToolControlAndForm(ToolBase tool)
		{
			// we are forced to activate for the window to not draw active
			TaskPaneTool taskTool = tool as TaskPaneTool;

			if (taskTool != null)
				return false;

			PopupControlContainerTool controlContainer = tool as PopupControlContainerTool;

			// if its not a control container, default to activating
			if (controlContainer == null)
				return true;

			// if we have a host control then we want to always 
			// activate it since it can potentially have a nested control
			if (controlContainer != null && controlContainer.Control != null && 
				!controlContainer.Control.CanSelect && !controlContainer.Control.HasChildren)
				return false;

			return true;
		}

		internal void ReparentControl(Control control, Control newParent, ToolBase rootTool)
		{
			// We should not do anything during design of the component.
			//
			if (this.DesignMode)
				return;

			// Don't do anything for a control that has already been disposed.
			//
			if (control != null && control.IsDisposed)
				return;

			// determine if we really have a new parent
			bool hasNewParent = newParent != null;

			try
			{
				// if we have a parent then make sure we are unparented
				UIPermission permission = new UIPermission(UIPermissionWindow.SafeTopLevelWindows);
				// Lets the reparenting and form activation below run under partial trust; any
				// failure in the block is swallowed by the empty catch at the end.
				permission.Assert();

				Control oldParent = control.Parent;

				// Moving a control to the parent it already has is a no-op.
				if (oldParent == newParent)
					return;

				if (hasNewParent == false)
					control.Visible = false;

				if (oldParent != null)
				{
					Form oldForm = oldParent.FindForm();

					if (oldForm != null)
					{
						if (oldForm.ActiveControl == control || control.Contains(oldForm.ActiveControl))
						{
							// wrap in a try/catch - it is valid to have no active control on the form
							// because the activating has not happend yet on a disabled form for example
							//
							try
							{
								// Focus moves to the control's current parent before removal, so
								// the old form never keeps an active control that is leaving it.
								// Setting it can throw, for example on a disabled form, so the
								// exception is ignored.
								oldForm.ActiveControl = control.Parent;
							}
							catch{}
						}
					}

					oldParent.Controls.Remove(control);
				}

				// Also check in case the control was disposed as a result of being removed.
				//
				if (control.IsDisposed)
					return;

				// if we don't have a new parent then calculate one and parent it
				// into our outside container
				if (hasNewParent == false)
				{
					control.Visible = false;

					// this is because we may have gotten disparented from 
					// a floating toolbar window. in that case, we will want
					// to reparent it back to the form of the manager that owns the root tool
					//
					if (rootTool == null)
						newParent = this.FindForm();
					else
						newParent = rootTool.UnderlyingTool.ToolbarsManager.FindForm();
				}

				if ( newParent != null )
				{
					// Bracket the reparenting so we don't get flickering.
					//
					// suspend layout on the form as well so that we don't have to
					// layout the tasks and then if we're moving to a form not yet
					// visible there's no need to do all that layout work.
					//
					if ( hasNewParent )
						newParent.SuspendLayout();

					Form formForReparentedControl = newParent.FindForm();

					if ( hasNewParent && formForReparentedControl != null )
						((Control)formForReparentedControl).SuspendLayout();

					// Make sure causes tasks to suspend their layout.
					//
					control.Dock = DockStyle.None;

					if (control.IsHandleCreated == false)
					{
						// Reading Handle forces the window handle to exist before the control is
						// added, so the new parent never holds a control without a handle.
						IntPtr handle = control.Handle;
						control.CreateControl();
					}

					// without creating the control we's have problems with the focus as 
					// initially after added, we would always return false to the 
					// defwndproc for the WM_MOUSEACTIVATE when the toolbar is docked outside the
					// floating form i.e. another form
					//
					// add this control to the container's list
					newParent.Controls.Add(control);

					// Parent is set again after Controls.Add; both point at the same parent, so
					// the second step does not move the control.
					control.Parent = newParent;
				
					// set the visible property
					if (hasNewParent)
						control.Visible = true;

					if ( control is TreeView )
					{
						// After reparenting the TreeViewTip will be the one of the treeview that previously had
						// the tooltip so we need to reset the tooltip.
						//
						NativeWindowMethods.ResetTreeTooltips( control as TreeView );
					}

					if ( control is TreeView )
					{
						// Reset the control's tooltip.
						//
						NativeWindowMethods.ResetTreeTooltips( control as TreeView );
					}

					if ( hasNewParent )
					{
						// Don't perform layout unless we are parenting to a pager.
						bool bracketNecessary = newParent is Infragistics.Win.Pager.UltraPagerContentControl;

						if ( formForReparentedControl != null ) 
						{
							newParent.ResumeLayout( bracketNecessary );

							// Restore the layout on the form since we need to restore the control
							// to its position in the tab order and we adjust the toolbars it docked
							// on the sides of the form as a result
							//
							((Control)formForReparentedControl).ResumeLayout(false); // false indicates no performlayout

							// Only activate the form if we aren't dragging the toolbar.
							//
							if ( this.toolbarBeingDragged == null && this.isInMdiChildActivate == false &&
								UltraToolbarsManager.ShouldActivateToolControlAndForm( rootTool ) )
							{
								formForReparentedControl.Activate();
							}
						}
						else
						{
							newParent.ResumeLayout( bracketNecessary );
						}
					}
				}
				else
				{
					// Clear the parent reference instead of using int.max
					control.Parent = null;
				}
			}
			catch
			{
			}
		}

		internal void RepositionToolbar(UltraToolbar toolbar, 
			DockedPosition newDockPosition, 
			int			   newDockRow,
			int			   newDockColumn,
			bool		   exclusiveOnRow)
		{
			// Cache off the new dock position and Row...
			if (toolbar.DockedPosition != newDockPosition)
			{
				toolbar.InternalSetDockedRow(newDockRow);
				toolbar.InternalSetDockedColumn(newDockColumn);
			
				toolbar.DockedPosition = newDockPosition;
				return;
			}

			// if the dockarea toolbars havne't been initialized yet
			// just return
			if (this.dockAreaToolbarsInitialized == false)
				return;

			// if it is floating, don't bother with this at all...
			if (toolbar.DockedPosition != DockedPosition.Floating)
			{
				UltraToolbarsDockArea dockArea = this.dockAreas[(int)toolbar.DockedPosition];

				if (dockArea != null)
				{
					dockArea.RepositionToolbar(	toolbar, 
						newDockRow,
						newDockColumn, 
						exclusiveOnRow );

					// The dock area is re-laid out after the move.
					dockArea.ControlElement.DirtyChildElements();
				}
			}
		}

		/// <summary>
		/// Resolves the menu merge type from two tools - 1 can be a child or parent tool.
		/// </summary>
		/// <param name="parentTool">A parent tool</param>
		/// <param name="childTool">A child tool</param>
		/// <returns>MenuMergeType for the tools.</returns>
		internal static MenuMergeType ResolveMergeType(ToolBase parentTool, ToolBase childTool)
		{
            // The child's merge type wins, then the parent's, then the child's built-in default;
            // Default is never chosen over an explicit value.
            MenuMergeType mergeType = childTool.SharedProps.MergeType;
            if (mergeType == MenuMergeType.Default)
                mergeType = parentTool.SharedProps.MergeType;
            if (mergeType == MenuMergeType.Default)
                mergeType = childTool.DefaultMergeType;

            return mergeType;
		}

        internal void RestoreMenus()
        {
            // if we have a cached value then restore it
            if (this.cachedParentMenu != IntPtr.Zero)
            {
                try
                {
                    SecurityPermission permission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
                    permission.Assert();

                    // restore the parent menu
                    // We can use the container which may be another form.
                    NativeWindowMethods.SetMenuApi(this.FindContainer().Handle, this.cachedParentMenu);

                    this.DirtyChildElements();
                }
                catch { }

                // clear the value
                this.cachedParentMenu = IntPtr.Zero;
            }

            // Clear the cached value when the MdiParent is changed.
            this.cachedMdiChildWindowState = FormWindowState.Normal;

            // Clear the cached value of the system menu tool
            if (this.systemMenu != null)
            {
                this.systemMenu = null;

                // An active system action tool belongs to the cleared system menu, so it is
                // dropped too.
                if ( this.ActiveTool != null && this.ActiveTool.UnderlyingTool is SystemActionTool)
                    this.ActiveTool = null;
            }

            // Clear the cached value of the system menu image
            if (this.systemMenuImage != null)
            {
                // The image is disposed before the stream is closed.
                this.systemMenuImage.Dispose();
                this.systemMenuImage = null;
            }

            // Clear the cached value of the system menu image stream
            if (this.systemMenuImageStream != null)
            {
                this.systemMenuImageStream.Close();
                this.systemMenuImageStream = null;
            }
        }
	}
}
