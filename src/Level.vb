Imports System.IO

''' <summary>
''' In-memory level map. Cells is indexed (x, y), so GetLength(0) is the width and GetLength(1) the
''' height.
''' </summary>
Public Class Level
    Public Time As Integer = 400    'The time, in seconds, as printed to the level file
    Public Theme As String    'The theme's filename, as printed to the level file

    Public ReadOnly Property Width() As Integer
        Get
            Return Cells.GetLength(0)
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return Cells.GetLength(1)
        End Get
    End Property

    ''' <summary>
    ''' Tiles per row in the tileset image. With 32-pixel cells a row holds 20 tiles; any other cell
    ''' size gives 16.
    ''' </summary>
    Public ReadOnly Property TileSetWidth() As Integer
        Get
            If Me.CellWidth = 32 Then
                Return 20
            Else
                Return 16
            End If
        End Get
    End Property

    Public CellWidth As Integer  'The width of each cell
    Public CellHeight As Integer 'The height of each cell

    Public Cells(,) As Cell

    Public Sub New()
        Theme = "metal.bmp"
        CellWidth = 48
        CellHeight = 48
        ' VB upper bounds are inclusive, so (49, 49) gives 50 by 50 cells.
        ReDim Cells(49, 49)    'Arbitrary maximum sizes of 50x50
    End Sub

    Public Sub New(ByVal file As String)
        Dim br As New BinaryReader(New FileStream(file, FileMode.Open))
        Dim sig As String
        Dim version As Byte
        Dim w, h, x, y As Integer
        Dim numerals As String

        Try
            sig = ReadFixedZString(br, 4)
            version = br.ReadByte
            ' Only signature "dpam" with version 1 is accepted. Anything else throws, and Finally
            ' still closes the file.
            If sig <> "dpam" Or version <> 1 Then
                Throw New Exception("Bad file format.")
            End If

            'Time is a 3-character, NULL terminated string immediately following the file header
            numerals = ReadFixedZString(br, 3)
            ' A non-numeric time keeps the default of 400. Only three characters are read, so a
            ' saved 1200 reloads as 120.
            If IsNumeric(numerals) Then
                Me.Time = CInt(numerals)
            End If

            'Skip to position 264
            br.BaseStream.Position = 264

            'Read cell dimensions and total level dimensions
            w = br.ReadInt32
            h = br.ReadInt32
            Me.CellWidth = br.ReadInt32
            Me.CellHeight = br.ReadInt32
            ' A zero cell size falls back to 48 so drawing and TileSetWidth still work.
            If Me.CellWidth = 0 Then Me.CellWidth = 48
            If Me.CellHeight = 0 Then Me.CellHeight = 48

            'Redefine the array to fit this level
            ReDim Cells(w - 1, h - 1)

            'Skip to position 294
            br.BaseStream.Position = 294

            'The theme is a 32 character, NULL terminated string
            Me.Theme = ReadFixedZString(br, 32)

            'Skip to the cell data
            br.BaseStream.Position = 816

            ' Cells are stored row by row from offset 816, 12 bytes each (4+1+4+2+1). Cell (x, y)
            ' starts at 816 + (y*w + x)*12.
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Cells(x, y).Unknown1 = br.ReadInt32

                    Cells(x, y).TileNum = br.ReadByte

                    Cells(x, y).Unknown2 = br.ReadInt32
                    Cells(x, y).Unknown3 = br.ReadInt16
                    Cells(x, y).Unknown4 = br.ReadByte
                Next
            Next
        Finally
            ' Disposing the reader also closes the FileStream.
            If br IsNot Nothing Then br.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates an existing file. Jumping past the end with Position leaves zero
    ''' bytes in the gap.
    ''' </summary>
    Public Sub Save(ByVal file As String)
        Using bw As New BinaryWriter(New FileStream(file, FileMode.Create))

            bw.Write(CByte(100))    'd
            bw.Write(CByte(112))    'p
            bw.Write(CByte(97))     'a
            bw.Write(CByte(109))    'm
            bw.Write(CByte(1))

            'Write time
            WriteZString(bw, CStr(Me.Time))

            'Move to position 264
            bw.BaseStream.Position = 264

            'Write cell dimensions and total level dimensions
            bw.Write(Me.Width)
            ' The field order must match the loader: width, height, cell width, cell height, each
            ' a 4-byte Int32.
            bw.Write(Me.Height)
            bw.Write(Me.CellWidth)
            bw.Write(Me.CellHeight)

            'Skip to position 294
            bw.BaseStream.Position = 294

            'Write theme
            WriteZString(bw, Me.Theme)

            'Move to cell data
            bw.BaseStream.Position = 816

            Dim x, y As Integer
            For y = 0 To Me.Height - 1
                For x = 0 To Me.Width - 1
                    ' Literal 0 is an Integer, so this writes 4 bytes. Values read into Unknown1-4
                    ' are not written back; every one is saved as zero.
                    bw.Write(0)
                    ' TileNum is a Byte, so this writes the single byte the loader reads.
                    bw.Write(Cells(x, y).TileNum)
                    bw.Write(0)
                    bw.Write(CShort(0))
                    bw.Write(CByte(0))
                Next
            Next
        End Using
    End Sub

End Class
