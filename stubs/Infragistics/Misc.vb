' Stands in for the Infragistics WinForms controls: UltraPanel and UltraButton (Infragistics.Win.Misc).
Namespace Infragistics.Win.Misc
    ''' <summary>A panel whose child controls sit in ClientArea.</summary>
    Public Class UltraPanel
        Inherits Panel
        Public Sub New()
            ClientArea.Dock = DockStyle.Fill
            Controls.Add(ClientArea)
        End Sub
        Public ReadOnly Property ClientArea As New Panel
        ' The client area takes the panel's size at once, so the anchors of the children the designer added
        ' before it sized the panel are worked out against that size.
        Protected Overrides Sub OnResize(e As EventArgs)
            ClientArea.Size = ClientSize
            MyBase.OnResize(e)
        End Sub
        Public Property Appearance As Appearance
        Public Shadows Property BorderStyle As UIElementBorderStyle
    End Class

    Public Class UltraButton
        Inherits Button
        Public Property Appearance As Appearance
    End Class
End Namespace
