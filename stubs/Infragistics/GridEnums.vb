' Stands in for the Infragistics WinForms controls: enums and event arguments of Infragistics.Win.UltraWinGrid.
Namespace Infragistics.Win.UltraWinGrid
    Public Enum Activation
        AllowEdit
        ActivateOnly
        NoEdit
        Disabled
    End Enum
    Public Enum AutoFitStyle
        None
        ResizeAllColumns
        ExtendLastColumn
    End Enum
    Public Enum CellClickAction
        [Default]
        Edit
        RowSelect
        CellSelect
        EditAndSelectText
        ActivateOnly
    End Enum
    Public Enum HeaderClickAction
        [Default]
        [Select]
        SortSingle
        SortMulti
        ExternalSortSingle
        ExternalSortMulti
    End Enum
    Public Enum ViewStyle
        MultiBand
        SingleBand
    End Enum
    Public Enum ViewStyleBand
        Vertical
        Horizontal
        OutlookGroupBy
    End Enum
    Public Enum ScrollStyle
        Deferred
        Immediate
    End Enum
    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum
    Public Enum Scrollbars
        [Default]
        None
        Horizontal
        Vertical
        Both
        Automatic
    End Enum
    Public Enum RowConnectorStyle
        [Default]
        None
        Dotted
        Dashed
        Solid
        Inset
        Raised
    End Enum
    Public Enum ColumnAutoSizeMode
        [Default]
        None
        VisibleRows
        SiblingRowsOnly
        AllRowsInBand
    End Enum
    Public Enum ColumnStyle
        [Default]
        Edit
        CheckBox
        DropDown
        DropDownList
        DropDownValidate
    End Enum
    Public Enum SelectType
        [Default]
        None
        [Single]
        Extended
        ExtendedAutoDrag
        SingleAutoDrag
    End Enum
    Public Enum AllowColMoving
        [Default]
        NotAllowed
        WithinBand
        WithinGroup
    End Enum
    Public Enum AllowColSwapping
        [Default]
        NotAllowed
        WithinBand
        WithinGroup
    End Enum
    Public Enum InvalidValueBehavior
        [Default]
        RevertValue
        RetainValueAndFocus
        RevertValueAndRetainFocus
    End Enum
    Public Enum DropDownSearchMethod
        [Default]
        Linear
        Binary
    End Enum
    Public Enum SortIndicator
        [Default]
        None
        Ascending
        Descending
        Disabled
    End Enum
    Public Enum HeaderCheckBoxAlignment
        [Default]
        Left
        Right
        Center
        Top
        Bottom
    End Enum
    Public Enum HeaderCheckBoxSynchronization
        [Default]
        None
        Band
        RowsCollection
    End Enum
    Public Enum HeaderCheckBoxVisibility
        [Default]
        Never
        Always
        WhenUsingCheckEditor
    End Enum

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Friend Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Friend Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class RowSelectedEventArgs
        Inherits RowEventArgs
        Friend Sub New(row As UltraGridRow)
            MyBase.New(row)
        End Sub
    End Class

    Public Class FilterRowEventArgs
        Inherits RowEventArgs
        Friend Sub New(row As UltraGridRow, filteredOut As Boolean)
            MyBase.New(row)
            RowFilteredOut = filteredOut
        End Sub
        Public Property RowFilteredOut As Boolean
    End Class

    Public Class BeforeExitEditModeEventArgs
        Inherits CancelEventArgs
        ''' <summary>
        ''' Nothing ever sets this, so it is always False in this stub, whereas Infragistics sets it
        ''' to True when the exit from edit mode is being forced.
        ''' </summary>
        Public ReadOnly Property ForceExit As Boolean
    End Class

    Public Class AfterHeaderCheckStateChangedEventArgs
        Inherits EventArgs
        Friend Sub New(column As UltraGridColumn, rows As RowsCollection)
            Me.Column = column
            Me.Rows = rows
        End Sub
        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property Rows As RowsCollection
    End Class
End Namespace
