Imports Infragistics.Win.UltraWinLiveTileView

Public Class TileControl
    Public Const GroupsGroupName As String = "Groups"
    Public Const CategoriesGroupName As String = "Categories"
    Public Const DocumentsGroupName As String = "Documents"


    Public Sub New()
        InitializeComponent()

        'Set to ByColumnCount mode(Fixed number of tiles)
        UltraLiveTileView1.TileSizing = Infragistics.Win.UltraWinLiveTileView.TileSizing.ByColumnCount
        'Hide all buttons
        UltraLiveTileView1.ApplicationBar.ShowDefaultButtons = False
        'Customize ApplicationBar appearance
        UltraLiveTileView1.ApplicationBar.Appearance.BackColor = Color.FromArgb(42, 115, 61)
        UltraLiveTileView1.ApplicationBar.Appearance.BackColor2 = Color.FromArgb(87, 158, 105)
        UltraLiveTileView1.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDIPlus
    End Sub
    ''' <summary>
    ''' Each call adds another Add button to the application bar.
    ''' </summary>
    Public Sub Populate()
        AddGroup1()
        LoadApplicationBarButtons()
    End Sub

    Private Sub AddGroup1()
        Dim data1 As New TileData() With {.Text = "Test 1 Group Name"}
        Dim data2 As New TileData() With {.Text = "Test 2 Group Name"}
        Dim data3 As New TileData() With {.Text = "Test 3 Group Name"}
        Dim linksToOtherGroup = "IPD"

        'We're using AddTile to create the first TileGroup with 3 tiles
        AddTile(data1.Text, 1, TileSize.Medium, GroupsGroupName, My.Resources.add, data1, linksToOtherGroup)
        AddTile(data2.Text, 2, TileSize.Medium, GroupsGroupName, My.Resources.add, data2, linksToOtherGroup)
        AddTile(data3.Text, 3, TileSize.Medium, GroupsGroupName, My.Resources.add, data3, linksToOtherGroup)
    End Sub
    Private Sub LoadApplicationBarButtons()
        'Add a button onto ApplicationBar
        Dim btn As New ApplicationBarButton()
        'Add button to LeftButtons collection so that it is dislplayed on left side of the ApplicationBar
        UltraLiveTileView1.ApplicationBar.ButtonsLeft.Add(btn)
        btn.Text = "Add"
    End Sub

    Private Sub AddGroup2(data As TileData)
        ' Both deeper groups are removed so the third level from an earlier pick disappears and
        ' the new Categories header takes the clicked tile's text.
        ClearGroup(DocumentsGroupName)
        ClearGroup(CategoriesGroupName)
        Dim data1 As New TileData() With {.Text = "IPD"}
        Dim data2 As New TileData() With {.Text = "What now?"}
        'We're using AddTile to create a new TileGroup with 2 tiles when the user clicks on a tile of the first group
        AddTile(data1.Text, 4, TileSize.Medium, CategoriesGroupName, My.Resources.add, data1, data.Text)
        AddTile(data2.Text, 5, TileSize.Medium, CategoriesGroupName, My.Resources.add, data2, data.Text)
    End Sub

    Private Sub AddGroup3(data As TileData)
        ' Removed first so the Documents header takes the text of the tile just clicked.
        ClearGroup(DocumentsGroupName)
        AddTile("test6", 6, TileSize.Medium, DocumentsGroupName, My.Resources.add, Nothing, data.Text)
        AddTile("test7", 7, TileSize.Medium, DocumentsGroupName, My.Resources.add, Nothing, data.Text)
    End Sub
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Every application bar button ends here; Add is the only one created.
    ''' </summary>
    Private Sub UltraLiveTileView1_ApplicationBarButtonClick(sender As Object, e As Infragistics.Win.UltraWinLiveTileView.ApplicationBarButtonClickEventArgs) Handles UltraLiveTileView1.ApplicationBarButtonClick
        MessageBox.Show("Test")
        UltraLiveTileView1.PerformAction(Infragistics.Win.UltraWinLiveTileView.UltraLiveTileViewAction.TileViewEditPreviousGroupProperty)
    End Sub


    Private Sub UltraLiveTileView1_TileClick(sender As Object, e As Infragistics.Win.UltraWinLiveTileView.TileClickEventArgs) Handles UltraLiveTileView1.TileClick
        Select Case e.Tile.Group.Key
            Case GroupsGroupName
                ' Tiles in Groups and Categories carry a TileData in Tag; Documents tiles carry
                ' Nothing and never reach this Select.
                AddGroup2(e.Tile.Tag)
            Case CategoriesGroupName
                AddGroup3(e.Tile.Tag)
        End Select
    End Sub

    Private Sub ClearGroup(ByVal groupName As String)
        If UltraLiveTileView1.Groups.ContainsKey(groupName) Then
            ' The reference is taken before Remove so the group can still be disposed afterwards;
            ' a missing key does nothing.
            Dim group = UltraLiveTileView1.Groups.Item(groupName)
            Me.UltraLiveTileView1.Groups.Remove(groupName)
            group.Dispose()
        End If
    End Sub
    Private Sub AddTile(ByVal tileName As String, ByVal tileId As Integer, ByVal sizeOfTile As TileSize, ByVal groupName As String, imageFile As String, linkedClass As Object, groupText As String)
        Dim img As System.Drawing.Image
        If Not String.IsNullOrWhiteSpace(imageFile) Then
            ' The copy lets the file-backed bitmap be disposed at once; with an empty or blank
            ' path no image is passed on.
            Using bmp As New Bitmap(imageFile)
                img = New Bitmap(bmp)
            End Using
        End If
        AddTile(tileName, tileId, sizeOfTile, groupName, img, linkedClass, groupText)
    End Sub
    Private Sub AddTile(ByVal tileName As String, ByVal tileId As Integer, ByVal sizeOfTile As TileSize, ByVal groupName As String, imageBitmap As Image, linkedClass As Object, groupText As String)
        Dim tileGroup As TileGroup
        If UltraLiveTileView1.Groups.ContainsKey(groupName) Then
            tileGroup = UltraLiveTileView1.Groups.Item(groupName)
        Else
            tileGroup = Me.UltraLiveTileView1.Groups.Add(groupName)
            ' The header text is set only when the group is created, so an existing group keeps
            ' its first text until ClearGroup removes it.
            tileGroup.Text = groupText

            tileGroup.TextAreaAppearance.Normal.FontData.Name = "Arial"
            tileGroup.TextAreaAppearance.Normal.ForeColor = Color.FromArgb(42, 115, 61)
            tileGroup.TextAreaAppearance.Editing.BackColor = Color.Transparent
            tileGroup.TextAreaAppearance.Editing.BackColor2 = Color.Transparent
        End If
        ' A group that already holds three or more tiles is left unchanged, so each group shows at
        ' most three tiles and repeated calls add nothing.
        If (tileGroup.Tiles.Count > 2) Then
            Return
        End If
        Dim tile As TileBase = CreateMediumTile(tileName, imageBitmap)
        ' The key is the tile id as text; ids 1 to 7 are unique across all three groups.
        tile.Key = tileId.ToString()
        tile.Tag = linkedClass
        ConfigureTileColourBasedOnGroup(groupName, tile)

        'New Tile is added to the Tiles collection
        tileGroup.Tiles.Add(tile)
    End Sub
    Private Function CreateMediumTile(ByVal tileText As String, ByVal imageBitmap As System.Drawing.Image) As TileBase
        Dim tile As New LiveTile()

        'Create a LiveTileFrame
        Dim tileFrame As New LiveTileFrameMedium()

        Dim tileContent As New LiveTileMediumCustomContent

        'Create a Text element
        Dim tileElement As New LiveTileContentTextElement()

        'Set the properties to display text on the tile
        tileElement.Text = tileText
        tileElement.TextSize = TileTemplateTextSize.Default
        tileElement.Location = New Point(10, 100)

        tileContent.Elements.Add(tileElement)

        'Set the content of the LiveTileFrame
        tileFrame.Content = tileContent

        'Add tileFrame into MediumFrames collection of the TileFrames container
        tile.DefaultView.MediumFrames.Add(tileFrame)

        If Not imageBitmap Is Nothing Then
            'Create a Image element
            Dim imageElement As New LiveTileContentImageElement()

            ' Each tile gets its own copy, independent of the image the caller passed in.
            imageElement.Image.AllResolutions.Image = New System.Drawing.Bitmap(imageBitmap)

            imageElement.Image.AllResolutions.Scaling = ImageScaling.ShrinkToFill

            'Set the properties for display image on tile
            imageElement.Location = New Point(20, 10)
            ' The image spans y = 10 to 90, leaving room for the text placed at y = 100.
            imageElement.Size = New Size(80, 80)

            tileContent.Elements.Add(imageElement)
        End If

        'Set the tile sizing to ByFrame. It means that the size being used will depend on which views have the images to use.
        tile.Sizing = TileSizing.ByFrame

        'Set the current size(primary frame) of the tile.
        tile.CurrentSize = TileSize.Medium

        Return tile
    End Function

    Private Sub ConfigureTileColourBasedOnGroup(ByVal groupName As String, ByVal tile As TileBase)
        Dim colour1 As Color, colour2 As Color
        Select Case groupName
            ' Each level is lighter than the one before; one group's second colour is the next
            ' group's first. A name not listed leaves both colours empty.
            Case GroupsGroupName
                colour1 = Color.FromArgb(0, 69, 15)
                colour2 = Color.FromArgb(42, 115, 61)
            Case CategoriesGroupName
                colour1 = Color.FromArgb(42, 115, 61)
                colour2 = Color.FromArgb(87, 158, 105)
            Case DocumentsGroupName
                colour1 = Color.FromArgb(87, 158, 105)
                colour2 = Color.FromArgb(146, 212, 161)
        End Select

        tile.Appearance.Normal.BackColor = colour1
        tile.Appearance.Normal.BackColor2 = colour2
        tile.Appearance.Normal.BorderColor = colour2
        tile.Appearance.Normal.BorderColor2 = colour1
    End Sub

    Private Sub UltraLiveTileView1_GroupEnteringEditMode(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinLiveTileView.GroupEnteringEditModeEventArgs) Handles UltraLiveTileView1.GroupEnteringEditMode
        ' Cancelling keeps group headers from being edited.
        e.Cancel = True
    End Sub

    Private Class TileData
        Public Property Text As String
    End Class
End Class
