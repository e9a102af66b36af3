<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRawType
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstPredefined = New System.Windows.Forms.ListBox()
        Me.rdoPredefined = New System.Windows.Forms.RadioButton()
        Me.rdoCustom = New System.Windows.Forms.RadioButton()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.lblPalette = New System.Windows.Forms.Label()
        Me.lblPWidth = New System.Windows.Forms.Label()
        Me.lblPHeight = New System.Windows.Forms.Label()
        Me.txtFilename = New System.Windows.Forms.TextBox()
        Me.txtPalette = New System.Windows.Forms.TextBox()
        Me.txtPWidth = New System.Windows.Forms.TextBox()
        Me.txtPHeight = New System.Windows.Forms.TextBox()
        Me.grpPredefined = New System.Windows.Forms.GroupBox()
        Me.grpCustom = New System.Windows.Forms.GroupBox()
        Me.txtCHeight = New System.Windows.Forms.TextBox()
        Me.txtCWidth = New System.Windows.Forms.TextBox()
        Me.lblCHeight = New System.Windows.Forms.Label()
        Me.lblCWidth = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpPredefined.SuspendLayout()
        Me.grpCustom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstPredefined
        '
        Me.lstPredefined.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPredefined.FormattingEnabled = True
        Me.lstPredefined.Location = New System.Drawing.Point(6, 19)
        Me.lstPredefined.Name = "lstPredefined"
        Me.lstPredefined.Size = New System.Drawing.Size(206, 108)
        Me.lstPredefined.TabIndex = 0
        '
        'rdoPredefined
        '
        Me.rdoPredefined.AutoSize = True
        Me.rdoPredefined.Checked = True
        Me.rdoPredefined.Location = New System.Drawing.Point(15, 5)
        Me.rdoPredefined.Name = "rdoPredefined"
        Me.rdoPredefined.Size = New System.Drawing.Size(76, 17)
        Me.rdoPredefined.TabIndex = 1
        Me.rdoPredefined.TabStop = True
        Me.rdoPredefined.Text = "Predefined"
        Me.rdoPredefined.UseVisualStyleBackColor = True
        '
        'rdoCustom
        '
        Me.rdoCustom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoCustom.AutoSize = True
        Me.rdoCustom.Location = New System.Drawing.Point(240, 5)
        Me.rdoCustom.Name = "rdoCustom"
        Me.rdoCustom.Size = New System.Drawing.Size(60, 17)
        Me.rdoCustom.TabIndex = 2
        Me.rdoCustom.Text = "Custom"
        Me.rdoCustom.UseVisualStyleBackColor = True
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(3, 130)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(52, 13)
        Me.lblFilename.TabIndex = 3
        Me.lblFilename.Text = "Filename:"
        '
        'lblPalette
        '
        Me.lblPalette.AutoSize = True
        Me.lblPalette.Location = New System.Drawing.Point(3, 169)
        Me.lblPalette.Name = "lblPalette"
        Me.lblPalette.Size = New System.Drawing.Size(43, 13)
        Me.lblPalette.TabIndex = 4
        Me.lblPalette.Text = "Palette:"
        '
        'lblPWidth
        '
        Me.lblPWidth.AutoSize = True
        Me.lblPWidth.Location = New System.Drawing.Point(3, 208)
        Me.lblPWidth.Name = "lblPWidth"
        Me.lblPWidth.Size = New System.Drawing.Size(38, 13)
        Me.lblPWidth.TabIndex = 5
        Me.lblPWidth.Text = "Width:"
        '
        'lblPHeight
        '
        Me.lblPHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPHeight.AutoSize = True
        Me.lblPHeight.Location = New System.Drawing.Point(171, 208)
        Me.lblPHeight.Name = "lblPHeight"
        Me.lblPHeight.Size = New System.Drawing.Size(41, 13)
        Me.lblPHeight.TabIndex = 6
        Me.lblPHeight.Text = "Height:"
        '
        'txtFilename
        '
        Me.txtFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilename.Location = New System.Drawing.Point(6, 146)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.ReadOnly = True
        Me.txtFilename.Size = New System.Drawing.Size(206, 20)
        Me.txtFilename.TabIndex = 7
        '
        'txtPalette
        '
        Me.txtPalette.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPalette.Location = New System.Drawing.Point(6, 185)
        Me.txtPalette.Name = "txtPalette"
        Me.txtPalette.ReadOnly = True
        Me.txtPalette.Size = New System.Drawing.Size(206, 20)
        Me.txtPalette.TabIndex = 8
        '
        'txtPWidth
        '
        Me.txtPWidth.Location = New System.Drawing.Point(6, 224)
        Me.txtPWidth.Name = "txtPWidth"
        Me.txtPWidth.ReadOnly = True
        Me.txtPWidth.Size = New System.Drawing.Size(57, 20)
        Me.txtPWidth.TabIndex = 9
        '
        'txtPHeight
        '
        Me.txtPHeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPHeight.Location = New System.Drawing.Point(155, 224)
        Me.txtPHeight.Name = "txtPHeight"
        Me.txtPHeight.ReadOnly = True
        Me.txtPHeight.Size = New System.Drawing.Size(57, 20)
        Me.txtPHeight.TabIndex = 10
        '
        'grpPredefined
        '
        Me.grpPredefined.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPredefined.Controls.Add(Me.lstPredefined)
        Me.grpPredefined.Controls.Add(Me.txtPHeight)
        Me.grpPredefined.Controls.Add(Me.lblFilename)
        Me.grpPredefined.Controls.Add(Me.txtPWidth)
        Me.grpPredefined.Controls.Add(Me.lblPalette)
        Me.grpPredefined.Controls.Add(Me.txtPalette)
        Me.grpPredefined.Controls.Add(Me.lblPWidth)
        Me.grpPredefined.Controls.Add(Me.txtFilename)
        Me.grpPredefined.Controls.Add(Me.lblPHeight)
        Me.grpPredefined.Location = New System.Drawing.Point(5, 7)
        Me.grpPredefined.Name = "grpPredefined"
        Me.grpPredefined.Size = New System.Drawing.Size(219, 252)
        Me.grpPredefined.TabIndex = 11
        Me.grpPredefined.TabStop = False
        Me.grpPredefined.Text = " "
        '
        'grpCustom
        '
        Me.grpCustom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCustom.Controls.Add(Me.txtCHeight)
        Me.grpCustom.Controls.Add(Me.txtCWidth)
        Me.grpCustom.Controls.Add(Me.lblCHeight)
        Me.grpCustom.Controls.Add(Me.lblCWidth)
        Me.grpCustom.Enabled = False
        Me.grpCustom.Location = New System.Drawing.Point(230, 7)
        Me.grpCustom.Name = "grpCustom"
        Me.grpCustom.Size = New System.Drawing.Size(104, 252)
        Me.grpCustom.TabIndex = 12
        Me.grpCustom.TabStop = False
        Me.grpCustom.Text = " "
        '
        'txtCHeight
        '
        Me.txtCHeight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCHeight.Location = New System.Drawing.Point(6, 74)
        Me.txtCHeight.MaxLength = 4
        Me.txtCHeight.Name = "txtCHeight"
        Me.txtCHeight.Size = New System.Drawing.Size(92, 20)
        Me.txtCHeight.TabIndex = 14
        Me.txtCHeight.Text = "0"
        '
        'txtCWidth
        '
        Me.txtCWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCWidth.Location = New System.Drawing.Point(6, 35)
        Me.txtCWidth.MaxLength = 4
        Me.txtCWidth.Name = "txtCWidth"
        Me.txtCWidth.Size = New System.Drawing.Size(92, 20)
        Me.txtCWidth.TabIndex = 13
        Me.txtCWidth.Text = "0"
        '
        'lblCHeight
        '
        Me.lblCHeight.AutoSize = True
        Me.lblCHeight.Location = New System.Drawing.Point(3, 58)
        Me.lblCHeight.Name = "lblCHeight"
        Me.lblCHeight.Size = New System.Drawing.Size(41, 13)
        Me.lblCHeight.TabIndex = 12
        Me.lblCHeight.Text = "Height:"
        '
        'lblCWidth
        '
        Me.lblCWidth.AutoSize = True
        Me.lblCWidth.Location = New System.Drawing.Point(3, 19)
        Me.lblCWidth.Name = "lblCWidth"
        Me.lblCWidth.Size = New System.Drawing.Size(38, 13)
        Me.lblCWidth.TabIndex = 11
        Me.lblCWidth.Text = "Width:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(257, 265)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(77, 25)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(174, 265)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(77, 25)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmRawType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rdoCustom)
        Me.Controls.Add(Me.rdoPredefined)
        Me.Controls.Add(Me.grpPredefined)
        Me.Controls.Add(Me.grpCustom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmRawType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select RAW Type"
        Me.grpPredefined.ResumeLayout(False)
        Me.grpPredefined.PerformLayout()
        Me.grpCustom.ResumeLayout(False)
        Me.grpCustom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstPredefined As System.Windows.Forms.ListBox
    Friend WithEvents rdoPredefined As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustom As System.Windows.Forms.RadioButton
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents lblPalette As System.Windows.Forms.Label
    Friend WithEvents lblPWidth As System.Windows.Forms.Label
    Friend WithEvents lblPHeight As System.Windows.Forms.Label
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents txtPalette As System.Windows.Forms.TextBox
    Friend WithEvents txtPWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtPHeight As System.Windows.Forms.TextBox
    Friend WithEvents grpPredefined As System.Windows.Forms.GroupBox
    Friend WithEvents grpCustom As System.Windows.Forms.GroupBox
    Friend WithEvents txtCHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtCWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblCHeight As System.Windows.Forms.Label
    Friend WithEvents lblCWidth As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
