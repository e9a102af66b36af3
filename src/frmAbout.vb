''' <summary>
''' Shows a box with the program's title and its version number, filling both labels when the form
''' loads; OK simply closes it again.
''' </summary>
Public Class frmAbout

#Region "Load/Close"
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lblTitle.Text = FormTitle
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
#End Region

End Class
