' Stands in for the Infragistics WinForms controls: the tab control (Infragistics.Win.UltraWinTabControl) on a WinForms TabControl.
Namespace Infragistics.Win.UltraWinTabControl
    Public Enum ViewStyle
        [Default]
        Standard
        Office2003
        VisualStudio2005
        Office2007
    End Enum

    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits TabPage
    End Class

    Public Class UltraTab
        Private _text As String
        Private _page As UltraTabPageControl
        Public Property Key As String
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If _page IsNot Nothing Then _page.Text = value
            End Set
        End Property
        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(value As UltraTabPageControl)
                _page = value
                If value IsNot Nothing AndAlso _text IsNot Nothing Then value.Text = _text
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits List(Of UltraTab)
        Private ReadOnly _owner As UltraTabControl
        Friend Sub New(owner As UltraTabControl)
            _owner = owner
        End Sub
        ''' <summary>
        ''' Only AddRange rebuilds the shown pages; the inherited List Add, Insert and Remove leave
        ''' the pages as they were, unlike Infragistics, where every change to Tabs shows at once.
        ''' </summary>
        Public Overloads Sub AddRange(tabs As UltraTab())
            MyBase.AddRange(tabs)
            _owner.ShowTabs()
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UltraTab
            Get
                Return Find(Function(t) t.Key = key)
            End Get
        End Property
    End Class

    ''' <summary>A TabControl whose pages are the pages of its Tabs, in their order; the shared page is no tab.</summary>
    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub
        Public ReadOnly Property Tabs As UltraTabsCollection
        Public Shadows Property Appearance As Appearance
        Public Property SelectedTabAppearance As Appearance
        Public Property ShowButtonSeparators As Boolean
        ''' <summary>
        ''' Its controls appear on no tab here, whereas Infragistics shows them on every tab.
        ''' </summary>
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property ViewStyle As ViewStyle
        Public Shadows Property SelectedTab As UltraTab
            Get
                Return Tabs.Find(Function(t) t.TabPage IsNot Nothing AndAlso t.TabPage Is MyBase.SelectedTab)
            End Get
            Set(value As UltraTab)
                MyBase.SelectedTab = value.TabPage
            End Set
        End Property
        Friend Sub ShowTabs()
            TabPages.Clear()
            For Each t In Tabs
                If t.TabPage IsNot Nothing Then TabPages.Add(t.TabPage)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
