''' <summary>
''' One map cell as stored in the level file: 12 bytes, of which only TileNum is edited.
''' </summary>
Public Structure Cell
    Public Unknown1 As Integer
    Public TileNum As Byte
    Public Unknown2 As Integer
    Public Unknown3 As Short
    Public Unknown4 As Byte
End Structure
