' Menu commands for viewing and editing palette-indexed raw images are handled here, mostly by
' showing a file dialog and passing the chosen path to LoadPalette, SaveRaw, SaveBitmap or
' LoadBitmap. These handlers share state with those routines: CurrentFile holds the save target,
' Palette holds the 256 colour entries, and Image and ImgType hold the pixel bytes and their
' dimensions. PaintRAW turns Image into a bitmap through Palette. It must be called again after
' the palette changes, because the displayed bitmap is a snapshot rather than a live view.
Imports System.Drawing.Imaging
Imports System.IO

Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Startup()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' Passes Nothing where the Open command passes the chosen file name to the same form.
        Call New frmRawType(Nothing).ShowDialog()
    End Sub

    Private Sub OpenPaletteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenPaletteToolStripMenuItem.Click
        Dim openDialog As New OpenFileDialog

        openDialog.Filter = FILTER_PALETTE

        If openDialog.ShowDialog = DialogResult.OK Then
            LoadPalette(openDialog.FileName)
            ' Repaints because the displayed bitmap was built from the old palette.
            PaintRAW()
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim openDialog As New OpenFileDialog

        ' The path is built by plain concatenation, so PopulousDir must already end with a path
        ' separator.
        openDialog.InitialDirectory = PopulousDir & "data"

        'File filters for all raw types
        openDialog.Filter = FILTER_RAW

        If openDialog.ShowDialog = DialogResult.OK Then
            Call New frmRawType(openDialog.FileName).ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Serves both Save and Save As. The sender tells them apart.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveAsToolStripMenuItem.Click
        Dim saveDialog As New SaveFileDialog

        'If raw wasn't already loaded or the 'Save as menu has been selected then ask where to save
        If sender.Equals(SaveAsToolStripMenuItem) Or CurrentFile = Nothing Then

            ' A VB String compared with Nothing is also True for an empty string. Because Or
            ' evaluates both sides, either an empty CurrentFile or the Save As item forces the
            ' dialog.
            saveDialog.InitialDirectory = PopulousDir

            'file filters for the save dialog
            saveDialog.Filter = FILTER_RAW

            If CurrentFile = Nothing Then
                ' FileName starts empty, so appending leaves just the default name.
                saveDialog.FileName &= "Untitled Raw File"
            Else
                saveDialog.FileName = CurrentFile
            End If

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' CurrentFile changes only on OK, so later plain Saves reuse this path without
                ' asking.
                CurrentFile = saveDialog.FileName
                Me.Text = FormTitle & " - """ & FileTitle(CurrentFile) & """"
            Else
                ' Cancelling leaves CurrentFile and the title unchanged and writes nothing.
                Exit Sub
            End If
        End If

        ' With a known file and plain Save, this is reached directly with no dialog.
        SaveRaw(CurrentFile)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Windows.Forms.Application.Exit()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Dim saveDialog As New SaveFileDialog

        saveDialog.Filter = FILTER_BITMAP

        If saveDialog.ShowDialog = DialogResult.OK Then SaveBitmap(saveDialog.FileName)
    End Sub

    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        Dim openDialog As New OpenFileDialog

        openDialog.Filter = FILTER_BITMAP

        If openDialog.ShowDialog = DialogResult.OK Then LoadBitmap(openDialog.FileName)
    End Sub

    Private Sub ApplyGraystylePaletteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyGraystylePaletteToolStripMenuItem.Click
        ' Overwrites every entry so that index i maps to gray level i. For example, index 128
        ' becomes (128,128,128).
        For i As Integer = 0 To 255
            Palette(i).Red = CByte(i)
            Palette(i).Green = CByte(i)
            Palette(i).Blue = CByte(i)
        Next
        PaintRAW()
    End Sub


    ''' <summary>
    ''' The three layout items are kept mutually exclusive by clearing the other two checks.
    ''' </summary>
    Private Sub CentreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CentreToolStripMenuItem.Click
        pnlImage.BackgroundImageLayout = ImageLayout.Center
        StrechToolStripMenuItem.Checked = False
        ZoomToolStripMenuItem.Checked = False
    End Sub

    Private Sub StrechToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StrechToolStripMenuItem.Click
        pnlImage.BackgroundImageLayout = ImageLayout.Stretch
        CentreToolStripMenuItem.Checked = False
        ZoomToolStripMenuItem.Checked = False
    End Sub

    Private Sub ZoomToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomToolStripMenuItem.Click
        pnlImage.BackgroundImageLayout = ImageLayout.Zoom
        StrechToolStripMenuItem.Checked = False
        CentreToolStripMenuItem.Checked = False
    End Sub

    Private Sub ShowStatusbarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowStatusbarToolStripMenuItem.Click
        ' Visibility simply mirrors the item's checked state.
        StatusStrip.Visible = ShowStatusbarToolStripMenuItem.Checked
    End Sub


    Private Sub HelpFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpFileToolStripMenuItem.Click
        ' The help file is expected next to the executable.
        Dim helpfile As String = My.Application.Info.DirectoryPath & "\help.chm"

        If My.Computer.FileSystem.FileExists(helpfile) Then
            Dim myprocess As New Process

            With myprocess.StartInfo
                .FileName = helpfile
                .WindowStyle = ProcessWindowStyle.Normal
            End With

            myprocess.Start()
        Else
            MsgBox("Could not find '" & helpfile & "'.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Image is a flat row-major byte array, so Image must hold at least Width*Height bytes. Each
    ''' byte is an index into Palette. FromArgb with three arguments gives fully opaque pixels.
    ''' </summary>
    Sub PaintRAW()
        ' Draw the raw in the image control

        ' Setup
        Dim bmp As New Bitmap(ImgType.Width, ImgType.Height, PixelFormat.Format32bppArgb)
        Dim x As Integer
        Dim y As Integer
        Dim col As Byte

        ' Draw the image
        For y = 0 To bmp.Height - 1
            For x = 0 To bmp.Width - 1
                ' Row-major index: at width 64, pixel (3,2) reads Image(2*64+3) = Image(131).
                col = Image(y * bmp.Width + x)
                bmp.SetPixel(x, y, Color.FromArgb(Palette(col).Red, Palette(col).Green, Palette(col).Blue))
            Next
        Next

        'Paint
        If pnlImage.BackgroundImage IsNot Nothing Then pnlImage.BackgroundImage.Dispose()
        ' The previous background bitmap is disposed just before this assignment, so repeated
        ' repaints do not accumulate undisposed bitmaps.
        pnlImage.BackgroundImage = bmp

    End Sub
End Class
