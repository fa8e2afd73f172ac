' Renders the current shipment selection as HTML by running the chosen XSLT print format over the
' shipment dataset, and shows the result in an embedded browser. Subject events call
' StartPrintPreview. It snapshots the capped key list and the format, skips the work when neither
' changed, and otherwise queues PrintPreviewShipments on the thread pool. That worker writes
' CreatePrintPreview's HTML to a temp file under a lock, then marshals the panel visibility and
' navigation back to the UI thread with BeginInvoke. The Print Format menu is rebuilt from the
' print-format folder tree on each dropdown and its generated tools are removed on close-up.
' Subject must be assigned before its events can reach the handlers, since they all dereference
' _subject.
Imports System.IO
Imports System.Threading
Imports GotDotNet.Exslt
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports GaldeVan.Shipper.Config
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.Net
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Class PrintPreviewPane
	Inherits System.Windows.Forms.UserControl
       Implements IObserver

	Private _browserAvailable As Boolean = True

	''' <summary>
	''' Exposed to every XSLT run under the "urn:ss-dt" namespace; one instance is reused for all
	''' transforms.
	''' </summary>
	Private _dateConverter As New XsltDateConverter
	''' <summary>
	''' Exposed to every XSLT run under the "urn:user-profile" namespace; templates must declare
	''' that URI to call it.
	''' </summary>
	Private _userProfileConverter As New UserProfileConverter
       ''' <summary>
       ''' Format of the last queued render; StartPrintPreview compares it with the subject's format
       ''' to skip redundant renders.
       ''' </summary>
       Private _printformat As String = String.Empty
       ''' <summary>
       ''' Keys of the last queued render. The change handlers test against it to decide whether a
       ''' change touches what is on screen.
       ''' </summary>
       Private _shipmentkeys As New ShipmentKeyCollection
       ''' <summary>
       ''' Temp file currently shown; the previous one is deleted only after navigation to its
       ''' replacement has been requested.
       ''' </summary>
       Private _lastTempPath As String = Nothing

	Public Event DocumentComplete(ByVal sender As Object, ByVal e As System.EventArgs)

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' An empty key means no context menu is attached.
		Dim value As String = BrowserMenus.GetContextMenuUltra(browser)

		' associate the context menu with the control
		If value <> String.Empty Then
			browser.UltraContextMenu = CType(BrowserMenus.Tools(value), PopupMenuTool)
		End If

		' Keeps a one-pixel gap so docked children do not cover the border drawn in OnPaint.
		If DockPadding.All = 0 Then DockPadding.All = 1

		AddHandler BrowserMenus.MouseEnterElement, AddressOf BrowserMenus_MouseEnterElement
	End Sub

       ''' <summary>
       ''' WithEvents lets the Handles clauses below follow whichever subject is assigned; assigning
       ''' Nothing detaches them all.
       ''' </summary>
       Private WithEvents _subject As ShipperSubject

	''' <summary>
	''' Subscribers that are controls with a created handle get the event through BeginInvoke, so it
	''' runs asynchronously on their own UI thread. All other subscribers run synchronously on the
	''' calling thread, and an exception there stops the remaining handlers and is published.
	''' </summary>
	Protected Sub OnDocumentComplete()
		Try
			If DocumentCompleteEvent IsNot Nothing Then
				Dim e As EventArgs = EventArgs.Empty
				For Each del As DocumentCompleteEventHandler In DocumentCompleteEvent.GetInvocationList
					If TypeOf del.Target Is System.Windows.Forms.Control Then
						Dim c As Control = CType(del.Target, Control)
						If c.IsHandleCreated Then
							CType(del.Target, Control).BeginInvoke(del, New Object() {Me, e})
						Else
							del.Invoke(Me, e)
						End If
					Else
						del.Invoke(Me, e)
					End If
				Next
			End If
		Catch ex As System.Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	''' <summary>
	''' Draws a solid one-pixel border in the padding reserved by the constructor.
	''' </summary>
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		MyBase.OnPaint(e)

		'Page edge
		ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Office2003Colors.OutlookNavPaneBorder, ButtonBorderStyle.Solid)
	End Sub

#Region " IObserver interface "

	Public Property Subject() As ISubject Implements IObserver.Subject
		Get
			Return _subject
		End Get
		Set(ByVal Value As ISubject)
               ' The cast means any ISubject that is not a ShipperSubject throws
               ' InvalidCastException here.
               _subject = CType(Value, ShipperSubject)
			If Not Value Is Nothing Then
				' Pushes the new subject's PrintCount into the Count combo.
				BindData()
			End If
		End Set
	End Property

#End Region

#Region " Event Handlers "

	Private Sub PrintPreviewPane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			' Background follows the themed application workspace color, and is refreshed when
			' system colors change.
			SetSystemColors()
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	Private Sub PrintPreviewPane_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SystemColorsChanged
		Try
			SetSystemColors()
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	Private Sub browser_DocumentComplete(ByVal sender As Object, ByVal e As EventArgs) Handles browser.DocumentComplete
		Try
			' Re-raises the browser's completion as this pane's own DocumentComplete event.
			OnDocumentComplete()
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	Private Sub BrowserMenus_AfterToolCloseup(ByVal sender As Object, ByVal e As ToolDropdownEventArgs) Handles BrowserMenus.AfterToolCloseup

		' the user finished selecting a value off the print preview list,
		' set the current item and display the filtered list
		Select Case e.Tool.Key
			Case "Count"
				Dim count As ComboBoxTool = CType(e.Tool, ComboBoxTool)
				' DirectCast requires the combo value to be a boxed Integer; changing it fires
				' subject events that may re-render.
				_subject.PrintCount = DirectCast(count.Value, Integer)
			Case "Print Format"
				' Removes the list and popup tools generated when the menu dropped down.
				ClearPrintFormatTemplates(e.Tool)
		End Select

	End Sub

	Private Sub BrowserMenus_BeforeToolDropdown(ByVal sender As Object, ByVal e As BeforeToolDropdownEventArgs) Handles BrowserMenus.BeforeToolDropdown
		Select Case e.Tool.Key
			Case "Print Format"
				' The menu is rebuilt on each dropdown, so templates added to disk since the last
				' open appear.
				LoadPrintFormatTemplates(e.Tool)
		End Select
	End Sub

	Private Sub BrowserMenus_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles BrowserMenus.ToolClick
		If Not e.Tool Is Nothing AndAlso e.Tool.Key IsNot Nothing Then
			Select Case e.Tool.Key
				Case "Count"
				' Count is handled on close-up, not on click.
				Case "Print"
					Print()
				Case "Print Preview"
					PrintPreview()
				Case "Refresh"
					' True forces a render even when keys and format are unchanged.
					StartPrintPreview(True)
				Case "View Source"
					ViewSource()
				Case Else
					' Only generated print-format lists supply a ListToolItem; its key is the
					' template's full path.
					If Not e.ListToolItem Is Nothing AndAlso Not e.ListToolItem.Key Is Nothing Then
						_subject.PrintFormat = e.ListToolItem.Key
					End If
			End Select
		End If

	End Sub

       ''' <summary>
       ''' Conflicts view hides the whole pane. Any other view shows it and renders unforced, so an
       ''' unchanged key set and format only repaints.
       ''' </summary>
       Private Sub _subject_LookupDataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.LookupDataChanged
		Try
			If _subject.CurrentViewName = "Conflicts" Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       Private Sub _subject_PrintFormatChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.PrintFormatChanged
		Try
			If _subject.CurrentViewName = "Conflicts" Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       ''' <summary>
       ''' Deleted or newly added rows hide only the browser panel. A modified row forces a
       ''' re-render only when it belongs to the key set on screen.
       ''' </summary>
       Private Sub _subject_ShipmentChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs) Handles _subject.ShipmentChanged
		Try
			If e.Row.RowState = DataRowState.Deleted Then
				If e.Row.HasVersion(DataRowVersion.Original) Then
				End If
				HidePrintPreview()
			ElseIf e.Row.RowState = DataRowState.Added Then
				HidePrintPreview()
			Else
				Show()
				If (Not _shipmentkeys Is Nothing) Then
                       ' A key is built from the row so it can be matched against the rendered
                       ' keys.
                       Dim key As New ShipmentKey(e.Row)
                       If (_shipmentkeys.Contains(key)) Then
                           StartPrintPreview(True)
                       End If
                   Else
					StartPrintPreview(False)
				End If
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       ''' <summary>
       ''' Unlike the sibling handlers, the exception is rethrown after publishing, so it reaches
       ''' the code that raised the event.
       ''' </summary>
       Private Sub _subject_ShipmentFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentFilterChanged
		Try
			If _subject.CurrentViewName = "Conflicts" Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
			Throw
		End Try
	End Sub

       Private Sub _subject_ShipmentSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentSelectionChanged
		Try
			If _subject.CurrentViewName = "Conflicts" Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       Private Sub _subject_ShipmentSortChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentSortChanged
		Try
			If _subject.CurrentViewName = "Conflicts" Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       Private Sub _subject_ShipmentTableChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentTableChanged
		Try
			' In Conflicts view the pane hides only when keys are selected; an empty Conflicts
			' selection still goes through StartPrintPreview.
			If _subject.CurrentViewName = "Conflicts" AndAlso _subject.CurrentShipmentKeys.Count > 0 Then
				Hide()
			Else
				Show()
				StartPrintPreview(False)
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

       ''' <summary>
       ''' Checks changed shipments, deleted conflicts, deleted shipments, new conflicts and new
       ''' shipments in that order. The first rendered key found triggers one forced render and
       ''' returns, so at most one render runs per event.
       ''' </summary>
       Private Sub _subject_StoreDataChanged(ByVal sender As Object, ByVal e As StoreDataChangedEventArgs) Handles _subject.StoreDataChanged
		Try
               If _shipmentkeys Is Nothing OrElse _shipmentkeys.Count = 0 Then Return

               ' if any changes where made to the shipments we are currently rendering, re-render them
               For Each key As ShipmentKey In e.ChangedShipments
                   If _shipmentkeys.IndexOf(key) > -1 Then
                       StartPrintPreview(True)
                       Return
                   End If
               Next
               For Each key As ShipmentKey In e.DeletedConflicts
                   If _shipmentkeys.IndexOf(key) > -1 Then
                       StartPrintPreview(True)
                       Return
                   End If
               Next
               For Each key As ShipmentKey In e.DeletedShipments
                   If _shipmentkeys.IndexOf(key) > -1 Then
                       StartPrintPreview(True)
                       Return
                   End If
               Next
               For Each key As ShipmentKey In e.NewConflicts
                   If _shipmentkeys.IndexOf(key) > -1 Then
                       StartPrintPreview(True)
                       Return
                   End If
               Next
               For Each key As ShipmentKey In e.NewShipments
                   If _shipmentkeys.IndexOf(key) > -1 Then
                       StartPrintPreview(True)
                       Return
                   End If
               Next
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

#End Region

	''' <summary>
	''' Removes from the whole manager every tool keyed "list~" or "popup~", the prefixes
	''' LoadPrintFormatTemplates generates. Root only supplies the manager: a non-popup throws
	''' ArgumentOutOfRangeException, and an unowned tool throws ArgumentException.
	''' </summary>
	Public Sub ClearPrintFormatTemplates(ByVal root As ToolBase)
		If Not TypeOf root Is PopupMenuTool Then
			Throw New ArgumentOutOfRangeException("root")
		ElseIf root.ToolbarsManager Is Nothing Then
			Throw New ArgumentException("root is not owned by UltraToolbarsManager")
		End If

		Dim manager As UltraToolbarsManager = root.ToolbarsManager
		' The upper bound is Count - 1, so the array holds exactly Count elements.
		Dim tools(manager.Tools.Count - 1) As Object

           ' can not remove tool from collection that is being enumerated

		manager.Tools.CopyTo(tools, 0)
		For Each t As ToolBase In tools
			If t.Key.StartsWith("list~") OrElse t.Key.StartsWith("popup~") Then
				manager.Tools.Remove(t)
			End If
		Next
	End Sub

	''' <summary>
	''' Opens the print-format root folder through the shell; any failure is ignored.
	''' </summary>
	Public Sub ExplorePrintFormatsCommand()
		Try
			System.Diagnostics.Process.Start(ShipperConfiguration.GetPrintFormatsRootPath)
		Catch
		End Try
	End Sub

	''' <summary>
	''' The first template folder gets its list directly in root. Each later folder gets a popup
	''' submenu captioned with its folder name. Example: root holding a.xsl plus subfolder Labels
	''' holding b.xsl gives root a list with a, and a Labels popup listing b. Errors are published,
	''' leaving whatever was built so far.
	''' </summary>
	Public Sub LoadPrintFormatTemplates(ByVal root As ToolBase)
		Try
			If Not TypeOf root Is PopupMenuTool Then
				Throw New ArgumentOutOfRangeException("root")
			ElseIf root.ToolbarsManager Is Nothing Then
				Throw New ArgumentException("root is not owned by UltraToolbarsManager")
			End If

			Dim manager As UltraToolbarsManager = root.ToolbarsManager
               Dim parentMenu As PopupMenuTool

			' Clearing first keeps the generated keys from a previous dropdown from colliding with
			' the ones added below.
			ClearPrintFormatTemplates(root)

               Dim folders As String() = GetPrintFormatFolders()
               For i As Integer = 0 To folders.Length - 1

                   Dim folderPath As String = folders(i)

                   If i = 0 Then
                       parentMenu = CType(root, PopupMenuTool)
                   Else
                       ' create a popup menu tool
                       Dim menu As PopupMenuTool = New PopupMenuTool("popup~" & folderPath)
                       ' On a folder path this yields the last folder name, e.g.
                       ' "C:\Formats\Labels" becomes "Labels"; a dotted name like "v1.2" shows as
                       ' "v1".
                       menu.SharedProps.Caption = Path.GetFileNameWithoutExtension(folderPath)
                       manager.Tools.Add(menu)
                       ' AddTool places an instance of the tool already registered by key, so the
                       ' manager Add must come first.
                       CType(root, PopupMenuTool).Tools.AddTool("popup~" & folderPath)
                       parentMenu = menu
                   End If

                   ' create the list list
                   Dim list As New ListTool("list~" & folderPath)
                   manager.Tools.Add(list)

                   ' add the list tool to the list
                   parentMenu.Tools.AddTool("list~" & folderPath)

                   ' create a tool item
                   For Each template As String In GetPrintFormats(folderPath)
                       ' The key is the full template path, later stored as PrintFormat; the
                       ' caption is the bare file name.
                       Dim item As ListToolItem = list.ListToolItems.Add(template, Path.GetFileNameWithoutExtension(template))

                       ' A case-insensitive match against the configured format preselects that
                       ' entry.
                       If String.Compare(template, ShipperConfiguration.Instance.PrintFormat, True, Globalization.CultureInfo.CurrentCulture) = 0 Then
                           list.SelectedItemIndex = list.ListToolItems.IndexOf(item)
                       End If
                   Next
               Next
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	Public Sub Print()
		browser.Print(MyWebBrowser.PrintFunction.Print)
	End Sub

	Public Sub PrintPreview()
		browser.Print(MyWebBrowser.PrintFunction.PrintPreview)
	End Sub

	Public Sub ViewSource()
		browser.ViewSource()
	End Sub

	Private Sub BindData()

		If (Not _subject Is Nothing) Then
			Dim combo As ComboBoxTool = CType(BrowserMenus.Tools("Count"), ComboBoxTool)
			' Shows the subject's PrintCount in the Count combo.
			combo.Value = _subject.PrintCount
		End If

	End Sub

       ''' <summary>
       ''' Returns an HTML page in every case, either the transformed shipments or a message page.
       ''' The emptiness check uses the configured format, while the transform loads the format
       ''' argument. Failures inside the transform become specific messages, and anything else,
       ''' including errors while building those messages, falls to the outer generic page.
       ''' </summary>
       Private Function CreatePrintPreview(ByVal keys As ShipmentKey(), ByVal format As String) As String
           Try
               If ShipperConfiguration.Instance.PrintFormat = String.Empty Then
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>Please choose a print format from the File menu.</body></html>"
               End If

               If keys Is Nothing OrElse keys.Length = 0 Then
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>No shipments selected.</body></html>"
               End If

               ' No rows found for the keys gives the same page as an empty selection.
               Dim ds As ShipperDataset = _subject.FindItems(keys)

               If ds Is Nothing OrElse ds.Shipments.Count = 0 Then
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>No shipments selected.</body></html>"
               End If

               ' Clearing the namespace lets template XPath match unqualified element names.
               ds.Namespace = ""

               ' Nested relations make GetXml emit child rows inside their parent elements, so
               ' templates can walk parent-to-child.
               For Each relation As DataRelation In ds.Relations
                   relation.Nested = True
               Next relation

               Dim writer As StringWriter = Nothing
               Try

                   Dim reader As New StringReader(ds.GetXml)
                   Dim doc As New XPathDocument(reader)

                   ' Load uses this resolver for includes and imports, sending the current Windows
                   ' credentials.
                   Dim resolver As XmlUrlResolver = New XmlUrlResolver
                   resolver.Credentials = CredentialCache.DefaultCredentials

                   Dim transform As New ExsltTransform
                   ' FullName resolves a relative path against the process current directory,
                   ' which DisplayPrintPreview sets to the print-format root.
                   Dim info As New FileInfo(format)
                   transform.Load(info.FullName, resolver)

                   writer = New StringWriter
                   Dim arglist As New XsltArgumentList

                   arglist.AddExtensionObject("urn:ss-dt", _dateConverter)
                   arglist.AddExtensionObject("urn:user-profile", _userProfileConverter)
                   transform.Transform(doc, arglist, writer)

                   ' Newlines in every message page below become <br> so they display as line
                   ' breaks.
                   Return writer.ToString
               Catch ex As XmlException
                   Dim message As String = "A syntax error was discovered in your print template while creating the print preview. The XML parser is reporting the following error:" & Environment.NewLine & Environment.NewLine
                   message &= ex.Message & Environment.NewLine & Environment.NewLine
                   message &= "Please correct the error and try again."
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Catch ex As XsltCompileException
                   Dim message As String = "A syntax error was discovered while creating the print preview. The XSL compiler is reporting the following error:" & Environment.NewLine & Environment.NewLine
                   ' A null InnerException here, or a message with no "(" at 456, throws and falls
                   ' to the outer generic page.
                   message &= ex.InnerException.Message & Environment.NewLine & Environment.NewLine
                   message &= "This error was found on line " & ex.LineNumber & ", position " & ex.LinePosition & " in this source file:" & Environment.NewLine & Environment.NewLine
                   ' Keeps the message up to its last "(", dropping the trailing position suffix.
                   message &= ex.Message.Substring(0, ex.Message.LastIndexOf("("c)) & Environment.NewLine & Environment.NewLine
                   message &= "Please correct the error and try again."
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Catch ex As XPathException
                   Dim message As String = String.Format("A error occurred while running your XSLT stylesheet:{0}{0}{1}{0}{0}", Environment.NewLine, ex.Message)
                   message &= "Please correct the error and try again."
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Catch ex As XsltException
                   Dim message As String = "An error occurred while creating the print preview. The XSL processor is reporting the following error:" & Environment.NewLine & Environment.NewLine
                   If ex.InnerException Is Nothing Then
                       message &= String.Format("{0}{1}{1}", ex.Message, Environment.NewLine)
                   Else
                       message &= String.Format("{0} --> {1}{2}{2}", ex.InnerException.Message, ex.Message, Environment.NewLine)
                   End If
                   ' Location lines are added only when the processor reported a line number.
                   If ex.LineNumber <> 0 Then
                       message &= "This error was found on line " & ex.LineNumber & ", position " & ex.LinePosition & " in this source file:" & Environment.NewLine & Environment.NewLine
                       message &= ex.Message.Substring(0, ex.Message.LastIndexOf("("c)) & Environment.NewLine & Environment.NewLine
                   End If
                   message &= "Please correct the error and try again."
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Catch ex As FileNotFoundException
                   Dim message As String = String.Format("The print format you selected '{0}' is missing. This means the shipment can not be formatted for display or print. You can continue to import and export shipments with UPS WorldShip&reg;.<p>You can re-install or repair the installation to restore the standard print formats.", ShipperConfiguration.Instance.PrintFormat)
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Catch ex As DirectoryNotFoundException
                   Dim message As String = String.Format("The print format folder '{0}' is missing. This means that the print format you selected is not available. You can continue to import and export shipments with UPS WorldShip&reg;.<p>You can re-install or repair the installation to restore the standard print formats.", ShipperConfiguration.GetPrintFormatsRootPath)
                   Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
               Finally
                   If Not writer Is Nothing Then
                       writer.Close()
                       writer = Nothing
                   End If
               End Try
           Catch ex As Exception
               Dim message As String = String.Format("An unexpected error occurred while creating the print preview:{0}{0}{1}{0}{0}", Environment.NewLine, ex.Message)
               message &= "Please correct the error and try again."
               Return "<html><head><style>body{font-size:8pt}</style></head><body>" & message.Replace(Environment.NewLine, "<br>") & "</body></html>"
           End Try
       End Function

	Private Delegate Sub DisplayPrintPreviewDelegate(ByVal filepath As String)

	''' <summary>
	''' Marshals to the UI thread asynchronously when called from the worker. The current directory
	''' is process-wide, so setting it to the format root affects every relative path resolved
	''' anywhere in the process.
	''' </summary>
	Private Sub DisplayPrintPreview(ByVal filepath As String)
		If InvokeRequired Then
			BeginInvoke(New DisplayPrintPreviewDelegate(AddressOf DisplayPrintPreview), New Object() {filepath})
		Else
               Dim current As String = ShipperConfiguration.GetPrintFormatsRootPath

               ' the current working directory is used by the browser control
               ' to resolve relative url references

               If Directory.Exists(current) Then
                   Directory.SetCurrentDirectory(current)
               End If

               browser.Navigate(filepath)
		End If
	End Sub

       ''' <summary>
       ''' Collects *.xsl paths, then *.xslt paths. A missing folder gives an empty array, and an IO
       ''' error returns whatever was gathered before it.
       ''' </summary>
       Private Function GetPrintFormats(ByVal folder As String) As String()

           Dim formats As New ArrayList

           Try

               If Directory.Exists(folder) Then
                   For Each path As String In Directory.GetFiles(folder, "*.xsl")
                       formats.Add(path) 'we will never see a directory with .xsl extension
                   Next
                   For Each path As String In Directory.GetFiles(folder, "*.xslt")
                       formats.Add(path) 'we will never see a directory with .xslt extension
                   Next
               End If

           Catch
           End Try

           Return CType(formats.ToArray(GetType(String)), String())

       End Function

       Private Function GetPrintFormatFolders() As String()
           Return GetPrintFormatFolders(ShipperConfiguration.GetPrintFormatsRootPath)
       End Function

       ''' <summary>
       ''' Walks depth-first. A folder is listed only if it directly holds templates, but every
       ''' subdirectory is searched either way. Example: root with no templates, A with templates,
       ''' and A\B with templates gives [A, A\B], each later shown as a flat popup under root.
       ''' </summary>
       Private Function GetPrintFormatFolders(ByVal folder As String) As String()

           Dim folders As New ArrayList

           If Directory.Exists(folder) Then
               If GetPrintFormats(folder).Length > 0 Then folders.Add(folder)
               For Each path As String In Directory.GetDirectories(folder)
                   folder = path
                   folders.AddRange(GetPrintFormatFolders(folder))
               Next
           End If

           Return CType(folders.ToArray(GetType(String)), String())

       End Function

	Private Delegate Sub HidePrintPreviewDelegate()

	''' <summary>
	''' Hides only the browser panel, not the pane, and marshals to the UI thread when needed.
	''' </summary>
	Private Sub HidePrintPreview()
		Try
			If InvokeRequired Then
				BeginInvoke(New HidePrintPreviewDelegate(AddressOf HidePrintPreview))
			Else
				browserPanel.Visible = False
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	''' <summary>
	''' Thread-pool worker. State must be Object() {ShipmentKey(), format string}. An empty key
	''' array or an empty format hides the panel instead of rendering.
	''' </summary>
	Private Sub PrintPreviewShipments(ByVal state As Object)
		Try
			If state Is Nothing Then Throw New ArgumentNullException("state")

			Dim args() As Object = CType(state, Object())
               Dim keys As ShipmentKey() = CType(args(0), ShipmentKey())
			Dim format As String = CType(args(1), String)

			If keys.Length = 0 OrElse format = String.Empty Then
                   HidePrintPreview()
                   Return
			End If

			Try
				ShowPrintPreview()

				Dim writer As StreamWriter = Nothing
				Try
					' Serializes workers queued by rapid events, so temp-file creation and the
					' _lastTempPath swap happen one at a time.
					SyncLock Me
						If browser.IsPrintEnabled Then

							' GetTempFileName creates an empty file, which AppendText then writes
							' into.
							Dim tempPath As String = Path.GetTempFileName()
							writer = File.AppendText(tempPath)
							writer.Write(CreatePrintPreview(keys, format))
							writer.Flush() ' finish writting to the file
							writer.Close()
							DisplayPrintPreview(tempPath)
							' A failed delete, for example a file still in use, is ignored and
							' leaves that file in the temp folder.
							If _lastTempPath IsNot Nothing Then
								Try
									File.Delete(_lastTempPath)
								Catch
								End Try
							End If
							_lastTempPath = tempPath
						End If
					End SyncLock
				Finally
					If Not writer Is Nothing Then
						writer.Close()
					End If
				End Try
			Catch ex As System.Exception
				' Hides the panel and publishes the error wrapped with a readable message.
				HidePrintPreview()
				Dim message As String = "An error occurred while creating the print preview:" & Environment.NewLine & Environment.NewLine
				message &= ex.Message & Environment.NewLine & Environment.NewLine
				MyExceptionManager.Publish(New ApplicationException(message, ex))
			End Try
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try

	End Sub

	Private Sub SetSystemColors()
		BackColor = XPThemes.Page.GetThemeSystemColor(Infragistics.Win.SystemColor.AppWorkspace)
	End Sub

	Private Delegate Sub ShowPrintPreviewDelegate()

	Private Sub ShowPrintPreview()
		Try
			If InvokeRequired Then
				BeginInvoke(New ShowPrintPreviewDelegate(AddressOf ShowPrintPreview))
			Else
				browserPanel.Visible = True
			End If
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

	''' <summary>
	''' Caps the keys at PrintCount. With PrintCount 5 and 12 keys, max is 5; with PrintCount 20 and
	''' 3 keys, max is 3. A negative PrintCount gives max below 0 and takes the full ToArray with no
	''' cap. A PrintCount of 0 passes 0 to ToArray.
	''' </summary>
	Private Sub StartPrintPreview(ByVal forceRefresh As Boolean)
		Try
               Dim max As Integer = Math.Min(_subject.PrintCount, _subject.CurrentShipmentKeys.Count)

               Dim keys As ShipmentKeyCollection
               If max > -1 Then
                   keys = New ShipmentKeyCollection(_subject.CurrentShipmentKeys.ToArray(max))
               Else
                   keys = New ShipmentKeyCollection(_subject.CurrentShipmentKeys.ToArray)
               End If

               ' When not forced and nothing changed, the pane only repaints.
               If (Not forceRefresh AndAlso _shipmentkeys.Equals(keys) AndAlso _printformat = _subject.PrintFormat) Then
                   Invalidate()
                   Return
               End If

               _shipmentkeys = keys
               _printformat = _subject.PrintFormat

               ' Snapshot arrays are handed to the worker, so later subject changes do not alter
               ' the queued render.
               ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf PrintPreviewShipments), New Object() {keys.ToArray, _subject.PrintFormat})
		Catch ex As Exception
			MyExceptionManager.Publish(ex)
		End Try
	End Sub

End Class
