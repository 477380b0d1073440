' Answers, as a user would, the modal windows (message boxes, file and folder dialogs) that open
' while a click runs.
Friend Module Ui

    ' Runs click; the n-th modal window that opens gets the n-th answer (one beyond them is closed).
    ' Returns the captions of the windows in the order they opened.
    Function Answering(click As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim captions As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not answered.Contains(f))
                                   If dialog Is Nothing Then Return
                                   answered.Add(dialog)
                                   captions.Add(dialog.Text)
                                   If captions.Count <= answers.Length Then answers(captions.Count - 1)(dialog) Else dialog.Close()
                               End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        Return captions
    End Function

    ReadOnly Property Ok As Action(Of Form) = Sub(dialog) Press(dialog, "OK")

    ' A file dialog: types the full path as the file name and confirms.
    Function FileName(path As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Press(dialog, "Open", "Save")
               End Sub
    End Function

    ' The folder dialog: opens Desktop, Personal and then each folder of path below the home folder, selects the last and confirms.
    Function Folder(path As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim tree = dialog.Controls.OfType(Of TreeView).First()
                   Dim node = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                   Dim home = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                   For Each name In path.Substring(home.Length).Split({IO.Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = name)
                   Next
                   tree.SelectedNode = node
                   Press(dialog, "OK")
               End Sub
    End Function

    Private Sub Press(dialog As Form, ParamArray texts As String())
        dialog.Controls.OfType(Of Button).First(Function(b) texts.Contains(b.Text)).PerformClick()
    End Sub
End Module
