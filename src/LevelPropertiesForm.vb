''' <summary>
''' Edits a level's time, theme, width and height. OK applies them; Cancel changes nothing.
''' </summary>
Public Class LevelPropertiesForm

    Private Level As Level

    Public Sub New(ByVal level As Level)
        MyBase.New()
        Me.InitializeComponent()
        Me.Level = level
        TimeBox.Value = level.Time
        ThemeBox.Text = level.Theme
        WidthBox.Value = level.Width
        HeightBox.Value = level.Height
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Level.Time = CInt(TimeBox.Value)
        Level.Theme = ThemeBox.Text
        ' Keeps the cells where the old and new sizes overlap.
        RedimPreserve2D(Level.Cells, CInt(WidthBox.Value), CInt(HeightBox.Value))
    End Sub

End Class
