Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that a step of the program opens, in the order they open, and
''' keeps each one's message (a message box's text, otherwise the window's title).
''' </summary>
Module Dialogs
    Public Shown As New List(Of String)

    Sub Answer(ByVal action As Action, ByVal ParamArray replies() As Action(Of Form))
        Dim seen As New List(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        Dim giveUp As Date = Now.AddSeconds(5)
        Shown.Clear()
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal AndAlso Now > giveUp Then
                                           ' Whatever is still open by then is closed, so that nothing waits.
                                           f.Close()
                                       ElseIf f.Modal AndAlso Not seen.Contains(f) Then
                                           ' A dialog that the test did not expect is closed as well.
                                           Dim reply As Action(Of Form) = If(seen.Count < replies.Length, replies(seen.Count), Sub(x) x.Close())
                                           seen.Add(f)
                                           Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           Shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                           ' Posted, so that a dialog the reply opens is seen by a later tick.
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 reply(f)
                                                             Catch ex As Exception
                                                                 Shown.Add(ex.Message)
                                                                 f.Close()
                                                             End Try
                                                         End Sub)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>Clicks the button with this text.</summary>
    Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) FindButton(f, text).PerformClick()
    End Function

    ''' <summary>Types a path into a file dialog and accepts it.</summary>
    Function FileName(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                   Next
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return c
            Dim inner As Button = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
