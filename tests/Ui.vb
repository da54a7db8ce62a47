' Drives Form1 as a user does: finds its controls by name, clicks them, and answers the windows
' a click opens. Under Mono, MsgBox and the file dialogs are forms in Application.OpenForms, so a
' timer started before the click can read them and press one of their buttons.
Module Ui
    Public Function ShowForm() As VideoSub.Form1
        Dim form As New VideoSub.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    Public Sub Click(form As Form, button As String)
        Find(Of Button)(form, button).PerformClick()
    End Sub

    Public Sub ClickMenu(form As Form, menu As String, item As String)
        CType(form.MainMenuStrip.Items(menu), ToolStripMenuItem).DropDownItems(item).PerformClick()
    End Sub

    ' Runs click and answers the first window it opens by pressing the button captioned button,
    ' after typing fileName into a file dialog's "File name:" box. Returns what the window showed:
    ' a message box's text, or a file dialog's type and offered name as "type|name"; Nothing when
    ' no window opened.
    Public Function Answer(click As Action, button As String, Optional fileName As String = Nothing) As String
        Dim shown As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) TypeOf f IsNot VideoSub.Form1)
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim controls = dialog.Controls.Cast(Of Control).ToList()
                Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If message IsNot Nothing Then
                    shown = CStr(message.GetValue(dialog))
                Else
                    Dim label = controls.First(Function(c) c.Text = "File name:")
                    Dim boxes = controls.Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - label.Top)).ToList()
                    shown = boxes(1).Text.Trim() & "|" & boxes(0).Text
                    If fileName IsNot Nothing Then boxes(0).Text = fileName
                End If
                CType(controls.First(Function(c) TypeOf c Is Button AndAlso c.Text = button), Button).PerformClick()
            End Sub
        timer.Start()
        click()
        timer.Stop()
        Return shown
    End Function
End Module
