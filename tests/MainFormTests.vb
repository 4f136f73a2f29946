Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs as the main window joins them. Needs a display (xvfb-run).
Public Class MainFormTests

    <Fact>
    Public Sub StartShowsANewLevel()
        ' Show raises Load, which reads the settings and shows a new level; CurLevel is the shared
        ' global the editor must point at.
        Using form As New DoulberEditor.MainForm
            form.Show()
            Assert.Same(DoulberEditor.CurLevel, form.LevelEditor.Level)
            Assert.Equal(50, DoulberEditor.CurLevel.Width)
            ' A new level is 50 cells of 48 pixels wide at 100% zoom: 2400 pixels.
            Assert.Equal(50 * 48, form.LevelEditor.Width)
            Assert.True(IO.File.Exists(DoulberEditor.SettingsFileName))
        End Using
    End Sub

    <Fact>
    Public Sub TheThemeFromTheDataFolderIsTheTileset()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        ' 768 by 480 pixels is 16 by 10 tiles of 48 pixels; the test expects a new level's theme
        ' to name this file.
        Using bmp As New Drawing.Bitmap(768, 480)
            bmp.Save(Path.Combine(dir, "metal.bmp"), Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Using form As New DoulberEditor.MainForm
            form.Show()
            ' Setting DataDir directly skips the menu; New then reloads the tileset through
            ' ShowLevel.
            DoulberEditor.DataDir = dir
            form.NewMenuItem.PerformClick()
            Assert.Equal(768, form.LevelEditor.TileSet.Width)

            ' A folder that does not exist fails the File.Exists check, so the tileset is cleared.
            DoulberEditor.DataDir = Path.Combine(dir, "missing")
            form.NewMenuItem.PerformClick()
            Assert.Null(form.LevelEditor.TileSet)
        End Using
    End Sub

    <Fact>
    Public Sub AClickPaintsTheCellUnderItAtAnyZoom()
        Using form As New DoulberEditor.MainForm
            form.Show()
            form.Zoom200MenuItem.PerformClick()
            ' Zoom200 sets Zoom to 2 and calls UpdateSize, doubling 2400 to 4800.
            Assert.Equal(50 * 48 * 2, form.LevelEditor.Width)
            form.LevelEditor.CurTile = 7
            ' At 200% a 48-pixel cell covers 96 pixels: (100, 200) is cell (1, 2).
            Click(form.LevelEditor, 100, 200)
            Assert.Equal(7, DoulberEditor.CurLevel.Cells(1, 2).TileNum)
            ' Had zoom been ignored, (100, 200) would map to 100 \ 48 = 2 and 200 \ 48 = 4, so
            ' this cell must stay empty.
            Assert.Equal(0, DoulberEditor.CurLevel.Cells(2, 4).TileNum)
        End Using
    End Sub

    <Fact>
    Public Sub APaletteClickPicksRowTimesTilesPerRowPlusColumn()
        Using form As New DoulberEditor.MainForm
            form.Show()
            Click(form.Palette, 100, 50)
            ' At 48 pixels, (100, 50) is column 2, row 1, so 18 means 16 tiles per row.
            Assert.Equal(18, form.LevelEditor.CurTile)

            DoulberEditor.CurLevel.CellWidth = 32
            DoulberEditor.CurLevel.CellHeight = 32
            ' At 32 pixels the same point is column 3, row 1, so 23 means 20 tiles per row.
            Click(form.Palette, 100, 50)
            Assert.Equal(23, form.LevelEditor.CurTile)

            ' Row 8, column 0 is tile 160, which the game does not have.
            Click(form.Palette, 0, 8 * 32)
            ' 8 * 20 + 0 = 160 fails the tile < 160 test, so the earlier pick stays.
            Assert.Equal(23, form.LevelEditor.CurTile)
        End Using
    End Sub

    <Fact>
    Public Sub TheGridItemTurnsTheGridOff()
        Using form As New DoulberEditor.MainForm
            form.Show()
            ' The item starts checked; one click flips it, and CheckedChanged passes the new state
            ' to the editor.
            form.ShowGridMenuItem.PerformClick()
            Assert.False(form.LevelEditor.ShowGrid)
        End Using
    End Sub

    <Fact>
    Public Sub ThePropertiesDialogAppliesOnOKOnly()
        Dim level As New DoulberEditor.Level
        level.Cells(3, 4).TileNum = 9
        Using dlg As New DoulberEditor.LevelPropertiesForm(level)
            dlg.Show()
            dlg.TimeBox.Value = 250
            ' Cancel leaves the level as it was, so a new level's time of 400 stays.
            dlg.CancelDialogButton.PerformClick()
        End Using
        Assert.Equal(400, level.Time)

        Using dlg As New DoulberEditor.LevelPropertiesForm(level)
            dlg.Show()
            dlg.TimeBox.Value = 250
            dlg.ThemeBox.Text = "ice.bmp"
            dlg.WidthBox.Value = 60
            dlg.HeightBox.Value = 40
            ' PerformClick runs OKButton_Click directly, without ShowDialog.
            dlg.OKButton.PerformClick()
        End Using
        Assert.Equal(250, level.Time)
        Assert.Equal("ice.bmp", level.Theme)
        Assert.Equal(60, level.Width)
        Assert.Equal(40, level.Height)
        ' Cell (3, 4) lies inside both the old and new sizes, so RedimPreserve2D keeps it.
        Assert.Equal(9, level.Cells(3, 4).TileNum)
    End Sub

    <Fact>
    Public Sub TheAboutTextAndTheMagnifierAreResources()
        Assert.False(String.IsNullOrEmpty(DoulberEditor.My.Resources.AboutText))
        Assert.NotNull(DoulberEditor.My.Resources.magnifier)
    End Sub

    Private Shared Sub Click(ByVal control As Control, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseClick is protected, so reflection calls it to raise MouseClick at exact
        ' coordinates without real mouse input.
        Dim onMouseClick = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        onMouseClick.Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

End Class
