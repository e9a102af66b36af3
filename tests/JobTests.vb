Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job, through the main window as the program starts it (each test gets a new one).
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' The default instance from My.Forms. Dispose closes it, so the next test's instance is a
    ''' newly loaded window.
    ''' </summary>
    Private ReadOnly Main As frmMain = Global.Raw_Editor.My.Forms.frmMain
    ''' <summary>
    ''' A new folder with a random name under the temp path, so tests never share files. Dispose
    ''' deletes it with everything written inside.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Showing the window runs its Load handler, which StartShowsBlankUntitledImage expects to
    ''' leave a blank 256 by 256 untitled image.
    ''' </summary>
    Sub New()
        Main.Show()
    End Sub

    ''' <summary>
    ''' The window is closed before the folder goes. The True argument deletes the files the test
    ''' wrote as well as the folder.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Writes the bytes into this test's folder and returns the full path, ready to hand to a file
    ''' dialog through FileName.
    ''' </summary>
    Private Function WriteFile(ByVal name As String, ByVal bytes() As Byte) As String
        Dim file As String = Path.Combine(Folder, name)
        IO.File.WriteAllBytes(file, bytes)
        Return file
    End Function

    ''' <summary>Bytes 0, 1, 2 and on, wrapping at 256.</summary>
    Private Shared Function Pattern(ByVal length As Integer) As Byte()
        ' An upper bound of length - 1 gives exactly length bytes. For example, Pattern(300) holds
        ' 0 to 255 and then 0 to 43.
        Dim bytes(length - 1) As Byte
        For i As Integer = 0 To length - 1
            bytes(i) = CByte(i Mod 256)
        Next
        Return bytes
    End Function

    ''' <summary>
    ''' The bitmap the main window currently displays; tests read its size and pixels to see what a
    ''' job did to the screen.
    ''' </summary>
    Private Function Shows() As Bitmap
        Return Main.pnlImage.BackgroundImage
    End Function

    ''' <summary>
    ''' A reply for the type dialog that picks the custom size and clicks OK. The sizes are text, so
    ''' a test can also type values the dialog must refuse, such as 0.
    ''' </summary>
    Private Shared Function Custom(ByVal width As String, ByVal height As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As frmRawType = f
                   dialog.rdoCustom.Checked = True
                   dialog.txtCWidth.Text = width
                   dialog.txtCHeight.Text = height
                   dialog.btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Sub StartShowsBlankUntitledImage()
        ' The title ends in the current file's name in quotes, here the name given to the starting
        ' image.
        Assert.EndsWith("""Untitled Raw File""", Main.Text)
        Assert.Equal(New Size(256, 256), Shows.Size)
        ' The array literal is 65536 zero bytes, one per pixel.
        Assert.Equal(New Byte(256 * 256 - 1) {}, modRaw.Image)
    End Sub

    <Fact>
    Sub NewRawListsAllTypesAndMakesBlankImageOfChosenOne()
        ' A marker: it must still be 5 after Cancel, which proves the cancelled job left the image
        ' alone.
        modRaw.Image(0) = 5
        Answer(Sub() Main.NewToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal(5, modRaw.Image(0))

        Dim listed As Integer
        Answer(Sub() Main.NewToolStripMenuItem.PerformClick(), Sub(f)
                                                                   Dim dialog As frmRawType = f
                                                                   listed = dialog.lstPredefined.Items.Count
                                                                   ' Going by the asserts below, the fifth entry is
                                                                   ' CLIFF0, whose image is 128 by 64. Choosing it
                                                                   ' starts a new zero-filled image of that size.
                                                                   dialog.lstPredefined.SelectedIndex = 4
                                                                   dialog.btnOK.PerformClick()
                                                               End Sub)
        Assert.Equal(16, listed)
        Assert.Equal(CLIFF0.Info, ImgType.Info)
        Assert.Equal(New Size(128, 64), Shows.Size)
        Assert.Equal(New Byte(128 * 64 - 1) {}, modRaw.Image)
    End Sub

    <Fact>
    Sub NewRawOfCustomSizeShowsThatSize()
        ' Width 0 is refused. Clicking OK inside Custom opens a message box while the reply is
        ' still running, and a later tick answers it with the second reply, OK, so Shown(1) keeps
        ' its text. Cancel then closes the type dialog, and the image stays 256 by 256.
        Answer(Sub() Main.NewToolStripMenuItem.PerformClick(), Sub(f)
                                                                   Custom("0", "50")(f)
                                                                   Press("Cancel")(f)
                                                               End Sub, Press("OK"))
        Assert.Contains("above 0", Shown(1))
        Assert.Equal(New Size(256, 256), Shows.Size)
        Answer(Sub() Main.NewToolStripMenuItem.PerformClick(), Custom("100", "50"))
        ' Shown(0) is the type dialog's own title. An empty rest means no message box followed the
        ' valid size.
        Assert.Empty(Shown.GetRange(1, Shown.Count - 1))
        Assert.Equal(New Size(100, 50), Shows.Size)
    End Sub

    <Fact>
    Sub CustomSizeBoxesTakeDigitsOnlyAndEmptyBecomesZero()
        ' Shown without ShowDialog, so it is not modal and the test drives it directly without
        ' Answer.
        Dim dialog As New frmRawType(Nothing)
        dialog.Show()
        dialog.rdoCustom.Checked = True
        Dim refused = Function(key As Char)
                          Dim e As New KeyPressEventArgs(key)
                          ' OnKeyPress is protected, so it is called by reflection to raise
                          ' KeyPress as a typed key would. The dialog refuses a key by setting
                          ' Handled.
                          GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog.txtCWidth, {e})
                          Return e.Handled
                      End Function
        ' A digit and Backspace get through, so the box can still be edited; a letter and a space
        ' are refused.
        Assert.Equal({False, True, True, False}, {refused("7"c), refused("x"c), refused(" "c), refused(ChrW(Keys.Back))})
        ' Moving focus from the emptied width box to the height box is what turns the empty text
        ' into 0.
        dialog.txtCWidth.Focus()
        dialog.txtCWidth.Text = ""
        dialog.txtCHeight.Focus()
        Assert.Equal("0", dialog.txtCWidth.Text)
        dialog.Close()
    End Sub

    <Fact>
    Sub OpenPaletteRepaintsImageThroughIt()
        ' Four bytes per entry: entry 1 sits at bytes 4 to 7. Pixel value 1 must therefore show as
        ' red 40, green 50 and blue 60, while the fourth byte, 99, takes no part in the colour.
        Dim bytes(1023) As Byte
        bytes(4) = 40 : bytes(5) = 50 : bytes(6) = 60 : bytes(7) = 99
        Dim file As String = WriteFile("pal0-0.dat", bytes)
        modRaw.Image(1) = 1
        Answer(Sub() Main.OpenPaletteToolStripMenuItem.PerformClick(), FileName(file))
        Assert.Equal(Color.FromArgb(40, 50, 60), Shows.GetPixel(1, 0))
    End Sub

    <Fact>
    Sub OpenRawListsTypesOfFileSizeAndShowsFile()
        ' 128 by 64 is 8192 bytes, the size of two listed types, and the dialog is expected to
        ' offer exactly those two.
        Dim file As String = WriteFile("CLIFF0-0.dat", Pattern(128 * 64))
        Dim listed As New List(Of String)
        ' Two dialogs open in turn: the file dialog first, then the type dialog listing the
        ' matching types.
        Answer(Sub() Main.OpenToolStripMenuItem.PerformClick(), FileName(file), Sub(f)
                                                                                    listed.AddRange(CType(f, frmRawType).lstPredefined.Items.Cast(Of String))
                                                                                    Press("OK")(f)
                                                                                End Sub)
        Assert.Equal({CLIFF0.Info, PLSNOISE.Info}, listed)
        Assert.Equal(Pattern(128 * 64), modRaw.Image)
        Assert.Equal(New Size(128, 64), Shows.Size)
        Assert.EndsWith("CLIFF0-0.dat""", Main.Text)
    End Sub

    <Fact>
    Sub OpenRawOfNoListedSizeWithFittingCustomSize()
        Dim file As String = WriteFile("odd.dat", Pattern(100 * 50))
        ' Through its shortcut, Ctrl+O.
        Dim key As Message = Message.Create(Main.Handle, &H100, IntPtr.Zero, IntPtr.Zero)
        ' ProcessCmdKey is protected, so it is invoked by reflection with a key-down message
        ' (Windows message 0x100), the same route a pressed shortcut takes.
        Answer(Sub() GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {key, Keys.Control Or Keys.O}), FileName(file), Custom("100", "50"))
        ' Only the file dialog and the type dialog opened. 5000 bytes fit no listed type, yet the
        ' 100 by 50 custom size fits without any warning.
        Assert.Equal(2, Shown.Count)
        Assert.Equal(New Size(100, 50), Shows.Size)
    End Sub

    <Fact>
    Sub OpenRawRefusesWrongSizeAndMissingFile()
        Dim file As String = WriteFile("odd.dat", Pattern(100 * 50))
        ' Opened non-modally for a 5000 byte file. Each Answer clears Shown, so Shown(0) is the
        ' newest message box.
        Dim dialog As New frmRawType(file)
        dialog.Show()
        ' The choice the dialog starts with does not match 5000 bytes, so OK is refused.
        Answer(Sub() dialog.btnOK.PerformClick(), Press("OK"))
        Assert.Contains("incorrect size", Shown(0))
        dialog.rdoCustom.Checked = True
        ' 64 by 64 is 4096 bytes, not 5000, so this custom size is refused too.
        dialog.txtCWidth.Text = "64"
        dialog.txtCHeight.Text = "64"
        Answer(Sub() dialog.btnOK.PerformClick(), Press("OK"))
        Assert.Contains("incorrect size", Shown(0))
        IO.File.Delete(file)
        Answer(Sub() dialog.btnOK.PerformClick(), Press("OK"))
        Assert.Contains("does not exist", Shown(0))
        ' After all three refusals the dialog is still open and the main image is untouched.
        Assert.True(dialog.Visible)
        Assert.Equal(New Size(256, 256), Shows.Size)
        dialog.Close()
    End Sub

    <Fact>
    Sub SaveRawWritesImageAndCancelWritesNothing()
        Dim file As String = Path.Combine(Folder, "DISP0-0.dat")
        modRaw.Image(3) = 7
        ' The image is untitled, so Save asks for a name first and then writes every image byte to
        ' that file.
        Answer(Sub() Main.SaveToolStripMenuItem.PerformClick(), FileName(file))
        Assert.Equal(modRaw.Image, IO.File.ReadAllBytes(file))
        Assert.EndsWith("DISP0-0.dat""", Main.Text)

        modRaw.Image(3) = 8
        ' No replies are given. With a current file, Save writes without opening any dialog, and
        ' the empty Shown confirms this.
        Answer(Sub() Main.SaveToolStripMenuItem.PerformClick())
        Assert.Empty(Shown)
        Assert.Equal(8, IO.File.ReadAllBytes(file)(3))

        modRaw.Image(3) = 9
        ' Save As is cancelled, so the file keeps byte 8 and CurrentFile still names it.
        Answer(Sub() Main.SaveAsToolStripMenuItem.PerformClick(), Press("Cancel"))
        Assert.Equal(8, IO.File.ReadAllBytes(file)(3))
        Assert.Equal(file, CurrentFile)
    End Sub

    <Fact>
    Sub ExitClosesTheProgram()
        ' The test's window is closed so that a separate one can run on its own thread with its
        ' own message loop. Application.Run returns once Exit has ended that window.
        Main.Close()
        Dim closed As Boolean
        Dim program As New Threading.Thread(Sub()
                                                Dim window As frmMain = Global.Raw_Editor.My.Forms.frmMain
                                                AddHandler window.Shown, Sub() window.ExitToolStripMenuItem.PerformClick()
                                                Application.Run(window)
                                                closed = window.IsDisposed
                                            End Sub)
        program.Start()
        ' The 10 second Join makes a hung exit fail the test instead of blocking it. closed must
        ' also be True, meaning the window was disposed.
        Assert.True(program.Join(10000) AndAlso closed)
    End Sub

    <Fact>
    Sub ExportWritesBitmapThroughPalette()
        Dim file As String = Path.Combine(Folder, "export.bmp")
        ' 130 is not a multiple of 4, so each row of an 8-bit bitmap ends in two padding bytes.
        ' Index 2 * 130 + 5 = 265 is row 2, column 5, so the pixel checks show whether rows land
        ' in place.
        NewRaw(130, 3, NewRawFile(Nothing, 130, 3, Nothing, Nothing))
        modRaw.Image(2 * 130 + 5) = 1
        Palette(0) = New RGB With {.Red = 1, .Green = 2, .Blue = 3}
        Palette(1) = New RGB With {.Red = 200, .Green = 100, .Blue = 50}
        Answer(Sub() Main.ExportToolStripMenuItem.PerformClick(), FileName(file))
        Using bmp As New Bitmap(file)
            Assert.Equal(New Size(130, 3), bmp.Size)
            Assert.Equal(Color.FromArgb(200, 100, 50), bmp.GetPixel(5, 2))
            ' Pixel (129, 0) stays 0, so it takes palette entry 0.
            Assert.Equal(Color.FromArgb(1, 2, 3), bmp.GetPixel(129, 0))
        End Using
    End Sub

    <Fact>
    Sub ImportReadsPixelIndicesAndKeepsPalette()
        Dim file As String = Path.Combine(Folder, "import.bmp")
        NewRaw(130, 3, NewRawFile(Nothing, 130, 3, Nothing, Nothing))
        ' Each pixel in a row gets a different index, wrapping after 255, so a misplaced pixel
        ' shows up. For example, row 1 runs 130 to 255 and then 0 to 3.
        modRaw.Image = Pattern(130 * 3)
        Palette(0).Red = 1
        SaveBitmap(file)
        ' The bitmap was saved while entry 0 had red 1. Changing it to 77 and zeroing the image
        ' afterwards shows what the import takes from the file.
        Palette(0).Red = 77
        modRaw.Image = New Byte(130 * 3 - 1) {}
        Answer(Sub() Main.ImportToolStripMenuItem.PerformClick(), FileName(file))
        ' Only the file dialog opened. The indices came back unchanged and the palette kept 77, so
        ' the import reads pixel indices but not the bitmap's colours.
        Assert.Equal(1, Shown.Count)
        Assert.Equal(Pattern(130 * 3), modRaw.Image)
        Assert.Equal(77, Palette(0).Red)
    End Sub

    <Fact>
    Sub ImportAsksAboutOtherSizeAndWarnsAboutOtherDepth()
        Dim small As String = Path.Combine(Folder, "small.bmp")
        NewRaw(128, 64, CLIFF0)
        SaveBitmap(small)
        ' Startup is expected to bring back the 256 by 256 starting image, so the 128 by 64 bitmap
        ' now differs in size.
        Startup()
        ' After the file dialog, a second dialog asks about the size difference; Cancel keeps the
        ' current image.
        Answer(Sub() Main.ImportToolStripMenuItem.PerformClick(), FileName(small), Press("Cancel"))
        Assert.Contains("not the same size", Shown(1))
        Assert.Equal(New Size(256, 256), Shows.Size)
        Answer(Sub() Main.ImportToolStripMenuItem.PerformClick(), FileName(small), Press("OK"))
        Assert.Equal(New Size(128, 64), Shows.Size)

        Dim deep As String = Path.Combine(Folder, "deep.bmp")
        ' A 24-bit bitmap of the same size, so only its colour depth differs.
        Using bmp As New Bitmap(128, 64, PixelFormat.Format24bppRgb)
            bmp.Save(deep, ImageFormat.Bmp)
        End Using
        modRaw.Image(0) = 5
        ' The warning is answered with OK, and the marker in pixel 0 proves nothing was read.
        Answer(Sub() Main.ImportToolStripMenuItem.PerformClick(), FileName(deep), Press("OK"))
        Assert.Contains("256 colour bitmap", Shown(1))
        Assert.Equal(5, modRaw.Image(0))
    End Sub

    <Fact>
    Sub GraystylePaletteMakesEachEntryItsOwnGrey()
        ' Entry n becomes red, green and blue n, so index 128 shows as grey 128 and entry 255 is
        ' white.
        modRaw.Image(1) = 128
        Main.ApplyGraystylePaletteToolStripMenuItem.PerformClick()
        Assert.Equal(Color.FromArgb(128, 128, 128), Shows.GetPixel(1, 0))
        Assert.Equal(New RGB With {.Red = 255, .Green = 255, .Blue = 255}, Palette(255))
    End Sub

    <Fact>
    Sub ImageLayoutKeepsOneChoiceChecked()
        Dim items() As ToolStripMenuItem = {Main.CentreToolStripMenuItem, Main.StrechToolStripMenuItem, Main.ZoomToolStripMenuItem}
        Dim layouts() As ImageLayout = {ImageLayout.Center, ImageLayout.Stretch, ImageLayout.Zoom}
        ' Each pass clicks one item and checks both the panel's layout and that only that item is
        ' checked. For example, choosing 1 expects False, True, False.
        For Each chosen As Integer In {0, 1, 2}
            items(chosen).PerformClick()
            Assert.Equal(layouts(chosen), Main.pnlImage.BackgroundImageLayout)
            Assert.Equal({chosen = 0, chosen = 1, chosen = 2}, items.Select(Function(i) i.Checked))
        Next
    End Sub

    <Fact>
    Sub ShowStatusBarHidesAndShowsIt()
        ' Each click toggles the status bar, so two clicks leave it visible again.
        Main.ShowStatusbarToolStripMenuItem.PerformClick()
        Assert.False(Main.StatusStrip.Visible)
        Main.ShowStatusbarToolStripMenuItem.PerformClick()
        Assert.True(Main.StatusStrip.Visible)
    End Sub

    <Fact>
    Sub HelpFileStandsBesideProgram()
        Dim help As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help.chm")
        ' A compiled help file begins with the four ASCII bytes ITSF, so this checks that a real
        ' help file sits in the base directory.
        Assert.Equal("ITSF", System.Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(help), 0, 4))
    End Sub

    <Fact>
    Sub AboutShowsNameAndVersion()
        Dim lines() As String = Nothing
        ' The dialog's labels are read while it is open, and then OK closes it.
        Answer(Sub() Main.AboutToolStripMenuItem.PerformClick(), Sub(f)
                                                                     Dim about As frmAbout = f
                                                                     lines = {about.lblTitle.Text, about.lblVersion.Text}
                                                                     Press("OK")(f)
                                                                 End Sub)
        ' Expected values: FormTitle and the version of the assembly that holds frmMain.
        Assert.Equal({FormTitle, "Version " & GetType(frmMain).Assembly.GetName().Version.ToString}, lines)
    End Sub
End Class
