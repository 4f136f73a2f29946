''' <summary>
''' The main window: CurLevel in a scrolling LevelEditControl.
''' </summary>
Public Class MainForm

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadSettings()
        ShowLevel(New Level)
    End Sub

    ''' <summary>
    ''' Makes level the current one and hands it to the editor, which resizes.
    ''' </summary>
    Private Sub ShowLevel(ByVal level As Level)
        CurLevel = level
        LevelEditor.Level = level
    End Sub

End Class
