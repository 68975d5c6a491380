' Form1's handlers share file number 1 and the form's fields: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 as the program does: shows it, clicks its buttons and answers the windows that a
''' click opens - a file dialog with a path (none cancels it), a message box with OK.
''' </summary>
Friend Module FormDriver

    Function StartForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A path in a new empty folder.</summary>
    Function NewPath(name As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>Clicks the button and returns the texts of the message boxes that it showed.</summary>
    Function Click(button As Button, Optional filePath As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim owner = button.FindForm()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub() AnswerWindows(owner, filePath, messages)
            timer.Start()
            button.PerformClick()
        End Using
        Return messages
    End Function

    ''' <summary>Clicks Create SCAD File, saves to a new path and returns the script (Nothing if none).</summary>
    Function WriteScad(form As Form1) As String
        Dim scad = NewPath("roof.SCAD")
        Click(form.Button1, scad)
        Return If(File.Exists(scad), File.ReadAllText(scad), Nothing)
    End Function

    Function CountOf(text As String, part As String) As Integer
        Return (text.Length - text.Replace(part, "").Length) \ part.Length
    End Function

    Private Sub AnswerWindows(owner As Form, filePath As String, messages As List(Of String))
        For Each window In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot owner).ToList()
            Dim buttons = window.Controls.OfType(Of Button)()
            Dim text = window.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim answer As Button
            If text IsNot Nothing Then
                answer = buttons.FirstOrDefault(Function(b) b.Text = "OK")
                If answer IsNot Nothing Then messages.Add(CStr(text.GetValue(window)))
            ElseIf filePath Is Nothing Then
                answer = buttons.FirstOrDefault(Function(b) b.Text = "Cancel")
            Else
                Dim fileName = window.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Text.StartsWith("*."))
                If fileName Is Nothing Then Continue For
                fileName.Text = filePath
                answer = buttons.FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open")
            End If
            If answer IsNot Nothing Then answer.PerformClick()
        Next
    End Sub

End Module
