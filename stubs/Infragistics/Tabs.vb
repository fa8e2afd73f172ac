' Stand-in for Infragistics.Win.UltraWinTabControl (and the UltraWinTabs enum): a WinForms TabControl whose pages are
' the UltraTabPageControls of its UltraTabs, in the order of Tabs, each titled by its tab's Text.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabLayoutStyle
        SingleRowJustified
        MultiRowSizeToFit
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinTabControl

    ''' <summary>The page that holds a tab's controls (a TabPage, so a ScrollableControl with DockPadding).</summary>
    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    ''' <summary>The page for controls shared by all tabs; it is not shown as a tab of its own.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits TabPage
    End Class

    Public Class UltraTab
        Public Key As String
        Public Text As String
        Public TabPage As UltraTabPageControl
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
        Private ReadOnly _tab As UltraTab

        Public Sub New(ByVal tab As UltraTab)
            _tab = tab
        End Sub

        Public ReadOnly Property Tab() As UltraTab
            Get
                Return _tab
            End Get
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)
        Private ReadOnly _owner As UltraTabControl

        Friend Sub New(ByVal owner As UltraTabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal tabs As UltraTab())
            For Each t As UltraTab In tabs
                Add(t)
            Next
            ' Only AddRange shows the tabs. A tab added with Add alone gets no page until ShowTabs
            ' runs again, whereas the library shows each added tab.
            _owner.ShowTabs()
        End Sub
    End Class

    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private ReadOnly _tabs As UltraTabsCollection
        Private _initializing, _showing As Boolean
        ''' <summary>
        ''' Controls on this page are never shown here, since ShowTabs adds only the tabs' own
        ''' pages, whereas the library shows them on every tab.
        ''' </summary>
        Public SharedControlsPage As UltraTabSharedControlsPage
        Public Event SelectedTabChanged As EventHandler(Of SelectedTabChangedEventArgs)

        Public Sub New()
            _tabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs() As UltraTabsCollection
            Get
                Return _tabs
            End Get
        End Property

        ''' <summary>
        ''' Read-only here, whereas the library's SelectedTab can also be set to select a tab.
        ''' </summary>
        Public Shadows ReadOnly Property SelectedTab() As UltraTab
            Get
                For Each t As UltraTab In _tabs
                    If t.TabPage IsNot Nothing AndAlso t.TabPage Is MyBase.SelectedTab Then Return t
                Next
                Return Nothing
            End Get
        End Property

        Public Property TabLayoutStyle() As UltraWinTabs.TabLayoutStyle
            Get
                Return If(Multiline, UltraWinTabs.TabLayoutStyle.MultiRowSizeToFit, UltraWinTabs.TabLayoutStyle.SingleRowJustified)
            End Get
            Set(ByVal value As UltraWinTabs.TabLayoutStyle)
                Multiline = value = UltraWinTabs.TabLayoutStyle.MultiRowSizeToFit
                SizeMode = If(Multiline, TabSizeMode.Normal, TabSizeMode.FillToRight)
            End Set
        End Property

        ''' <summary>Makes the tab pages those of Tabs, in their order and with their texts.</summary>
        Friend Sub ShowTabs()
            If _initializing Then Return
            _showing = True
            SuspendLayout()
            TabPages.Clear()
            For Each t As UltraTab In _tabs
                If t.TabPage Is Nothing Then Continue For
                t.TabPage.Text = t.Text
                TabPages.Add(t.TabPage)
            Next
            ResumeLayout()
            _showing = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _showing OrElse SelectedTab Is Nothing Then Return
            RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(SelectedTab))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ShowTabs()
        End Sub
    End Class

End Namespace
