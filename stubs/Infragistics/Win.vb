' Stands in for the Infragistics WinForms controls: shared types of Infragistics.Win (styling kept, mostly ignored).
Namespace Infragistics.Win
    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum
    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
        Elliptical
        Rectangular
        Circular
        VerticalBump
        HorizontalBump
        GlassTop20
        GlassTop37
        GlassTop50
    End Enum
    Public Enum GradientAlignment
        [Default]
        Element
        Form
        Container
        Client
    End Enum
    Public Enum UIElementBorderStyle
        [Default]
        None
        Dotted
        Dashed
        Solid
        Inset
        Raised
        InsetSoft
        RaisedSoft
        Etched
        Rounded1
        Rounded1Etched
        Rounded2
        Rounded3
        Rounded4
        Rounded4Thick
        WindowsVista
        TwoColor
    End Enum
    Public Enum AutoCompleteMode
        [Default]
        None
        Append
        Suggest
        SuggestAppend
    End Enum
    Public Enum TextTrimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum
    Public Enum HeaderStyle
        [Default]
        Standard
        XPThemed
        WindowsXPCommand
        WindowsVista
    End Enum
    Public Enum ToolTipImage
        [Default]
        None
        [Error]
        Info
        Warning
        Custom
    End Enum
    Public Enum ToolTipDisplayStyle
        [Default]
        Standard
        BalloonTip
        Office2007
        WindowsVista
    End Enum
    Public Enum Alpha
        [Default]
        Opaque
        Transparent
        UseAlphaLevel
    End Enum

    Public Class FontData
        Public Property BoldAsString As String
        Public Property Name As String
        Public Property SizeInPoints As Single
    End Class

    ''' <summary>
    ''' Of these settings the grid stub paints only ForeColor and the colour from ShownBackColor.
    ''' Fonts, borders, alignment, trimming and alpha are kept but never drawn, unlike Infragistics,
    ''' which draws with them.
    ''' </summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property TextHAlignAsString As String
        Public Property TextTrimming As TextTrimming
        Public Property ThemedElementAlpha As Alpha
        Public ReadOnly Property FontData As New FontData
        ''' <summary>The colour shown: BackColor2 under a gradient, else BackColor.</summary>
        Friend ReadOnly Property ShownBackColor As Color
            Get
                ' One solid colour is used, where Infragistics blends BackColor into BackColor2
                ' across the gradient.
                If Not BackColor2.IsEmpty AndAlso BackGradientStyle <> GradientStyle.None AndAlso BackGradientStyle <> GradientStyle.Default Then Return BackColor2
                Return BackColor
            End Get
        End Property
    End Class

    Public Class ValueListItem
        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub
        Public Property DataValue As Object
        Public Property DisplayText As String
    End Class

    Public Class ValueListItemsCollection
        Inherits List(Of ValueListItem)
        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function
    End Class

    Public Class ValueList
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As String
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection
    End Class

    ''' <summary>A point of the grid; GetContext gives the cell, row or column there.</summary>
    Public Class UIElement
        Private ReadOnly _context As Object()
        Friend Sub New(ParamArray context As Object())
            _context = context
        End Sub
        Public Function ElementFromPoint(pt As Point) As UIElement
            Dim grid = TryCast(_context(0), UltraWinGrid.UltraGrid)
            Return If(grid Is Nothing, New UIElement(), grid.ElementAt(pt))
        End Function
        Public Function GetContext(type As Type) As Object
            Return _context.FirstOrDefault(Function(o) o IsNot Nothing AndAlso type.IsInstanceOfType(o))
        End Function
    End Class
End Namespace
