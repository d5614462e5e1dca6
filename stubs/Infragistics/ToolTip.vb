' Stands in for the Infragistics WinForms controls: the tool tip manager (Infragistics.Win.UltraWinToolTip) on a WinForms ToolTip.
Imports System.Text.RegularExpressions

Namespace Infragistics.Win.UltraWinToolTip
    Public Class UltraToolTipInfo
        Friend Owner As UltraToolTipManager, Target As Control
        Private _text, _formatted As String
        Public Sub New()
        End Sub
        Public Sub New(toolTipText As String, toolTipImage As ToolTipImage, toolTipTitle As String, enabled As DefaultableBoolean)
            _text = toolTipText
            Me.ToolTipTitle = toolTipTitle
            Me.Enabled = enabled
        End Sub
        Public Property ToolTipTitle As String
        Public Property Enabled As DefaultableBoolean
        Public Property ToolTipText As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Owner?.Show(Me)
            End Set
        End Property
        ''' <summary>Tagged text (br, entities); shown as plain lines.</summary>
        Public Property ToolTipTextFormatted As String
            Get
                Return _formatted
            End Get
            Set(value As String)
                _formatted = value
                Owner?.Show(Me)
            End Set
        End Property
        Friend ReadOnly Property ShownText As String
            Get
                If String.IsNullOrEmpty(_formatted) Then Return If(_text, "")
                Dim s = Regex.Replace(_formatted, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "<[^>]+>", "")
                s = Regex.Replace(s, "&e[dm]sp;|&nbsp;", " ")
                Return System.Net.WebUtility.HtmlDecode(s)
            End Get
        End Property
    End Class

    Public Class UltraToolTipManager
        Inherits Component
        Private ReadOnly _tip As New ToolTip
        Private ReadOnly _infos As New Dictionary(Of Control, UltraToolTipInfo)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property
        Public Property ContainingControl As ContainerControl
        Public Property DisplayStyle As ToolTipDisplayStyle
        Public Sub SetUltraToolTip(control As Control, info As UltraToolTipInfo)
            info.Owner = Me
            info.Target = control
            _infos(control) = info
            Show(info)
        End Sub
        Public Function GetUltraToolTip(control As Control) As UltraToolTipInfo
            Dim info As UltraToolTipInfo = Nothing
            If Not _infos.TryGetValue(control, info) Then
                info = New UltraToolTipInfo()
                SetUltraToolTip(control, info)
            End If
            Return info
        End Function
        Friend Sub Show(info As UltraToolTipInfo)
            ' Only the text reaches the WinForms tip: the title, the image, Enabled and
            ' DisplayStyle change nothing that is shown, whereas Infragistics draws the title and
            ' image and shows no tip when Enabled is False.
            If info.Target IsNot Nothing Then _tip.SetToolTip(info.Target, info.ShownText)
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
