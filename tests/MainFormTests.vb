Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs as the main window joins them. Needs a display (xvfb-run).
Public Class MainFormTests

    <Fact>
    Public Sub StartShowsANewLevel()
        Using form As New DoulberEditor.MainForm
            form.Show()
            Assert.Same(DoulberEditor.CurLevel, form.LevelEditor.Level)
            Assert.Equal(50, DoulberEditor.CurLevel.Width)
            Assert.Equal(50 * 48, form.LevelEditor.Width)
            Assert.True(IO.File.Exists(DoulberEditor.SettingsFileName))
        End Using
    End Sub

    <Fact>
    Public Sub TheThemeFromTheDataFolderIsTheTileset()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Using bmp As New Drawing.Bitmap(768, 480)
            bmp.Save(Path.Combine(dir, "metal.bmp"), Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Using form As New DoulberEditor.MainForm
            form.Show()
            DoulberEditor.DataDir = dir
            form.NewMenuItem.PerformClick()
            Assert.Equal(768, form.LevelEditor.TileSet.Width)

            DoulberEditor.DataDir = Path.Combine(dir, "missing")
            form.NewMenuItem.PerformClick()
            Assert.Null(form.LevelEditor.TileSet)
        End Using
    End Sub

End Class
