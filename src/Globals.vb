' Shared editor state (the current level and data directory) plus helpers: null-terminated string
' I/O for binary files, loading a bitmap without holding its file open, resizing a 2D array in
' place, and a settings file kept beside the executable.
Imports System.IO
Imports System.Text

Module Globals

    Public CurLevel As Level
    Public DataDir As String

    ''' <summary>
    ''' Writes each character as the single byte from Asc, then one 0 terminator, so "400" takes
    ''' four bytes.
    ''' </summary>
    Public Sub WriteZString(ByVal w As BinaryWriter, ByVal value As String)
        For i As Integer = 0 To value.Length - 1
            w.Write(CByte(Asc(value(i))))
        Next

        w.Write(CByte(0))
    End Sub

    ''' <summary>
    ''' Consumes exactly length bytes. On a 0 byte it seeks past the rest of the field, and with no
    ''' terminator the loop reads the whole field anyway.
    ''' </summary>
    Public Function ReadFixedZString(ByVal r As BinaryReader, ByVal length As Integer) As String
        Dim sb As New StringBuilder
        Dim startpos As Long
        startpos = r.BaseStream.Position

        For i As Integer = 0 To length - 1
            Dim b As Byte = r.ReadByte
            If b <> 0 Then
                sb.Append(Chr(b))
            Else
                'Null-terminated; break out
                r.BaseStream.Position = startpos + length
                Exit For
            End If
        Next

        Return sb.ToString
    End Function

    Public Function LoadBitmapWithoutLock(ByVal file As String) As Bitmap
        Dim bmp As Bitmap = Bitmap.FromFile(file)
        Dim bmp2 = New Bitmap(bmp)

        'Unlock the file so it's no longer in use by the application
        bmp.Dispose()

        Return bmp2
    End Function

    ''' <summary>
    ''' Copies only the overlapping region into the reallocated array. For example, going from 50x50
    ''' to 30x60 keeps columns 0-29 and rows 0-49, while rows 50-59 hold default values.
    ''' </summary>
    Public Sub RedimPreserve2D(Of T)(ByRef arr(,) As T, ByVal newWidth As Integer, ByVal newHeight As Integer)
        Dim width As Integer = arr.GetLength(0)
        Dim height As Integer = arr.GetLength(1)
        Dim newArr As T(,) = CType(arr.Clone, T(,))
        ReDim arr(newWidth - 1, newHeight - 1)
        For y As Integer = 0 To Math.Min(height, newHeight) - 1
            For x As Integer = 0 To Math.Min(width, newWidth) - 1
                arr(x, y) = newArr(x, y)
            Next
        Next
    End Sub

    Public Sub LoadSettings()
        If Not IO.File.Exists(SettingsFileName()) Then IO.File.Create(SettingsFileName()).Dispose()

        Dim ln As String = ""
        Using sr As New IO.StreamReader(SettingsFileName)
            Do
                ln = sr.ReadLine
                If ln Is Nothing Then ln = ""
                ' Substring(8) drops the "datadir=" prefix, and if several lines match, the last
                ' one wins.
                If ln.StartsWith("datadir=") Then DataDir = ln.Substring(8)
            Loop Until sr.EndOfStream
        End Using
    End Sub

    Public Sub SaveSettings()
        Using sw As New IO.StreamWriter(SettingsFileName, False)
            sw.WriteLine("datadir=" & DataDir)
        End Using
    End Sub

    Public Function InMyDir(ByVal path As String) As String
        Return IO.Path.Combine(My.Application.Info.DirectoryPath, path)
    End Function

    Public ReadOnly Property SettingsFileName() As String
        Get
            Return InMyDir("settings.ini")
        End Get
    End Property
End Module
