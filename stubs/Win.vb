' Stand-in for a commercial control library (Infragistics.Win) that cannot be had here:
' only the members that the program calls, built on plain Windows Forms.
Namespace Infragistics.Win

    ''' <summary>Colours and images that a control or one of its parts is drawn with.</summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property ForeColor As Color
        Public Property BorderColor As Color
        Public Property BorderColor2 As Color
        Public Property ImageBackground As Image
        Public ReadOnly Property FontData As New FontData()

        ''' <summary>
        ''' Fills the bounds with the BackColor to BackColor2 gradient, the background image stretched
        ''' over it, then the BorderColor to BorderColor2 border when a border colour is set.
        ''' </summary>
        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(bounds, BackColor, If(BackColor2.IsEmpty, BackColor, BackColor2), LinearGradientMode.Vertical)
                g.FillRectangle(brush, bounds)
            End Using
            If ImageBackground IsNot Nothing Then g.DrawImage(ImageBackground, bounds)
            If BorderColor.IsEmpty Then Return
            Using brush As New LinearGradientBrush(bounds, BorderColor, If(BorderColor2.IsEmpty, BorderColor, BorderColor2), LinearGradientMode.Vertical),
                  pen As New Pen(brush, 2)
                g.DrawRectangle(pen, bounds.X + 1, bounds.Y + 1, bounds.Width - 2, bounds.Height - 2)
            End Using
        End Sub
    End Class

    Public Class FontData
        Public Property Name As String
    End Class

    ''' <summary>GDIPlus, the only mode here, draws text with Graphics.DrawString.</summary>
    Public Enum TextRenderingMode
        GDIPlus
    End Enum
End Namespace
