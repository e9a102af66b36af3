''' <summary>
''' Holds the editor's shared state: a one-byte-per-pixel image buffer, a 256-entry palette and the
''' current image's type and size, along with the routines that fill or write them. Raw files are
''' read and written as bare pixel bytes with no header, palettes as 4-byte entries, and 8-bit
''' bitmaps by converting between bottom-up padded BMP rows and the top-down buffer. NewRaw, LoadRaw
''' and LoadBitmap set ImgType and Image and then ask frmMain to repaint. The width and height in
''' ImgType must therefore agree with the buffer for drawing and SaveBitmap to index it correctly.
''' Every FileOpen here uses file number 1, so these routines cannot run overlapped.
''' </summary>
Module modRaw

    '*******************************************
    '**             MODULE: modRAW            **
    '*******************************************
    '** Purpose: Generic RAW functions        **
    '** Written: 02/06/2005                   **
    '*******************************************

    ' Constants
    Public Const RawCount As Integer = 16
    ''' <summary>
    ''' Each filter is a series of description|pattern pairs in file dialog Filter format, where a
    ''' semicolon joins several patterns under one description.
    ''' </summary>
    Public Const FILTER_RAW As String = "Spell & Hut Effects Palette Files (AL0*.dat)|AL0*.dat|Landscape Palette Files (BIGF*.dat)|BIGF0*.dat|Building Texture Files (BL320*.dat)|BL320*.dat|Cliff Palette Files (CLIFF0*.dat)|CLIFF0*.dat|Landscape Texture Files (DISP0*.dat)|DISP0*.dat|Land Shading Palette Files (FADE0*.dat)|FADE0*.dat;FEFADE0*.dat|Ghost Files (GHOST0*.dat)|GHOST0*.dat|Loading Image Files (LOADLOG*.dat)|LOADLOG*.dat|Moonbak Image Files (MOONBAK*.dat)|MOONBAK*.dat|PRT Palette Files (PRT*.dat)|PRT*.dat|Sky Texture Files (SKY0*.dat)|SKY0*.dat|Water Displacement Texture Files (WATDISP*.dat)|WATDISP*.dat|Plscv Palette Files (PLSCV0*.dat)|PLSCV0*.dat|Plsft Palette Files (PLSFT0*.dat)|PLSFT0*.dat|Plsnoise Palette Files (PLSNOISE*.dat)|PLSNOISE*.dat|Background Image Files (BACKPIC*.dat, GLOBEBAK*.dat, ISL_BACK*.dat, WLD_BACK*.dat, PLSBACKG*.dat, FEBACKG*.dat)|BACKPIC*.dat;GLOBEBAK*.dat;ISL_BACK*.dat;WLD_BACK*.dat;PLSBACKG*.dat;FEBACKG*.dat|All Populous Files (*.dat)|*.dat"
    Public Const FILTER_PALETTE As String = "Landscape Palette Files (pal0-*.dat)|pal0-*.dat|Background Palette Files (backpal*.dat, fepal*.dat)|backpal*.dat;fepal*.dat|All Palette Files (*.dat)|*.dat"
    Public Const FILTER_BITMAP As String = "256 Colour Bitmap (*.bmp)|*.bmp"
    Public Const INIT_WIDTH As Integer = 256
    Public Const INIT_HEIGHT As Integer = 256

    ' Data types
    Public Structure RawFile
        ''' <summary>
        ''' File, Palette and Info are text shown to the user. Width and Height are the pixel
        ''' dimensions that size the buffer.
        ''' </summary>
        Dim File, Palette, Info As String
        Dim Width, Height As Integer
    End Structure

    ''' <summary>
    ''' LoadPalette fills an entry in red, green, blue order, and SaveBitmap writes it back as blue,
    ''' green, red, which is the order BMP colour tables use.
    ''' </summary>
    Public Structure RGB
        Dim Red, Green, Blue As Byte
    End Structure

    ' Variables
    Public ImgType As RawFile
    ''' <summary>
    ''' Pixels are palette indices stored row by row from the top, so pixel (x, y) sits at y * Width
    ''' + x.
    ''' </summary>
    Public Image() As Byte
    ''' <summary>
    ''' Each preset fixes the dimensions for one kind of file. For example, BIGF0 at 256 by 1152
    ''' means a buffer of 294,912 bytes.
    ''' </summary>
    Public BG As RawFile = NewRawFile("BACKPIC, FEBACKG0...", 640, 480, "BACKPAL, FEPAL0", "Background image (FEBACKG)")
    Public AL0 As RawFile = NewRawFile("AL0-?", 256, 256, "pal0-?", "Spell & Hut Effects palette (AL)")
    Public BIGF0 As RawFile = NewRawFile("BIGF0-?", 256, 1152, "pal0-?", "Landscape palette (BIGF)")
    Public BL320 As RawFile = NewRawFile("BL320-?", 256, 1024, "pal0-?", "Building textures (BL32)")
    Public CLIFF0 As RawFile = NewRawFile("CLIFF0-?", 128, 64, "pal0-?", "Cliff palette (CLIFF)")
    Public DISP0 As RawFile = NewRawFile("DISP0-?", 256, 256, "Greystyle", "Landscape texture (DISP)")
    Public FADE0 As RawFile = NewRawFile("FADE0-?", 256, 64, "pal0-?", "Land Shading palette (FADE)")
    Public GHOST0 As RawFile = NewRawFile("GHOST0-?", 256, 256, "pal0-?", "Ghost palette (GHOST)")
    Public LOADLOGO As RawFile = NewRawFile("LOADLOGO, LOADLOG2", 130, 161, "Greystyle", "Loading image (LOADLOGO)")
    Public MOONBAK As RawFile = NewRawFile("MOONBAK", 640, 400, "", "Moonbak image (MOONBAK)")
    Public PRT As RawFile = NewRawFile("PRT???", 64, 64, "", "PRT palette (PRT)")
    Public SKY0 As RawFile = NewRawFile("SKY0", 512, 512, "pal0-?", "Sky texture (SKY)")
    Public WATDISP As RawFile = NewRawFile("WATDISP", 256, 256, "Greystyle", "Water texture (WATDISP)")
    Public PLSCV0 As RawFile = NewRawFile("PLSCV0-?", 256, 96, "pal0-?", "PLSCV Palette (PLSCV)")
    Public PLSFT0 As RawFile = NewRawFile("PLSFT0-?", 256, 64, "pal0-?", "PLSFT Palette (PLSFT)")
    Public PLSNOISE As RawFile = NewRawFile("PLSNOISE", 256, 32, "", "PLSNOISE Palette (PLSNOISE)")

    ' Palette
    Public Palette(255) As RGB

    ''' <summary>
    ''' Nothing marks an untitled image. NewRaw clears it and LoadRaw sets it to the loaded path.
    ''' </summary>
    Public CurrentFile As String = Nothing
    Public FormTitle As String = "Populous Raw Editor"
    Public PopulousDir As String = "C:\Program Files\Bullfrog\Populous\"

    ' Create a new RawFile instance
    Public Function NewRawFile(ByVal File As String, ByVal Width As Integer, ByVal Height As Integer, ByVal Palette As String, ByVal Info As String) As RawFile
        Dim ReturnRawFile As RawFile
        ReturnRawFile.File = File
        ReturnRawFile.Width = Width
        ReturnRawFile.Height = Height
        ReturnRawFile.Palette = Palette
        ReturnRawFile.Info = Info
        NewRawFile = ReturnRawFile
    End Function

    ' Load a palette file
    Public Sub LoadPalette(ByVal filename As String)
        ' The fourth byte of each palette entry is read only to step past it.
        Dim unused As Byte
        Dim Count As Integer
        Try
            ' The palette file is read as 256 entries of 4 bytes each, 1024 bytes in all.
            FileOpen(1, filename, OpenMode.Binary)
            For Count = 0 To 255
                FileGet(1, Palette(Count).Red)
                FileGet(1, Palette(Count).Green)
                FileGet(1, Palette(Count).Blue)
                FileGet(1, unused)
            Next Count
        Catch ex As Exception
            ' Entries read before the error stay in Palette, so a failed load can leave a palette
            ' that is partly new and partly old.
            MsgBox("Error loading the palette file!", MsgBoxStyle.Exclamation)
            Exit Sub
        Finally
            FileClose(1)
        End Try
    End Sub

    ' Load bitmap
    Public Sub LoadBitmap(ByVal Filename As String)
        Dim ident As Short
        Dim width, height As Integer
        Dim skipped, padding As Byte
        Dim i, j As Integer
        Dim Result As MsgBoxResult
        Try
            FileOpen(1, Filename, OpenMode.Binary)
            ' In binary mode the position is 1-based, so 11 is byte offset 10, the BMP pixel-data
            ' offset. &H436 (1078) is 14 + 40 + 1024: the file header, a 40-byte info header and a
            ' full 256-colour table.
            FileGet(1, ident, 11)
            If ident <> &H436 Then
                MsgBox("Please import a 256 colour bitmap!", MsgBoxStyle.Exclamation)
                ' Exit Sub inside Try still runs Finally, so the file is closed.
                Exit Sub
            End If
            ' Positions 19 and 23 are offsets 18 and 22, the 32-bit width and height fields.
            FileGet(1, width, 19)
            FileGet(1, height, 23)
            ' A size mismatch only prompts. On OK the image takes on the bitmap's size.
            If ImgType.Width <> width Or ImgType.Height <> height Then
                Result = MsgBox("Your imported bitmap is not the same size as your current image! Do you wish to continue?", MsgBoxStyle.OkCancel)
                If Result = MsgBoxResult.Cancel Then
                    FileClose(1)
                    Exit Sub
                End If
            End If
            ' This reads the byte at offset 53, leaving the file at offset 54, where the colour
            ' table starts. The loop then skips the table, so the current palette is kept.
            FileGet(1, skipped, 54)
            ' BMP rows are padded to a multiple of 4 bytes. Width 130 gives (4 - 2) Mod 4 = 2
            ' padding bytes, and width 256 gives 0.
            padding = (4 - width Mod 4) Mod 4
            For i = 0 To 255
                FileGet(1, skipped)
                FileGet(1, skipped)
                FileGet(1, skipped)
                FileGet(1, skipped)
            Next i

            ReDim Image((width * height) - 1)
            ' Reading offset 1077 leaves the next read at 1078, the first pixel.
            FileGet(1, skipped, &H436)
            ' BMP stores the bottom row first, so j counts down while each row fills left to
            ' right.
            For j = height - 1 To 0 Step -1
                For i = 0 To width - 1
                    FileGet(1, Image(j * width + i))
                Next i
                For i = 1 To padding
                    FileGet(1, skipped)
                Next i
            Next j

            ' ImgType takes the new size only after every pixel has been read.
            ImgType.Width = width
            ImgType.Height = height

            frmMain.PaintRAW()
        Catch ex As Exception
            MsgBox("Error loading bitmap file!", MsgBoxStyle.Exclamation)
            Exit Sub
        Finally
            FileClose(1)
        End Try
    End Sub

    ' Save bitmap
    Public Sub SaveBitmap(ByVal Filename As String)
        Dim zero, padding As Byte
        Dim c, i As Integer
        Try
            padding = (4 - ImgType.Width Mod 4) Mod 4
            ' Binary mode keeps what lies past the end of an older, longer file.
            IO.File.Delete(Filename)
            FileOpen(1, Filename, OpenMode.Binary)
            FilePut(1, CByte(66))
            FilePut(1, CByte(77))
            ' The file size: headers and palette, then the padded rows.
            FilePut(1, &H436 + (ImgType.Width + padding) * ImgType.Height)
            ' Positions 11, 15, 19 and 23 are the pixel offset, the info header size of 40, the
            ' width and the height. Positions 27 and 29 hold 1 plane and 8 bits per pixel.
            FilePut(1, CShort(&H436), 11)
            FilePut(1, CByte(40), 15)
            FilePut(1, ImgType.Width, 19)
            FilePut(1, ImgType.Height, 23)
            FilePut(1, CByte(1), 27)
            FilePut(1, CByte(8), 29)
            ' Writing at offset 53 leaves the following writes starting at offset 54, the colour
            ' table.
            FilePut(1, zero, 54)

            For c = 0 To 255
                FilePut(1, Palette(c).Blue)
                FilePut(1, Palette(c).Green)
                FilePut(1, Palette(c).Red)
                ' The fourth byte of each table entry is the reserved zero.
                FilePut(1, zero)
            Next c

            ' This puts the pixel data at offset 1078, matching the value written at position 11.
            FilePut(1, zero, &H436)
            ' Rows are written bottom-up with the same padding rule that LoadBitmap uses to read
            ' them.
            For c = ImgType.Height - 1 To 0 Step -1
                For i = 0 To ImgType.Width - 1
                    FilePut(1, Image(c * ImgType.Width + i))
                Next i
                For i = 1 To padding
                    FilePut(1, zero)
                Next i
            Next c
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            FileClose(1)
        End Try
    End Sub

    ' Creates a new raw
    Public Sub NewRaw(ByVal width As Integer, ByVal height As Integer, ByVal rawty As RawFile)
        ' The preset supplies the text fields, and the caller's size overrides its dimensions.
        ImgType = rawty
        ImgType.Width = width
        ImgType.Height = height
        ' ReDim fills the new buffer with zeros, so every pixel starts as palette index 0.
        ReDim Image((width * height) - 1)
        CurrentFile = Nothing
        frmMain.Text = FormTitle & " - ""Untitled Raw File"""
        frmMain.PaintRAW()
    End Sub

    ' Loads a raw file
    Public Function LoadRaw(ByVal Filename As String, ByVal width As Integer, ByVal height As Integer, ByVal rawty As RawFile) As Boolean
        Try
            ImgType = rawty
            ImgType.Width = width
            ImgType.Height = height
            ' ReadAllBytes replaces this buffer, so Image ends up as long as the file itself. The
            ' width and height from the caller are taken as given.
            ReDim Image((width * height) - 1)
            Image = My.Computer.FileSystem.ReadAllBytes(Filename)
            CurrentFile = Filename
            frmMain.Text = FormTitle & " - """ & FileTitle(CurrentFile) & """"
            frmMain.PaintRAW()
            Return True
        Catch ex As Exception
            ' ImgType has already taken the new type and size by this point.
            LoadRaw = False
            MsgBox("An error occured while reading the file!", MsgBoxStyle.Exclamation)
            Exit Function
        Finally
            FileClose(1)
        End Try
    End Function

    ' Save RAW file
    Public Sub SaveRaw(ByVal Filename As String)
        Try
            ' Only the pixel bytes are written, with no header, and an existing file is
            ' overwritten rather than appended to.
            My.Computer.FileSystem.WriteAllBytes(Filename, Image, False)
        Catch ex As Exception
            MsgBox("Error saving raw file!", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ' Start-up
    Public Sub Startup()
        ' This starts with a blank 256 by 256 image that has no name, palette or info text.
        NewRaw(INIT_WIDTH, INIT_HEIGHT, NewRawFile(Nothing, INIT_WIDTH, INIT_HEIGHT, Nothing, Nothing))
    End Sub

    ' Get filename
    Public Function FileTitle(ByVal Filename As String)
        ' Takes the text after the last backslash. For "C:\a\b.dat", LastIndexOf gives 4, so
        ' Substring(5, 10 - 4 - 1) returns "b.dat". With no backslash, LastIndexOf gives -1 and
        ' the whole string is returned.
        FileTitle = Filename.Substring(Filename.LastIndexOf("\") + 1, Filename.Length - Filename.LastIndexOf("\") - 1)
    End Function

    Public Enum RAW
        BIGF0 = 0
        BL320 = 1
    End Enum
End Module
