' Stand-in for a commercial control library (Infragistics.Win.UltraWinLiveTileView) that cannot be had
' here: only the members that the program calls, built on plain Windows Forms.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinLiveTileView

    Public Enum TileSizing
        ByColumnCount
        ByFrame
    End Enum

    Public Enum TileSize
        Medium
    End Enum

    Public Enum TileTemplateTextSize
        [Default]
    End Enum

    Public Enum ImageScaling
        ShrinkToFill
    End Enum

    Public Enum UltraLiveTileViewAction
        TileViewEditPreviousGroupProperty
    End Enum

    ''' <summary>The appearance of a part in its normal state and while it is edited.</summary>
    Public Class StateAppearances
        Public ReadOnly Property Normal As New Appearance()
        Public ReadOnly Property Editing As New Appearance()
    End Class

    Public Class ApplicationBarButton
        Public Property Text As String
    End Class

    ''' <summary>The bar along the bottom of the view; it holds no buttons of its own.</summary>
    Public Class ApplicationBar
        Public Property ShowDefaultButtons As Boolean
        Public ReadOnly Property Appearance As New Appearance()
        Public ReadOnly Property ButtonsLeft As New ObservableCollection(Of ApplicationBarButton)
    End Class

    Public MustInherit Class TileBase
        Public Property Key As String
        Public Property Tag As Object
        Public Property Group As TileGroup
        Public ReadOnly Property Appearance As New StateAppearances()

        Friend MustOverride Sub Paint(g As Graphics, bounds As Rectangle, view As UltraLiveTileView)
    End Class

    ''' <summary>A tile that shows the first of its medium frames.</summary>
    Public Class LiveTile
        Inherits TileBase

        Public ReadOnly Property DefaultView As New LiveTileFrames()
        ''' <summary>
        ''' Sizing and CurrentSize are stored but never read in this stub, which draws every tile as
        ''' a fixed 120-pixel square; the real control sizes each tile from them.
        ''' </summary>
        Public Property Sizing As TileSizing
        Public Property CurrentSize As TileSize

        Friend Overrides Sub Paint(g As Graphics, bounds As Rectangle, view As UltraLiveTileView)
            Appearance.Normal.Draw(g, bounds)
            Dim fore = If(Appearance.Normal.ForeColor.IsEmpty, Color.White, Appearance.Normal.ForeColor)
            For Each element In DefaultView.MediumFrames.Take(1).SelectMany(Function(frame) frame.Content.Elements)
                element.Paint(g, New Point(bounds.X + element.Location.X, bounds.Y + element.Location.Y), bounds, fore, view)
            Next
        End Sub
    End Class

    Public Class LiveTileFrames
        Public ReadOnly Property MediumFrames As New List(Of LiveTileFrameMedium)
    End Class

    Public Class LiveTileFrameMedium
        Public Property Content As LiveTileMediumCustomContent
    End Class

    Public Class LiveTileMediumCustomContent
        Public ReadOnly Property Elements As New List(Of LiveTileContentElement)
    End Class

    Public MustInherit Class LiveTileContentElement
        Public Property Location As Point

        Friend MustOverride Sub Paint(g As Graphics, at As Point, tileBounds As Rectangle, fore As Color, view As UltraLiveTileView)
    End Class

    Public Class LiveTileContentTextElement
        Inherits LiveTileContentElement

        Public Property Text As String
        ''' <summary>
        ''' TextSize is never read in this stub, which draws all tile text in the view's own Font;
        ''' the real control chooses the text size from this setting.
        ''' </summary>
        Public Property TextSize As TileTemplateTextSize

        Friend Overrides Sub Paint(g As Graphics, at As Point, tileBounds As Rectangle, fore As Color, view As UltraLiveTileView)
            view.DrawText(g, Text, view.Font, fore, Rectangle.FromLTRB(at.X, at.Y, tileBounds.Right, tileBounds.Bottom))
        End Sub
    End Class

    Public Class LiveTileContentImageElement
        Inherits LiveTileContentElement

        Public Property Size As Size
        Public ReadOnly Property Image As New LiveTileImage()

        ''' <summary>The image is scaled to the element's size.</summary>
        Friend Overrides Sub Paint(g As Graphics, at As Point, tileBounds As Rectangle, fore As Color, view As UltraLiveTileView)
            If Image.AllResolutions.Image IsNot Nothing Then g.DrawImage(Image.AllResolutions.Image, New Rectangle(at, Size))
        End Sub
    End Class

    Public Class LiveTileImage
        Public ReadOnly Property AllResolutions As New LiveTileImageResolution()
    End Class

    Public Class LiveTileImageResolution
        Public Property Image As Image
        Public Property Scaling As ImageScaling
    End Class

    Public Class TileGroup
        Implements IDisposable

        Private ReadOnly view As UltraLiveTileView

        Public ReadOnly Property Key As String
        Public Property Text As String
        Public ReadOnly Property TextAreaAppearance As New StateAppearances()
        Public ReadOnly Property Tiles As New ObservableCollection(Of TileBase)

        Friend Sub New(key As String, view As UltraLiveTileView)
            Me.Key = key
            Me.view = view
            AddHandler Tiles.CollectionChanged, AddressOf TilesChanged
        End Sub

        Private Sub TilesChanged(sender As Object, e As Specialized.NotifyCollectionChangedEventArgs)
            For Each tile As TileBase In If(e.NewItems, New List(Of TileBase))
                tile.Group = Me
            Next
            view.Invalidate()
        End Sub

        ''' <summary>The images of the group's tiles go with it.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each element In Tiles.OfType(Of LiveTile).SelectMany(Function(tile) tile.DefaultView.MediumFrames).SelectMany(Function(frame) frame.Content.Elements).OfType(Of LiveTileContentImageElement)
                element.Image.AllResolutions.Image?.Dispose()
            Next
        End Sub
    End Class

    Public Class TileGroupCollection
        Inherits KeyedCollection(Of String, TileGroup)

        Private ReadOnly view As UltraLiveTileView

        Friend Sub New(view As UltraLiveTileView)
            Me.view = view
        End Sub

        Public Overloads Function Add(key As String) As TileGroup
            Dim group As New TileGroup(key, view)
            Add(group)
            Return group
        End Function

        Public Function ContainsKey(key As String) As Boolean
            Return Contains(key)
        End Function

        Protected Overrides Function GetKeyForItem(item As TileGroup) As String
            Return item.Key
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As TileGroup)
            MyBase.InsertItem(index, item)
            view.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            view.Invalidate()
        End Sub
    End Class

    Public Class TileClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Tile As TileBase

        Public Sub New(tile As TileBase)
            Me.Tile = tile
        End Sub
    End Class

    Public Class ApplicationBarButtonClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As ApplicationBarButton

        Public Sub New(button As ApplicationBarButton)
            Me.Button = button
        End Sub
    End Class

    Public Class GroupEnteringEditModeEventArgs
        Inherits CancelEventArgs

        Public ReadOnly Property Group As TileGroup

        Public Sub New(group As TileGroup)
            Me.Group = group
        End Sub
    End Class

    ''' <summary>
    ''' Lays its groups out left to right, each a header over its tiles in rows of ColumnCount medium
    ''' tiles, with the application bar along the bottom. A click on a tile raises TileClick, one on a
    ''' bar button ApplicationBarButtonClick.
    ''' </summary>
    Public Class UltraLiveTileView
        Inherits Control
        Implements ISupportInitialize

        Private Const TileSide As Integer = 120, Gap As Integer = 8, ColumnCount As Integer = 2
        Private Const HeaderHeight As Integer = 40, BarHeight As Integer = 64, ButtonWidth As Integer = 80
        Private ReadOnly headerEditor As New TextBox() With {.Visible = False}
        Private editedGroup As TileGroup

        Public Event TileClick As EventHandler(Of TileClickEventArgs)
        Public Event ApplicationBarButtonClick As EventHandler(Of ApplicationBarButtonClickEventArgs)
        Public Event GroupEnteringEditMode As EventHandler(Of GroupEnteringEditModeEventArgs)

        Public Property Appearance As New Appearance()
        Public Property TileSizing As TileSizing
        Public Property TextRenderingMode As TextRenderingMode
        Public ReadOnly Property ApplicationBar As New ApplicationBar()
        Public ReadOnly Property Groups As TileGroupCollection

        Public Sub New()
            Groups = New TileGroupCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            AddHandler ApplicationBar.ButtonsLeft.CollectionChanged, Sub() Invalidate()
            AddHandler headerEditor.KeyDown, Sub(sender, e) If e.KeyCode = Keys.Enter Then EndHeaderEdit()
            Controls.Add(headerEditor)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' TileViewEditPreviousGroupProperty moves header editing to the group before the one being
        ''' edited, or to the last group when none is; a handler of GroupEnteringEditMode may cancel it.
        ''' The edit ends on Enter or a click in the view.
        ''' </summary>
        Public Sub PerformAction(action As UltraLiveTileViewAction)
            ' The action argument is not read in this stub: any value starts header editing one
            ' group back, whereas the real control performs the action it is given. With no group
            ' edited, the index is Count - 1, so the last group is offered; with none at all, it
            ' is -1 and nothing happens.
            Dim index = If(editedGroup Is Nothing, Groups.Count, Groups.IndexOf(editedGroup)) - 1
            If index < 0 Then Return
            Dim args As New GroupEnteringEditModeEventArgs(Groups(index))
            RaiseEvent GroupEnteringEditMode(Me, args)
            If args.Cancel Then Return
            EndHeaderEdit()
            editedGroup = args.Group
            headerEditor.Bounds = HeaderBounds(editedGroup)
            headerEditor.Text = editedGroup.Text
            headerEditor.Visible = True
            headerEditor.Focus()
        End Sub

        Private Sub EndHeaderEdit()
            If editedGroup Is Nothing Then Return
            editedGroup.Text = headerEditor.Text
            editedGroup = Nothing
            headerEditor.Visible = False
            Invalidate()
        End Sub

        Private Function HeaderBounds(group As TileGroup) As Rectangle
            Dim width = ColumnCount * (TileSide + Gap) - Gap
            Return New Rectangle(40 + Groups.IndexOf(group) * (width + 40), 10, width, HeaderHeight)
        End Function

        Private Function TileBounds(tile As TileBase) As Rectangle
            Dim header = HeaderBounds(tile.Group), index = tile.Group.Tiles.IndexOf(tile)
            Return New Rectangle(header.X + (index Mod ColumnCount) * (TileSide + Gap), header.Bottom + (index \ ColumnCount) * (TileSide + Gap), TileSide, TileSide)
        End Function

        Private Function ButtonBounds(button As ApplicationBarButton) As Rectangle
            Return New Rectangle(10 + ApplicationBar.ButtonsLeft.IndexOf(button) * ButtonWidth, Height - BarHeight, ButtonWidth, BarHeight)
        End Function

        Friend Sub DrawText(g As Graphics, text As String, font As Font, color As Color, bounds As Rectangle)
            Using brush As New SolidBrush(color)
                g.DrawString(text, font, brush, bounds)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Appearance.Draw(e.Graphics, ClientRectangle)
            For Each group In Groups
                Dim header = group.TextAreaAppearance.Normal
                Using font As New Font(If(header.FontData.Name, Me.Font.Name), 16)
                    DrawText(e.Graphics, group.Text, font, If(header.ForeColor.IsEmpty, ForeColor, header.ForeColor), HeaderBounds(group))
                End Using
                For Each tile In group.Tiles
                    tile.Paint(e.Graphics, TileBounds(tile), Me)
                Next
            Next
            ApplicationBar.Appearance.Draw(e.Graphics, New Rectangle(0, Height - BarHeight, Width, BarHeight))
            For Each button In ApplicationBar.ButtonsLeft
                Dim bounds = ButtonBounds(button)
                bounds.Inflate(-8, -12)
                e.Graphics.DrawRectangle(Pens.White, bounds)
                bounds.Inflate(-6, -10)
                DrawText(e.Graphics, button.Text, Font, Color.White, bounds)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            EndHeaderEdit()
            Dim button = ApplicationBar.ButtonsLeft.FirstOrDefault(Function(b) ButtonBounds(b).Contains(e.Location))
            If button IsNot Nothing Then
                RaiseEvent ApplicationBarButtonClick(Me, New ApplicationBarButtonClickEventArgs(button))
                Return
            End If
            Dim tile = Groups.SelectMany(Function(group) group.Tiles).FirstOrDefault(Function(t) TileBounds(t).Contains(e.Location))
            If tile IsNot Nothing Then RaiseEvent TileClick(Me, New TileClickEventArgs(tile))
        End Sub
    End Class
End Namespace
