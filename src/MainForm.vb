''' <summary>
''' The main window: CurLevel in a scrolling LevelEditControl beside a palette of its tileset, with
''' the level files and the game's data folder in the File menu.
''' </summary>
Public Class MainForm

    'The file CurLevel was opened from or last saved to; Nothing for a new level.
    Private LevelFile As String

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadSettings()
        ShowLevel(New Level)
    End Sub

    ''' <summary>
    ''' Makes level the current one and hands it to the editor, which resizes, then loads its
    ''' tileset.
    ''' </summary>
    Private Sub ShowLevel(ByVal level As Level)
        CurLevel = level
        LevelEditor.Level = level
        LoadTileSet()
    End Sub

    ''' <summary>
    ''' Loads the theme bitmap from the data folder. Without that file there is no tileset and the
    ''' editor draws the grid alone.
    ''' </summary>
    Private Sub LoadTileSet()
        Dim file As String = IO.Path.Combine(If(DataDir, ""), CurLevel.Theme)
        If DataDir <> "" AndAlso IO.File.Exists(file) Then
            LevelEditor.TileSet = LoadBitmapWithoutLock(file)
        Else
            LevelEditor.TileSet = Nothing
        End If
        Palette.Image = LevelEditor.TileSet
        LevelEditor.Invalidate()
    End Sub

    Private Sub NewMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewMenuItem.Click
        LevelFile = Nothing
        ShowLevel(New Level)
    End Sub

    Private Sub OpenMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        Using dlg As New OpenFileDialog
            dlg.InitialDirectory = DataDir
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            ' A file that is not a level throws before the current level is replaced.
            Try
                ShowLevel(New Level(dlg.FileName))
                LevelFile = dlg.FileName
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    Private Sub SaveMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        If LevelFile Is Nothing Then
            SaveAsMenuItem.PerformClick()
        Else
            CurLevel.Save(LevelFile)
        End If
    End Sub

    Private Sub SaveAsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsMenuItem.Click
        Using dlg As New SaveFileDialog
            dlg.InitialDirectory = DataDir
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            LevelFile = dlg.FileName
            CurLevel.Save(LevelFile)
        End Using
    End Sub

    Private Sub DataFolderMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataFolderMenuItem.Click
        Using dlg As New FolderBrowserDialog
            dlg.SelectedPath = DataDir
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            DataDir = dlg.SelectedPath
            SaveSettings()
            LoadTileSet()
        End Using
    End Sub

    ''' <summary>
    ''' Picks the clicked tile of the palette: row * TileSetWidth + column, in cells of the level's
    ''' size. For example, (100, 50) is tile 18 with 48-pixel cells and tile 23 with 32-pixel ones.
    ''' </summary>
    Private Sub Palette_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Palette.MouseClick
        Dim column As Integer = e.X \ CurLevel.CellWidth
        Dim tile As Integer = (e.Y \ CurLevel.CellHeight) * CurLevel.TileSetWidth + column
        ' The editor draws tiles 160 and up as tile 0: the game's engine has 160.
        If column < CurLevel.TileSetWidth AndAlso tile < 160 Then LevelEditor.CurTile = CByte(tile)
    End Sub

    Private Sub ZoomMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zoom50MenuItem.Click, Zoom100MenuItem.Click, Zoom200MenuItem.Click
        ' The item's text is the zoom in percent. Zoom does not resize the editor by itself.
        ZoomButton.Text = sender.Text
        LevelEditor.Zoom = CSng(Val(sender.Text) / 100)
        LevelEditor.UpdateSize()
        LevelEditor.Invalidate()
    End Sub

    Private Sub ShowGridMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowGridMenuItem.CheckedChanged
        LevelEditor.ShowGrid = ShowGridMenuItem.Checked
        LevelEditor.Invalidate()
    End Sub

    Private Sub PropertiesMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertiesMenuItem.Click
        Using dlg As New LevelPropertiesForm(CurLevel)
            ' Handing the level over again resizes the editor and reloads the tileset.
            If dlg.ShowDialog(Me) = DialogResult.OK Then ShowLevel(CurLevel)
        End Using
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        MessageBox.Show(Me, My.Resources.AboutText, "About")
    End Sub

End Class
