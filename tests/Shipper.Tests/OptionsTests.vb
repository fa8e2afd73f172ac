Imports System.Windows.Forms
Imports GaldeVan.Shipper
Imports GaldeVan.Shipper.Config

''' <summary>
''' The Options and Store Options dialogs, shown as the main window shows them (modal) and used
''' through their own controls, each job in its own AppDomain and user profile (FreshDomain).
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' Same as in DesktopTests, with a settings file of its own.
    ''' </summary>
    Private Shared Sub Run(ByVal job As String)
        FreshDomain.Run(GetType(OptionsJobs), job, "Options.Tests.settings")
    End Sub

    <Fact>
    Public Sub StoresEditedInTurnKeepTheirOwnValues()
        Run("StoresEditedInTurnKeepTheirOwnValues")
    End Sub

    <Fact>
    Public Sub StoreOptionsOkKeepsTheChanges()
        Run("StoreOptionsOkKeepsTheChanges")
    End Sub

End Class

''' <summary>
''' Runs in the fresh AppDomain. Dialogs are shown modally and driven from timers. A step that
''' throws stores the error in _failure and closes its dialog, and the error is thrown again once
''' ShowDialog returns.
''' </summary>
Public Class OptionsJobs
    Inherits MarshalByRefObject

    Private _failure As Exception

    ''' <summary>Two stores, "First Store" and "Second Store", each with its address and serial number.</summary>
    Private Shared Function TwoStores() As ShipperConfiguration
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance
        config.Stores.Clear()
        For Each name As String In New String() {"First", "Second"}
            Dim store As New StoreConfig
            store.Name = name & " Store"
            store.ServicePath = "http://127.0.0.1/" & name.ToLower() & "/"
            store.ServiceSerialNumber = "SN-" & name.ToUpper()
            config.Stores.Add(store)
        Next
        Return config
    End Function

    ''' <summary>Shows the Options dialog modally and runs the steps once it is up; the dialog as it closed.</summary>
    Private Function ShowOptions(ByVal steps As Action(Of Options)) As Options
        ' WhenShown must be set up before ShowDialog, which blocks until the dialog closes.
        ' _failure is checked before the OK assertion, so a failed step is reported rather than
        ' the Cancel result of a closed dialog.
        Dim dlg As New Options
        dlg.Config = TwoStores()
        WhenShown(Of Options)(steps)
        Dim result As DialogResult = dlg.ShowDialog()
        If _failure IsNot Nothing Then Throw _failure
        Assert.Equal(DialogResult.OK, result)
        Return dlg
    End Function

    ''' <summary>Runs steps on the first visible form of type T, as soon as it shows.</summary>
    Private Sub WhenShown(Of T As Form)(ByVal steps As Action(Of T))
        ' The timer stops at the first visible match, so the steps run once. Steps may call
        ' WhenShown again for a dialog they are about to open.
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If TypeOf form Is T AndAlso form.Visible Then
                                           timer.Stop()
                                           Try
                                               steps(CType(form, T))
                                           Catch ex As Exception
                                               _failure = ex
                                               form.Close()
                                           End Try
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Types text into a field and moves on to the next one, as the Tab key does.</summary>
    Private Shared Sub Type(ByVal field As Control, ByVal text As String, ByVal [next] As Control)
        ' Selecting the next control moves focus off the field, as Tab does, so handlers that run
        ' when focus leaves see the new text.
        field.Select()
        field.Text = text
        [next].Select()
    End Sub

    Public Sub StoresEditedInTurnKeepTheirOwnValues()
        ' The steps rename Second Store and change its serial, then switch to First Store and set
        ' only a username. The asserts check that no value crossed between stores: the second has
        ' no username, and the first keeps its address and serial.
        Dim dlg As Options = ShowOptions(Sub(o)
                                             o.StoreList.Groups(0).Items("Second Store").Checked = True
                                             Type(o.StoreName, "Renamed Store", o.ServicePath)
                                             Type(o.ServiceSerialNumber, "SN-2", o.ServiceUsername)
                                             o.StoreList.Groups(0).Items("First Store").Checked = True
                                             Type(o.ServiceUsername, "first user", o.ServicePassword)
                                             ' AcceptAction is selected first so the last edited
                                             ' field loses focus before the click.
                                             o.AcceptAction.Select()
                                             o.AcceptAction.PerformClick()
                                         End Sub)
        Assert.Equal(2, dlg.Config.Stores.Count)
        Dim first As StoreConfig = dlg.Config.Stores("First Store")
        Dim second As StoreConfig = dlg.Config.Stores("Renamed Store")
        Assert.Equal("http://127.0.0.1/first/", first.ServicePath)
        Assert.Equal("SN-FIRST", first.ServiceSerialNumber)
        Assert.Equal("first user", first.ServiceUsername)
        Assert.Equal("http://127.0.0.1/second/", second.ServicePath)
        Assert.Equal("SN-2", second.ServiceSerialNumber)
        Assert.True(String.IsNullOrEmpty(second.ServiceUsername))
        dlg.Dispose()
    End Sub

    Public Sub StoreOptionsOkKeepsTheChanges()
        Dim dlg As Options = ShowOptions(Sub(o)
                                             ' Set up before the ChangeStore click, because
                                             ' StoreOptions opens modally from that click.
                                             ' SelectedIndex 1 shows the Send/Receive settings,
                                             ' where the check box is flipped. The assert compares
                                             ' it with a new StoreConfig's default.
                                             WhenShown(Of StoreOptions)(Sub(s)
                                                                            Type(s.ServiceUsername, "web user", s.ServicePassword)
                                                                            s.Settings.SelectedIndex = 1 ' Send/Receive
                                                                            s.IncludeInSendReceiveAll.Select()
                                                                            s.IncludeInSendReceiveAll.Checked = Not s.IncludeInSendReceiveAll.Checked
                                                                            s.AcceptAction.Select()
                                                                            s.AcceptAction.PerformClick()
                                                                        End Sub)
                                             o.StoreList.Groups(0).Items("Second Store").Checked = True
                                             ' the "Change..." link, as a click on it
                                             GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.ChangeStore, New Object() {EventArgs.Empty})
                                             o.AcceptAction.Select()
                                             o.AcceptAction.PerformClick()
                                         End Sub)
        Dim changed As StoreConfig = dlg.Config.Stores("Second Store")
        Assert.Equal("web user", changed.ServiceUsername)
        Assert.NotEqual(New StoreConfig().IncludeInSendReceiveAll, changed.IncludeInSendReceiveAll)
        ' The serial number, left untouched in StoreOptions, must come back unchanged.
        Assert.Equal("SN-SECOND", changed.ServiceSerialNumber)
        dlg.Dispose()
    End Sub

End Class

Partial Public Class OptionsTests

    <Fact>
    Public Sub StoreNameWithABackslashIsListed()
        Run("StoreNameWithABackslashIsListed")
    End Sub

    ' Drop shippers of a store whose service fails.
    <Fact>
    Public Sub FailedDropShipperRefreshKeepsTheCheckedShippers()
        Environment.SetEnvironmentVariable("DESKTOP_TESTS_SERVICE", Bvc5Tests.Runner().Serve())
        Run("FailedDropShipperRefreshKeepsTheCheckedShippers")
    End Sub

End Class

Partial Public Class OptionsJobs

    Public Sub StoreNameWithABackslashIsListed()
        Dim dlg As New Options
        Dim config As ShipperConfiguration = TwoStores()
        ' The backslash name goes into StoreName. The tooltip of the first item must begin with
        ' that name, a line feed, and "Service Version: ".
        config.Stores("First Store").StoreName = "Sales\East"
        dlg.Config = config
        Dim tips As New List(Of String)
        WhenShown(Of Options)(Sub(o)
                                  For Each item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem In o.StoreList.Groups(0).Items
                                      tips.Add(item.ToolTipText)
                                  Next
                                  o.AcceptAction.PerformClick()
                              End Sub)
        dlg.ShowDialog()
        If _failure IsNot Nothing Then Throw _failure
        Assert.Equal(2, tips.Count)
        Assert.StartsWith("Store name: Sales\East" & vbLf & "Service Version: ", tips(0))
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Counts the message boxes that AnswerMessageBoxes has closed.
    ''' FailedDropShipperRefreshKeepsTheCheckedShippers waits for it to rise above zero.
    ''' </summary>
    Private _answered As Integer

    ''' <summary>Closes each message box as it shows, until disposed; _answered counts them.</summary>
    Private Function AnswerMessageBoxes() As Timer
        ' Each tick closes the last open form whose type is named MessageBoxForm and adds one to
        ' _answered. The timer runs until the caller disposes it.
        Dim timer As New Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   ' the last one shown, which may have opened over another
                                   Dim box As Form = Nothing
                                   For Each form As Form In Application.OpenForms
                                       If form.GetType().Name = "MessageBoxForm" Then box = form
                                   Next
                                   If box IsNot Nothing Then
                                       box.Close()
                                       _answered += 1
                                   End If
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>
    ''' The job marks "Acme" as a drop shipper and points Second Store at the "refused/" path. It
    ''' clicks Refresh in StoreOptions, waits for the error box to be closed, then accepts both
    ''' dialogs. "Acme" must still be kept afterwards.
    ''' </summary>
    Public Sub FailedDropShipperRefreshKeepsTheCheckedShippers()
        ' The store's service refuses every request (the licence stand-in), so no list comes back.
        Dim boxes As Timer = AnswerMessageBoxes()
        Dim dlg As Options = ShowOptions(Sub(o)
                                             Dim store As StoreConfig = o.Config.Stores("Second Store")
                                             store.ServicePath = Environment.GetEnvironmentVariable("DESKTOP_TESTS_SERVICE") & "refused/"
                                             store.IncludeDropShippers.Add("Acme")
                                             WhenShown(Of StoreOptions)(Sub(s)
                                                                            ' the "Refresh" link, as a click on it; the error shows after the click
                                                                            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s.RefreshDropShippers, New Object() {New LinkLabelLinkClickedEventArgs(s.RefreshDropShippers.Links(0))})
                                                                            Dim start As DateTime = DateTime.Now
                                                                            Do Until _answered > 0 OrElse DateTime.Now.Subtract(start).TotalSeconds > 20
                                                                                Application.DoEvents()
                                                                            Loop
                                                                            s.AcceptAction.Select()
                                                                            s.AcceptAction.PerformClick()
                                                                        End Sub)
                                             o.StoreList.Groups(0).Items("Second Store").Checked = True
                                             GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.ChangeStore, New Object() {EventArgs.Empty})
                                             o.AcceptAction.Select()
                                             o.AcceptAction.PerformClick()
                                         End Sub)
        boxes.Dispose()
        ' The checked drop shipper must survive a refresh that brought back no list.
        Assert.True(dlg.Config.Stores("Second Store").IncludeDropShippers.Contains("Acme"))
        dlg.Dispose()
    End Sub

End Class
