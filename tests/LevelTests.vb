' The level file format and the helpers it rests on (Level.vb, Globals.vb).
Public Class LevelTests

    <Fact>
    Public Sub SaveThenOpenKeepsEveryFieldAtItsOffset()
        ' GetTempFileName creates an empty file under a new name; the test only needs its path.
        Dim file As String = Path.GetTempFileName()
        Dim level As New DoulberEditor.Level
        level.Time = 250
        level.Theme = "ice.bmp"
        level.CellWidth = 32
        ' Three columns by two rows, so the saved file holds six cells.
        DoulberEditor.RedimPreserve2D(level.Cells, 3, 2)
        level.Cells(2, 1).TileNum = 77
        level.Save(file)

        Dim bytes As Byte() = IO.File.ReadAllBytes(file)
        ' The header opens with a four-character ASCII signature, then a byte that must read 1,
        ' then the time as ASCII digits from offset 5.
        Assert.Equal("dpam", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal(1, bytes(4))
        Assert.Equal("250", Text.Encoding.ASCII.GetString(bytes, 5, 3))
        ' Width, height, cell width and cell height are 32-bit integers at 264, 268, 272 and 276;
        ' cell height was never set, so 48 is the new level's own value.
        Assert.Equal(3, BitConverter.ToInt32(bytes, 264))
        Assert.Equal(2, BitConverter.ToInt32(bytes, 268))
        Assert.Equal(32, BitConverter.ToInt32(bytes, 272))
        Assert.Equal(48, BitConverter.ToInt32(bytes, 276))
        Assert.Equal("ice.bmp", Text.Encoding.ASCII.GetString(bytes, 294, 7))
        ' Cell (2, 1) starts at 816 + (1*3 + 2)*12; its tile follows a 4-byte field.
        Assert.Equal(77, bytes(816 + 5 * 12 + 4))
        ' The cells end the file: an 816-byte header plus 6 cells of 12 bytes is 888 bytes.
        Assert.Equal(816 + 6 * 12, bytes.Length)

        Dim back As New DoulberEditor.Level(file)
        Assert.Equal(250, back.Time)
        Assert.Equal("ice.bmp", back.Theme)
        Assert.Equal(3, back.Width)
        Assert.Equal(2, back.Height)
        Assert.Equal(32, back.CellWidth)
        Assert.Equal(77, back.Cells(2, 1).TileNum)
        ' A cell that was never set reads back as tile 0.
        Assert.Equal(0, back.Cells(1, 1).TileNum)
    End Sub

    <Fact>
    Public Sub AnotherSignatureOrVersionIsABadFormat()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "This is a text file, not a level.")
        ' Assert.Throws matches the exact type, so the constructor must throw a plain Exception,
        ' not a subclass of it.
        Assert.Equal("Bad file format.", Assert.Throws(Of Exception)(Function() New DoulberEditor.Level(file)).Message)

        ' A short file whose signature or version the reader rejects gets the same message.
        IO.File.WriteAllBytes(file, New Byte() {100, 112, 97, 109, 2, 0, 0, 0})
        Assert.Equal("Bad file format.", Assert.Throws(Of Exception)(Function() New DoulberEditor.Level(file)).Message)
    End Sub

    <Fact>
    Public Sub ReadFixedZStringStopsAtZeroAndSkipsTheField()
        Using r As New BinaryReader(New MemoryStream(New Byte() {52, 48, 0, 57, 33}))
            Assert.Equal("40", DoulberEditor.ReadFixedZString(r, 3))
            ' The reader sits at 3, past the whole 3-byte field and not just past the zero, so the
            ' next field starts where the format puts it.
            Assert.Equal(3, r.BaseStream.Position)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsKeepTheDataFolderAndALaterLineWins()
        ' DataDir and the settings file are shared by every test, which is why the assembly turns
        ' off parallel runs.
        DoulberEditor.DataDir = "/games/one"
        DoulberEditor.SaveSettings()
        DoulberEditor.DataDir = Nothing
        DoulberEditor.LoadSettings()
        Assert.Equal("/games/one", DoulberEditor.DataDir)

        ' Lines are key=value: an unknown key is skipped, and the last datadir line sets the
        ' value.
        IO.File.WriteAllLines(DoulberEditor.SettingsFileName, {"datadir=/a", "other=1", "datadir=/b"})
        DoulberEditor.LoadSettings()
        Assert.Equal("/b", DoulberEditor.DataDir)
    End Sub

    <Fact>
    Public Sub RedimPreserve2DKeepsTheOverlapOnly()
        ' VB bounds are upper indices, so this array is 3 by 3; RedimPreserve2D takes lengths, as
        ' the asserts below show.
        Dim cells(2, 2) As Integer
        cells(1, 2) = 5
        cells(2, 0) = 6
        ' The first dimension shrinks to 2, so cells(2, 0) = 6 is dropped while cells(1, 2) stays
        ' inside the overlap.
        DoulberEditor.RedimPreserve2D(cells, 2, 4)
        Assert.Equal(2, cells.GetLength(0))
        Assert.Equal(4, cells.GetLength(1))
        Assert.Equal(5, cells(1, 2))
        ' Cells outside the old array start at 0.
        Assert.Equal(0, cells(1, 3))
    End Sub

End Class
