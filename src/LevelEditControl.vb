' Draws a Level as a grid of tiles cut from TileSet and lets a click set one cell's TileNum to
' CurTile. UpdateSize, which runs when Level is assigned, sizes the control to the level's pixels
' times Zoom. Painting and hit-testing divide by the same cell size and Zoom, so they stay
' aligned. Zoom is a plain field, so after changing it the caller must call UpdateSize and
' Invalidate.
Option Strict On
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class LevelEditControl
    Public Property Level As Level
        Get
            Return level_
        End Get
        Set(ByVal value As Level)
            level_ = value
            UpdateSize()
        End Set
    End Property
    Private level_ As Level

    Public TileSet As Bitmap
    Public CurTile As Byte
    Public Zoom As Single = 1.0F
    Public ShowGrid As Boolean = True

    Public Sub UpdateSize()
        If Me.Level IsNot Nothing Then
            ' For example, 50 by 50 cells of 48 pixels at Zoom 0.5 give a 1200 by 1200 control.
            Me.SetBounds(Me.Location.X, Me.Location.Y, CInt(Me.Level.Width * Me.Level.CellWidth * Zoom), CInt(Me.Level.Height * Me.Level.CellHeight * Zoom))
        Else
            Me.SetBounds(Me.Location.X, Me.Location.Y, 0, 0)
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' User painting, painting only in WM_PAINT and double buffering avoid flicker, Opaque
        ' skips background erasing, and Selectable False keeps the control from taking focus.
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.Selectable, False)
        AddHandler Me.MouseClick, AddressOf LevelEditControl_MouseClick
    End Sub

    Private Sub LevelEditControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Me.Level Is Nothing Then Return

        'Draw the level
        e.Graphics.ScaleTransform(Zoom, Zoom)
        ' SourceCopy replaces destination pixels instead of blending, and nearest-neighbour
        ' sampling keeps tile edges sharp when zoomed.
        e.Graphics.CompositingMode = CompositingMode.SourceCopy
        e.Graphics.InterpolationMode = InterpolationMode.NearestNeighbor
        e.Graphics.SmoothingMode = SmoothingMode.HighSpeed

        If TileSet IsNot Nothing Then
            Dim x, y As Integer
            Dim r_dest, r_src As Rectangle
            Dim tile As Byte

            For y = 0 To Me.Level.Height - 1
                For x = 0 To Me.Level.Width - 1
                    r_dest = New Rectangle(x * Me.Level.CellWidth, y * Me.Level.CellHeight, Me.Level.CellWidth, Me.Level.CellHeight)

                    'The file format allows for numbers up to 255 per tile, but the game's
                    'engine won't support more than 160, so we rule those out here as well
                    tile = Me.Level.Cells(x, y).TileNum
                    If tile >= 160 Then tile = 0
                    ' The tileset is laid out row by row. With 48-pixel cells TileSetWidth is 16,
                    ' so tile 37 comes from column 5, row 2, at source (240, 96).
                    r_src = New Rectangle((tile Mod Me.Level.TileSetWidth) * Me.Level.CellWidth, (tile \ Me.Level.TileSetWidth) * Me.Level.CellHeight, Me.Level.CellWidth, Me.Level.CellHeight)

                    e.Graphics.DrawImage(TileSet, r_dest, r_src, GraphicsUnit.Pixel)
                Next
            Next
        Else
            ' Nothing covers the unerased background, so clear it for the grid to show.
            e.Graphics.Clear(Me.BackColor)
        End If

        'Draw the grid
        If ShowGrid Then
            For x As Integer = 0 To Me.Level.Width - 1
                ' Lines sit on each cell's left and top edges, in unscaled level pixels because of
                ' the transform.
                e.Graphics.DrawLine(Pens.Black, x * Me.Level.CellWidth, 0, x * Me.Level.CellWidth, Me.Level.Height * Me.Level.CellHeight)
            Next

            For y As Integer = 0 To Me.Level.Height - 1
                e.Graphics.DrawLine(Pens.Black, 0, y * Me.Level.CellHeight, Me.Level.Width * Me.Level.CellWidth, y * Me.Level.CellHeight)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the clicked cell to CurTile. For example, at Zoom 2 a 48-pixel cell covers 96 pixels, so
    ''' a click at (100, 200) paints cell (1, 2).
    ''' </summary>
    Private Sub LevelEditControl_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.Level Is Nothing Then Return

        ' Zoom is Single, so the division is floating point and Floor gives the cell index. The
        ' check below rejects clicks past the level's last row or column.
        Dim x As Integer = CInt(Math.Floor(e.X / (Me.Level.CellWidth * Zoom)))
        Dim y As Integer = CInt(Math.Floor(e.Y / (Me.Level.CellHeight * Zoom)))
        If x >= 0 AndAlso y >= 0 AndAlso x < Me.Level.Width AndAlso y < Me.Level.Height Then
            Me.Level.Cells(x, y).TileNum = CurTile
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' This override is left empty and does not call the base, so the control raises no MouseDown;
    ''' clicks still arrive through MouseClick.
    ''' </summary>
    Protected Overloads Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

End Class
