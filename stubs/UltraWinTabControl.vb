' Stand-in for a commercial control library (Infragistics.Win.UltraWinTabControl) that cannot be had
' here: only the members that the program calls, built on plain Windows Forms.
Namespace Infragistics.Win.UltraWinTabControl

    Public Enum UltraTabControlStyle
        Office2010Backstage
    End Enum

    Public Class UltraTab
        Public Property Text As String
        Public Property TabPage As UltraTabPageControl
    End Class

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    ''' <summary>
    ''' Backstage style, the only one here: the tabs stand one under another in a strip on the left,
    ''' and the selected tab's page fills the rest. A click on a tab selects it.
    ''' </summary>
    Public Class UltraTabControl
        Inherits Control
        Implements ISupportInitialize

        Private Const StripWidth As Integer = 120, TabTop As Integer = 40, TabHeight As Integer = 36
        Private selectedTab As UltraTab

        Public ReadOnly Property Tabs As New List(Of UltraTab)
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        Public Property Style As UltraTabControlStyle

        Public Sub New()
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If selectedTab Is Nothing AndAlso Tabs.Count > 0 Then selectedTab = Tabs(0)
            For Each ultraTab In Tabs
                ultraTab.TabPage.SetBounds(StripWidth, 0, Width - StripWidth, Height)
                ultraTab.TabPage.Visible = ultraTab Is selectedTab
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.FillRectangle(Brushes.SteelBlue, 0, 0, StripWidth, Height)
            For i = 0 To Tabs.Count - 1
                Dim bounds As New Rectangle(0, TabTop + i * TabHeight, StripWidth, TabHeight)
                If Tabs(i) Is selectedTab Then e.Graphics.FillRectangle(Brushes.MidnightBlue, bounds)
                bounds.X += 16
                TextRenderer.DrawText(e.Graphics, Tabs(i).Text, Font, bounds, Color.White, TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim index = (e.Y - TabTop) \ TabHeight
            If e.X >= StripWidth OrElse e.Y < TabTop OrElse index >= Tabs.Count Then Return
            selectedTab = Tabs(index)
            PerformLayout()
            Invalidate()
        End Sub
    End Class
End Namespace
