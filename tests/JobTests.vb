Imports Infragistics.Win.UltraWinTabControl

''' <summary>
''' The jobs of Form1, driven as the program joins them: Form1 shown, clicks sent to the controls as
''' the mouse messages of a user's click.
''' </summary>
Public Class JobTests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    Private ReadOnly view As UltraLiveTileView

    Public Sub New()
        form.Show()
        view = Find(Of UltraLiveTileView)("UltraLiveTileView1")
        ' Pumps the messages queued by Show once, so the form has laid out its controls before a
        ' test clicks them.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Find(Of T As Control)(name As String) As T
        ' Single throws when the name matches no control or more than one, so a missing or
        ' repeated name fails the test at once.
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Sends the button-down and button-up messages of a left click at the point.</summary>
    Private Shared Sub Click(target As Control, x As Integer, y As Integer)
        ' WndProc is protected, so it is reached by reflection; 0x201 and 0x202 are the Windows
        ' left-button-down and left-button-up messages, and Windows Forms raises MouseClick from
        ' that pair.
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each msg In {&H201, &H202}
            ' wParam is 1 on the down message to mark the left button as held; lParam puts y in
            ' the high word and x in the low word, e.g. (60, 94) gives 94 * 65536 + 60 = 6160444.
            wndProc.Invoke(target, {Message.Create(target.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), New IntPtr(y << 16 Or x))})
        Next
        Application.DoEvents()
    End Sub

    Private Sub Populate()
        Click(Find(Of Control)("UltraButton1"), 10, 10)
    End Sub

    ' Tile centres in the stand-in's layout: groups left to right, two tiles a row under a header.
    Private Sub ClickTile(groupIndex As Integer, tileIndex As Integer)
        ' In the stub a group's header is 2 * 128 - 8 = 248 wide and starts at 40 + 288 *
        ' groupIndex, and tiles begin under its bottom at 50. The first tile's centre is therefore
        ' (100, 110), and the one beside it is 128 further right. Only indexes 0 and 1, the first
        ' row, are reached.
        Click(view, 100 + groupIndex * 288 + tileIndex * 128, 110)
    End Sub

    Private Function TileTexts(groupKey As String) As String()
        ' Cast and Single throw unless every tile is a LiveTile whose first medium frame holds
        ' exactly one text element.
        Return view.Groups(groupKey).Tiles.Cast(Of LiveTile).Select(Function(tile) tile.DefaultView.MediumFrames(0).Content.Elements.OfType(Of LiveTileContentTextElement).Single().Text).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsBackstageTabsOverTheTileView()
        Dim tabs = Find(Of UltraTabControl)("UltraTabControl1")
        Dim page1 = Find(Of Control)("UltraTabPageControl1"), page2 = Find(Of Control)("UltraTabPageControl2")
        Assert.Equal({"tab1", "tab2"}, tabs.Tabs.Select(Function(t) t.Text))
        Assert.Same(page1, view.Parent)
        Assert.NotNull(view.Appearance.ImageBackground)
        Assert.Equal(Color.FromArgb(42, 115, 61), view.ApplicationBar.Appearance.BackColor)
        Assert.True(page1.Visible And Not page2.Visible)
        ' The tab is picked by (y - 40) \ 36: y 94 gives 1, the second tab, and y 58 gives 0. x 60
        ' lies inside the 120-pixel strip.
        Click(tabs, 60, 94)
        Assert.True(page2.Visible And Not page1.Visible)
        Click(tabs, 60, 58)
        Assert.True(page1.Visible And Not page2.Visible)
    End Sub

    <Fact>
    Public Sub PopulateAddsTheGroupsTilesOnceAndAnAddButtonEachTime()
        Populate()
        Assert.Equal("IPD", view.Groups(TileControl.GroupsGroupName).Text)
        Assert.Equal({"Test 1 Group Name", "Test 2 Group Name", "Test 3 Group Name"}, TileTexts(TileControl.GroupsGroupName))
        Assert.Equal(Color.FromArgb(0, 69, 15), view.Groups(0).Tiles(0).Appearance.Normal.BackColor)
        Populate()
        Assert.Equal(3, view.Groups(TileControl.GroupsGroupName).Tiles.Count)
        Assert.Equal({"Add", "Add"}, view.ApplicationBar.ButtonsLeft.Select(Function(b) b.Text))
    End Sub

    <Fact>
    Public Sub GroupsTileOpensCategoriesUnderItsTextAndClearsDocuments()
        Populate()
        ClickTile(0, 0)
        Assert.Equal("Test 1 Group Name", view.Groups(TileControl.CategoriesGroupName).Text)
        Assert.Equal({"IPD", "What now?"}, TileTexts(TileControl.CategoriesGroupName))
        ' Opens Documents before picking another Groups tile, so the checks below show that the
        ' later pick drops Documents and leaves only Groups and Categories.
        ClickTile(1, 0)
        ClickTile(0, 1)
        Assert.Equal("Test 2 Group Name", view.Groups(TileControl.CategoriesGroupName).Text)
        Assert.False(view.Groups.ContainsKey(TileControl.DocumentsGroupName))
        Assert.Equal(2, view.Groups.Count)
    End Sub

    <Fact>
    Public Sub CategoriesTileOpensDocumentsAndDocumentsTileChangesNothing()
        Populate()
        ClickTile(0, 0)
        ClickTile(1, 0)
        ClickTile(1, 1)
        Assert.Equal("What now?", view.Groups(TileControl.DocumentsGroupName).Text)
        Assert.Equal({"test6", "test7"}, TileTexts(TileControl.DocumentsGroupName))
        Assert.Equal(Color.FromArgb(87, 158, 105), view.Groups(2).Tiles(0).Appearance.Normal.BackColor)
        ClickTile(2, 0)
        Assert.Equal({"Groups", "Categories", "Documents"}, view.Groups.Select(Function(g) g.Key))
        Assert.Equal("What now?", view.Groups(TileControl.DocumentsGroupName).Text)
    End Sub

    <Fact>
    Public Sub AddButtonShowsTestThenLeavesHeadersUneditable()
        Populate()
        Dim shown As String = Nothing, asked As GroupEnteringEditModeEventArgs = Nothing
        AddHandler view.GroupEnteringEditMode, Sub(sender, e) asked = e
        ' The message box blocks inside Click, but its modal loop still runs this timer. Each tick
        ' takes every open form other than the main one to be the box, reads its text from a
        ' private field and closes it.
        Dim closer As New Timer() With {.Interval = 200}
        AddHandler closer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                    shown = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                    box.Close()
                Next
            End Sub
        closer.Start()
        ' The first bar button spans x 10 to 90 and the bottom 64 pixels, so this point is its
        ' centre.
        Click(view, 50, view.Height - 32)
        closer.Dispose()
        Assert.Equal("Test", shown)
        ' Only PerformAction raises GroupEnteringEditMode. With no header being edited it offers
        ' the last group, which after Populate is the only one, Groups.
        Assert.Equal(TileControl.GroupsGroupName, asked.Group.Key)
        Assert.True(asked.Cancel)
        ' Because the handler cancelled, PerformAction returned before showing the header editor,
        ' so no TextBox in the view is visible.
        Assert.DoesNotContain(view.Controls.OfType(Of TextBox)(), Function(box) box.Visible)
    End Sub
End Class
