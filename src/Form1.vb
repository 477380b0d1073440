''' <summary>
''' Finds files under a list of chosen folders that match an optional pattern and were created more
''' than a set number of days ago, then either deletes them or only counts and lists them, and can
''' also handle empty subfolders. Button1 and Button3 share one scan path: for each existing listed
''' folder they call CountFiles, which gathers files through CollectFiles and then calls
''' SearchAndDestroy for folders. The loeschen field, set by the button, decides whether anything is
''' removed. The counters, the 100-step round counters and the anhalten stop flag are form fields
''' shared by these methods and reset at the start of each run, and Application.DoEvents keeps the
''' form responsive so Button4 can stop a run. The folder list, pattern, day limit and folder option
''' can be saved to and loaded from a list file plus a companion ".config" file.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Root folder of the current CountFiles call; SearchAndDestroy compares against it so that the
    ''' root itself is never deleted or counted.
    ''' </summary>
    Public ppfad As String = ""
    ''' <summary>
    ''' Number of empty folders deleted, or found in preview, during the current run.
    ''' </summary>
    Public gelord As Integer = 0
    Public dateien As Integer = 0
    ''' <summary>
    ''' rundeO counts folders and rundeA counts files up to 100; at 100 the matching label is raised
    ''' by 100 and the counter reset, so the display refreshes in steps rather than per item.
    ''' </summary>
    Public rundeO As Integer = 0
    Public rundeA As Integer = 0
    ''' <summary>
    ''' True makes the scan delete; False makes it only count and list.
    ''' </summary>
    Public loeschen As Boolean = True
    Public opendatei As String = "x"
    ''' <summary>
    ''' Stop flag: cleared when a run starts and set by Button4, which can run during a scan because
    ''' the loops call Application.DoEvents.
    ''' </summary>
    Public anhalten As Boolean = True

    ''' <summary>
    ''' Delete run: each listed folder that still exists is scanned and cleaned, and folders that no
    ''' longer exist are skipped silently; a message then reports the totals.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim iTage As Integer = NumericUpDown1.Value
        anhalten = False
        dateien = 0
        gelord = 0
        Label_geldat.Text = 0
        Label_gelord.Text = 0
        Me.Cursor = Cursors.WaitCursor
        rundeO = 0
        ' Must be set here because a preview run leaves it False.
        loeschen = True
        For i As Integer = 0 To ListBox1.Items.Count - 1

            If System.IO.Directory.Exists(ListBox1.Items(i).ToString) = True Then
                ' Checked before and after each folder, so a stop click handled during DoEvents
                ' ends the loop without starting the next folder.
                If anhalten = True Then Exit For
                Label8.Text = "Derzeitiges Verzeichnis: " & ListBox1.Items(i).ToString
                Application.DoEvents()
                CountFiles(ListBox1.Items(i).ToString, iTage)
                Label_geldat.Text = dateien
                Label_gelord.Text = gelord
                Application.DoEvents()
                If anhalten = True Then Exit For
            End If
        Next
        Label_geldat.Text = dateien
        Label_gelord.Text = gelord
        Application.DoEvents()
        Label8.Text = ""
        Me.Cursor = Cursors.Default
        MsgBox(Label_geldat.Text & " Dateien und " & Label_gelord.Text & " Ordner wurden gefunden.", MsgBoxStyle.ApplicationModal, "Gefundene Dateien und Ordner:")
    End Sub

    ''' <summary>
    ''' Collects every matching file in the whole tree below path first, then tests each file's age
    ''' against NumericUpDown1.Value, and finally handles empty folders if that option is ticked.
    ''' </summary>
    Private Function CountFiles(ByVal path As String, anz As Integer) As Integer
        Dim ordner As New System.IO.DirectoryInfo(path)
        Dim fordner As System.DateTime = Now

        If System.IO.Directory.Exists(path) = True Then
            Dim searchPattern As String = "*.*"
            ' An empty pattern box means all files.
            If TextBox1.Text.Length > 0 Then
                searchPattern = TextBox1.Text
            End If
            Dim fileInfos As New List(Of System.IO.FileInfo)
            CollectFiles(ordner, searchPattern, fileInfos)
            For Each datei As System.IO.FileInfo In fileInfos

                If anhalten = True Then Exit For
                ' TimeSpan.Days truncates, so with a limit of 30 a file created 31 days and 2
                ' hours ago qualifies (31 > 30), while one created 30 days and 23 hours ago does
                ' not.
                If (fordner - datei.CreationTime).Days > NumericUpDown1.Value Then
                    ' If the delete throws, the counters below are skipped, so a file that can't
                    ' be deleted is not counted.
                    Try
                        If (loeschen = True) Then
                            My.Computer.FileSystem.DeleteFile(datei.FullName)
                        Else
                            Try
                                If CheckBox1.Checked = True Then
                                    ' In preview mode matching paths are listed in the Info window
                                    ' only when CheckBox1 is ticked; a listing error is ignored so
                                    ' counting goes on.
                                    Info.RichTextBox1.AppendText(datei.FullName & vbNewLine)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                        dateien += 1
                        rundeA += 1
                    Catch ex As Exception
                    End Try
                    ' After 250 files the label shows 200 until the exact count is written once
                    ' the loop ends.
                    If rundeA = 100 Then
                        Label_geldat.Text = 100 + CInt(Label_geldat.Text)
                        Application.DoEvents()
                        rundeA = 0
                    End If
                End If
            Next

            ' Set before SearchAndDestroy so that it can recognise and keep the root.
            ppfad = path
            Label_geldat.Text = dateien
            Label_gelord.Text = gelord
            Application.DoEvents()
            If CheckBox_ordner.Checked = True Then SearchAndDestroy(path)
        End If
    End Function

    ' Adds the files of ordner and of every subfolder below it that match searchPattern. A folder
    ' that can't be read is skipped with everything below it, and the run goes on.
    Private Sub CollectFiles(ByVal ordner As System.IO.DirectoryInfo, ByVal searchPattern As String, ByVal fileInfos As List(Of System.IO.FileInfo))
        Try
            fileInfos.AddRange(ordner.GetFiles(searchPattern))
            For Each unterordner As System.IO.DirectoryInfo In ordner.GetDirectories()
                CollectFiles(unterordner, searchPattern, fileInfos)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Post-order walk: subfolders are handled first, so a folder left empty once its empty
    ''' children are removed can be removed in the same pass. In preview mode nothing is removed, so
    ''' a parent that holds only empty subfolders is not counted.
    ''' </summary>
    Private Sub SearchAndDestroy(Pfad As String)
        For Each folder As String In System.IO.Directory.GetDirectories(Pfad)
            If anhalten = True Then Exit Sub
            Try
                SearchAndDestroy(folder)
            Catch ex As Exception
            End Try
        Next
        ' A folder qualifies only if it holds no files and no subfolders at all, whatever the
        ' search pattern or file age.
        If System.IO.Directory.GetFiles(Pfad).Length = 0 And System.IO.Directory.GetDirectories(Pfad).Length = 0 Then
            If anhalten = True Then Exit Sub
            If Not ppfad = Pfad Then
                Try
                    If (loeschen = True) Then System.IO.Directory.Delete(Pfad)
                    If CheckBox1.Checked = True Then Info.RichTextBox1.AppendText(vbNewLine & "lösche Ordner: " & Pfad & vbNewLine)
                    gelord += 1
                    rundeO += 1
                Catch ex As Exception
                End Try
                ' Same 100-step label refresh as for files; the exact count is written at the end
                ' of each call.
                If rundeO = 100 Then
                    Label_gelord.Text = 100 + CInt(Label_gelord.Text)
                    rundeO = 0
                    Application.DoEvents()
                End If
            End If
        End If
        Label_gelord.Text = gelord
    End Sub

    ''' <summary>
    ''' Adds a folder chosen in the dialog to the list, then drops any blank entries.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fdia As New FolderBrowserDialog
        fdia.Description = "Zielordner auswählen..."
        Try
            fdia.RootFolder = Environment.SpecialFolder.Desktop
        Catch ex As Exception
        End Try
        If fdia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim siFolder = fdia.SelectedPath
            ' Paths of three characters or fewer, such as a drive root like "C:\", are not added.
            If siFolder.Length > 3 Then
                ListBox1.Items.Add(siFolder)
            End If
            ' Runs backwards so that removing an entry does not shift entries still to be checked.
            For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1
                Try
                    If ListBox1.Items(i).ToString = "" Then ListBox1.Items.Remove(ListBox1.Items(i))
                Catch ex As Exception
                End Try
            Next
            ListBox1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected folder, then rewrites the loaded list file so it matches, and writes
    ''' conf.txt next to the executable.
    ''' </summary>
    Private Sub EintragLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EintragLöschenToolStripMenuItem.Click
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        Try
            Dim writer As System.IO.StreamWriter
            ' Rewrites the currently loaded list file so it matches the list box after removal.
            ' "x" means that no list file has been loaded or saved yet.
            If opendatei = "x" Then Exit Try
            writer = My.Computer.FileSystem.OpenTextFileWriter(opendatei, False)
            For i As Integer = 0 To ListBox1.Items.Count - 1
                writer.WriteLine(ListBox1.Items(i).ToString)
            Next
            writer.Close()
        Catch ex As Exception
        End Try
        Try
            Dim writer As System.IO.StreamWriter
            ' conf.txt receives the day value once for each remaining list entry.
            writer = My.Computer.FileSystem.OpenTextFileWriter(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\conf.txt", False)
            For i As Integer = 0 To ListBox1.Items.Count - 1
                writer.WriteLine(NumericUpDown1.Value.ToString)
            Next
            writer.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Preview run: the same scan as Button1 with loeschen False; if CheckBox1 is ticked, the Info
    ''' window is shown and cleared first so the matching paths can be listed there.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim iTage As Integer = NumericUpDown1.Value
        anhalten = False
        dateien = 0
        gelord = 0
        rundeO = 0
        Label_geldat.Text = 0
        Label_gelord.Text = 0
        If CheckBox1.Checked = True Then
            Info.Show()
            Info.RichTextBox1.Clear()
        End If
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        loeschen = False
        For i As Integer = 0 To ListBox1.Items.Count - 1
            If System.IO.Directory.Exists(ListBox1.Items(i).ToString) = True Then
                Label8.Text = "Derzeitiges Verzeichnis: " & ListBox1.Items(i).ToString
                Application.DoEvents()
                CountFiles(ListBox1.Items(i).ToString, iTage)
                Label_geldat.Text = dateien
                Label_gelord.Text = gelord
                Application.DoEvents()
                If anhalten = True Then Exit For
            End If
        Next
        Label8.Text = ""
        Me.Cursor = Cursors.Default
        MsgBox(Label_geldat.Text & " Dateien und " & Label_gelord.Text & " Ordner wurden gefunden.", MsgBoxStyle.ApplicationModal, "Gefundene Dateien und Ordner:")
    End Sub

    ''' <summary>
    ''' Loads a list file and its companion file of the same name plus ".config", which must hold
    ''' the day count, the search pattern and the folder option state, in that order.
    ''' </summary>
    Private Sub ConfigLadenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigLadenToolStripMenuItem.Click
        Dim myStream As IO.Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(Application.ExecutablePath)
        openFileDialog1.Filter = "Config files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    opendatei = openFileDialog1.FileName
                    Me.Text = "Suchen und löschen spezieller Dateien   -->    " & opendatei
                    Dim days As Integer = 999999
                    Dim array As String() = IO.File.ReadAllLines(opendatei & ".config")
                    days = array(0)
                    TextBox1.Text = array(1)
                    ' Only "checked", in any letter case, ticks the box; the saver writes
                    ' "Checked" or "Unchecked".
                    If array(2).ToLower = "checked" Then CheckBox_ordner.Checked = True Else CheckBox_ordner.Checked = False
                    NumericUpDown1.Value = days
                    ListBox1.Items.Clear()
                    Dim array2 As String() = IO.File.ReadAllLines(opendatei)
                    For i As Integer = 0 To array2.Count() - 1
                        ' Lines of three characters or fewer are skipped, which drops the blank
                        ' first line that saving writes: saving "D:\a" and "D:\b" gives the lines
                        ' "", "D:\a" and "D:\b", and loading keeps two entries.
                        If array2(i).Length > 3 Then
                            ListBox1.Items.Add(array2(i))
                        End If
                    Next
                End If
            Catch Ex As Exception
                ' Reached on any read failure, for example a missing ".config" file, fewer than
                ' three lines, or a day value that is not a number or is outside the control's
                ' range.
                MessageBox.Show("Fehler beim Lesen der Konfigurationsdatei. : " & Ex.Message, "Dies ist keine gültige Konfigurationsdatei!")
                Me.Text = "Suchen und löschen spezieller Dateien"
            Finally
                If myStream IsNot Nothing Then
                    myStream.Close()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the folder list to the chosen file and the settings to that name plus ".config"; each
    ''' part has its own error message, so one can succeed while the other fails.
    ''' </summary>
    Private Sub ConfigSpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigSpeichernToolStripMenuItem.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Config files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Creates or empties the chosen file before it is written.
            saveFileDialog1.OpenFile().Close()
            opendatei = saveFileDialog1.FileName
            If opendatei IsNot Nothing Then
                Dim ganze As String
                Try
                    ganze = ""
                    For Each element As String In ListBox1.Items
                        ' Each entry is preceded by a newline, so the file starts with an empty
                        ' line.
                        ganze = ganze & vbNewLine & element
                    Next
                    System.IO.File.WriteAllText(opendatei, ganze)
                Catch ex As Exception
                    MessageBox.Show("Fehler beim Schreiben der Konfigurationsdatei. : " & ex.Message, "Die Konfiguration wurde nicht gespeichert!")
                End Try
                Try
                    Dim st As String() = {NumericUpDown1.Value.ToString, TextBox1.Text, CheckBox_ordner.CheckState.ToString}
                    System.IO.File.WriteAllLines(opendatei & ".config", st)
                Catch ex As Exception
                    MessageBox.Show("Fehler beim Schreiben der Konfigurationsdatei. : " & ex.Message, "Die Konfiguration wurde nicht gespeichert!")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only sets the flag; a running scan stops at its next check, which it reaches after a
    ''' DoEvents call.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        anhalten = True
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        Information.Show()
    End Sub
End Class
