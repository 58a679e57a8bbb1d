' Stand-in for a commercial control library (Infragistics.Win.Misc) that cannot be had here:
' only the members that the program calls, built on plain Windows Forms.
Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button
    End Class

    ''' <summary>A panel whose child controls go into ClientArea, which fills it.</summary>
    Public Class UltraPanel
        Inherits Panel

        Public ReadOnly Property ClientArea As New Panel() With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(ClientArea)
        End Sub
    End Class
End Namespace
