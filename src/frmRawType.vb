''' <summary>
''' Lets the user choose raw image dimensions, either from a table of predefined raw types or as a
''' custom width and height, and then either creates a new raw image or loads an existing file. The
''' constructor fills the list from GetPreRawFromIndex and keeps PList in step with it, so a list
''' index identifies a RawFile. When a file path is given, only types whose Width times Height
''' equals the file's byte length are kept. Selecting an entry stores it in RawTy and copies its
''' fields into the predefined text boxes, which the OK button reads. OK calls NewRaw when Filepath
''' is Nothing; otherwise it calls LoadRaw once the file size matches.
''' </summary>
Public Class frmRawType
    Public Filepath As String
    Dim RawTy As RawFile

#Region "Load/Close"
    ''' <summary>
    ''' Holds the RawFile objects in the same order as the lstPredefined items, so the two must
    ''' always be added together.
    ''' </summary>
    Dim PList As New ArrayList

    Sub New(ByVal Filename As String)

        InitializeComponent()

        Filepath = Filename

        lstPredefined.Items.Clear()

        Dim tmpRaw As RawFile

        Dim i As Integer

        ' With no file to open, every predefined type is offered.
        If Filename = Nothing Then
            For i = 0 To RawCount - 1
                tmpRaw = GetPreRawFromIndex(i)
                PList.Add(tmpRaw)
                Me.lstPredefined.Items.Add(GetPreRawFromIndex(i).Info)
            Next i
        Else
            ' Compared with Width * Height, so a file must hold exactly one byte per pixel; for
            ' example, a 64000-byte file matches a 320 by 200 type.
            Dim len As Integer = My.Computer.FileSystem.GetFileInfo(Filename).Length

            For i = 0 To RawCount - 1
                tmpRaw = GetPreRawFromIndex(i)

                If tmpRaw.Width * tmpRaw.Height = len Then
                    Me.lstPredefined.Items.Add(tmpRaw.Info)
                    PList.Add(tmpRaw)
                End If
            Next i
        End If


        ' Setting SelectedIndex raises SelectedIndexChanged, which fills RawTy and the boxes; if
        ' no type matched, RawTy stays Nothing and the boxes stay empty.
        If Me.lstPredefined.Items.Count > 0 Then
            Me.lstPredefined.SelectedIndex = 0
        End If

    End Sub
#End Region

#Region "Raw Variable Creation"
    Private Sub lstPredefined_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPredefined.SelectedIndexChanged
        ' Depends on PList and the list items sharing the same indices.
        RawTy = PList.Item(lstPredefined.SelectedIndex)
        SelectType(RawTy)
    End Sub

    Private Sub AddPredefinedRaw(ByVal rawf As RawFile)
        Me.lstPredefined.Items.Add(rawf.Info)
    End Sub

    Private Sub SelectType(ByVal rawf As RawFile)
        Me.txtFilename.Text = rawf.File
        Me.txtPalette.Text = rawf.Palette
        Me.txtPWidth.Text = rawf.Width
        Me.txtPHeight.Text = rawf.Height
    End Sub

    ''' <summary>
    ''' The constructor's loops run to RawCount - 1; any index outside 0 to 15 falls back to BG.
    ''' </summary>
    Private Function GetPreRawFromIndex(ByVal index As Integer) As RawFile
        Select Case index
            Case 0 : Return BG
            Case 1 : Return AL0
            Case 2 : Return BIGF0
            Case 3 : Return BL320
            Case 4 : Return CLIFF0
            Case 5 : Return DISP0
            Case 6 : Return FADE0
            Case 7 : Return GHOST0
            Case 8 : Return LOADLOGO
            Case 9 : Return MOONBAK
            Case 10 : Return PRT
            Case 11 : Return SKY0
            Case 12 : Return WATDISP
            Case 13 : Return PLSCV0
            Case 14 : Return PLSFT0
            Case 15 : Return PLSNOISE
            Case Else : Return BG
        End Select
    End Function
#End Region

#Region "Size Controls"
    ''' <summary>
    ''' Only digits and Backspace reach the custom size boxes; setting Handled to True discards
    ''' every other key.
    ''' </summary>
    Private Sub txtSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCWidth.KeyPress, txtCHeight.KeyPress
        If Char.IsNumber(e.KeyChar) = False Then
            If e.KeyChar = ChrW(Keys.Back) Then
                e.Handled = False
            Else
                e.Handled = True
            End If

        End If
    End Sub

    Private Sub txtSize_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCHeight.LostFocus, txtCWidth.LostFocus
        ' An emptied box becomes "0", so the later CInt still gets a number, and OK then rejects
        ' the zero.
        If sender.Text.Length <= 0 Then sender.Text = 0
    End Sub
#End Region

#Region "Type Control"
    Private Sub rdoPredefined_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoPredefined.CheckedChanged
        ' Each radio button enables only its own group of controls.
        grpPredefined.Enabled = rdoPredefined.Checked
    End Sub

    Private Sub rdoCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoCustom.CheckedChanged
        grpCustom.Enabled = rdoCustom.Checked
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Filepath being Nothing means a new image is created rather than a file loaded.
        Select Case Filepath
            Case Nothing
                Dim pWidth As Integer
                Dim pHeight As Integer

                If rdoPredefined.Checked = True Then
                    pWidth = CInt(txtPWidth.Text)
                    pHeight = CInt(txtPHeight.Text)
                Else
                    pWidth = CInt(txtCWidth.Text)
                    pHeight = CInt(txtCHeight.Text)
                End If

                ' A bitmap needs at least one pixel, so the dialog stays open for other dimensions.
                If pWidth < 1 Or pHeight < 1 Then
                    MsgBox("Please give a width and height above 0!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' RawTy is passed even when custom sizes are used, so the last predefined
                ' selection goes along with them.
                NewRaw(pWidth, pHeight, RawTy)

                Me.Close()
            Case Else
                If My.Computer.FileSystem.FileExists(Filepath) Then
                    Dim rawsize As Integer = My.Computer.FileSystem.GetFileInfo(Filepath).Length
                    Dim pWidth As Integer
                    Dim pHeight As Integer

                    ' With no type listed the predefined boxes are empty, and Val makes them 0.
                    If rdoPredefined.Checked = True Then
                        pWidth = Val(txtPWidth.Text)
                        pHeight = Val(txtPHeight.Text)
                    Else
                        pWidth = CInt(txtCWidth.Text)
                        pHeight = CInt(txtCHeight.Text)
                    End If

                    ' For example, 320 by 200 needs exactly 64000 bytes; a mismatch leaves the
                    ' dialog open.
                    If rawsize = pWidth * pHeight Then
                        ' The dialog closes only when LoadRaw returns True.
                        If LoadRaw(Filepath, pWidth, pHeight, RawTy) Then Me.Close()
                    Else
                        MsgBox("The file is an incorrect size for the chosen dimensions!", MsgBoxStyle.Exclamation)
                    End If

                Else
                    MsgBox(String.Format("""{0}"" does not exist!", Filepath), MsgBoxStyle.Exclamation)
                End If
        End Select
    End Sub
#End Region

End Class
