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

End Class
