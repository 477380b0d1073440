Imports Del_Temp

' Each test drives a shown Form1 through its buttons and menus, on folders made below the home
' folder (the folder dialog starts there) and removed again.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder below the home folder, because Ui.Folder walks the
    ''' folder dialog down from Personal; the Guid keeps instances and runs apart.
    ''' </summary>
    ReadOnly work As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "DelTemp-Test-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Made anew with each test instance, so every test starts from an untouched main window with
    ''' its default settings.
    ''' </summary>
    ReadOnly form As New Form1

    Sub New()
        Directory.CreateDirectory(work)
        ' Shown before any click, so the tests act on a visible window the way a user would.
        form.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' Copies the open forms first, because closing a form removes it from OpenForms while the
        ' loop runs; this also closes details and about windows a test left open.
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        ' Deletes the whole tree, including whatever a test kept or could not delete.
        Directory.Delete(work, True)
    End Sub

    ' A file below work whose creation time lies days and one hour back.
    Function Make(name As String, Optional days As Integer = 0) As String
        Dim file = Path.Combine(work, name)
        ' Creates any subfolder named in the path, such as eins/sub, so a test can place a file in
        ' one call.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "x")
        ' The extra hour pushes an age past whole days: with NumericUpDown1 at 2, a file made with
        ' days 2 is kept while one with days 3 is deleted, and days 0 gives a file an hour old.
        IO.File.SetLastWriteTime(file, Now.AddDays(-days).AddHours(-1))
        Return file
    End Function

    Function Dir(name As String) As String
        ' Returns the full path and creates any missing parents; for an existing folder it just
        ' returns the path.
        Return Directory.CreateDirectory(Path.Combine(work, name)).FullName
    End Function

    Sub AddFolder(folder As String)
        ' Button2 opens the folder dialog, and Ui.Folder steps down to folder and presses OK.
        Answering(Sub() form.Button2.PerformClick(), Ui.Folder(folder))
    End Sub

    ' Its icon comes from Form1.resx: without it, InitializeComponent fails and no window opens.
    <Fact>
    Sub Start_opens_the_main_window_with_icon_and_captions()
        Dim main As Form1 = Nothing
        Dim title As String = "", captions As String = "", shrunk As Boolean
        ' The timer's Tick runs while the entry point's window is open, so the title and captions
        ' are read and the window closed from inside it.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Skips the test's own Form1, which is also open and visible.
                                   main = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f IsNot form AndAlso f.Visible)
                                   If main Is Nothing Then Return
                                   timer.Stop()
                                   title = main.Text
                                   For Each button In {main.Button2, main.Button1, main.Button3}
                                       captions &= button.Text & "|"
                                       ' Once any of the three buttons is under 23 pixels high,
                                       ' shrunk stays True.
                                       shrunk = shrunk OrElse button.Height < 23
                                   Next
                                   main.Close()
                               End Sub
        timer.Start()
        ' Runs the program's entry method with an empty argument array, as a plain start would.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        timer.Dispose()
        Assert.Equal("Suchen und löschen spezieller Dateien", title)
        Assert.Equal("Ordner hinzufügen|Jetzt löschen!|Nur auflisten!|", captions)
        Assert.False(shrunk, "a button is lower than the 23 pixels its caption is laid out for")
    End Sub

    <Fact>
    Sub Ordner_hinzufuegen_adds_each_chosen_folder_and_nothing_when_cancelled()
        Dim folders = {Dir("eins"), Dir("zwei"), Dir("drei")}
        AddFolder(folders(0))
        ' The dialog of this click gets no answer, so Answering closes it as a cancel, and the
        ' list must still hold exactly the three chosen folders in order.
        Answering(Sub() form.Button2.PerformClick())
        AddFolder(folders(1))
        AddFolder(folders(2))
        Assert.Equal(folders, form.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub Eintrag_loeschen_removes_the_entry_from_the_list_and_its_file_and_writes_conf_txt()
        Dim list = Make("liste.txt")
        ' Starts with a line break before the folders, the layout that Config speichern writes, as
        ' a later test checks.
        IO.File.WriteAllText(list, vbNewLine & "/tmp/eins" & vbNewLine & "/tmp/zwei")
        ' The settings file beside the list holds days, pattern and the folder box state, one per
        ' line.
        IO.File.WriteAllLines(list & ".config", {"2", "*.*", "Checked"})
        Dim conf = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "conf.txt")
        ' Removed first, so the assertion below proves that deleting the entry wrote the file
        ' again.
        IO.File.Delete(conf)
        Answering(Sub() form.ConfigLadenToolStripMenuItem.PerformClick(), FileName(list))
        form.ListBox1.SelectedIndex = 0
        form.EintragLöschenToolStripMenuItem.PerformClick()
        Assert.Equal({"/tmp/zwei"}, form.ListBox1.Items.Cast(Of String)())
        ' The list file is rewritten with only the remaining entry and no leading empty line.
        Assert.Equal({"/tmp/zwei"}, IO.File.ReadAllLines(list))
        Assert.True(IO.File.Exists(conf))
        IO.File.Delete(conf)
    End Sub

    <Fact>
    Sub Jetzt_loeschen_deletes_old_files_and_empty_subfolders_but_keeps_the_listed_folder()
        Dim eins = Dir("eins"), zwei = Dir("zwei")
        Make("eins/alt.tmp", 5)
        Make("eins/sub/alt.log", 5)
        Dir("eins/leer")
        Dim neu = Make("zwei/neu.txt")
        ' A subfolder that can't be read, not even by root: a link to the mapped files of process 1.
        Dim gesperrt = Path.Combine(eins, "gesperrt")
        ' Needs a Unix system with /proc; the assertion after it confirms that the link really
        ' can't be read before the test depends on it.
        Process.Start("ln", "-s /proc/1/map_files " & gesperrt).WaitForExit()
        Assert.Throws(Of UnauthorizedAccessException)(Function() Directory.GetFiles(gesperrt))
        AddFolder(eins)
        AddFolder(zwei)
        ' The only modal window is one message box with the found-files caption, confirmed with
        ' OK.
        Assert.Equal({"Gefundene Dateien und Ordner:"}, Answering(Sub() form.Button1.PerformClick(), Ok))
        Assert.True(Directory.Exists(eins))
        ' Old files, sub once emptied, and leer are gone, and only the unreadable link remains, so
        ' the delete goes on past a folder it can't read.
        Assert.Equal({gesperrt}, Directory.GetFileSystemEntries(eins))
        Assert.True(IO.File.Exists(neu))
        ' Two files (alt.tmp, alt.log) and two folders (sub, leer); neu.txt is one hour old and
        ' stays.
        Assert.Equal("2", form.Label_geldat.Text)
        Assert.Equal("2", form.Label_gelord.Text)
    End Sub

    <Fact>
    Sub Nur_auflisten_lists_old_files_and_empty_folders_in_the_details_window_and_deletes_nothing()
        Dim files = {Make("eins/alt.tmp", 5), Make("eins/neu.tmp"), Make("zwei/alt.log", 5), Make("zwei/neu.log")}
        Dim leer = {Dir("eins/leer"), Dir("zwei/leer")}
        AddFolder(Dir("eins"))
        AddFolder(Dir("zwei"))
        ' Set before the click; with it on, the test expects the details window to be open
        ' afterwards.
        form.CheckBox1.Checked = True
        Assert.Equal({"Gefundene Dateien und Ordner:"}, Answering(Sub() form.Button3.PerformClick(), Ok))
        Dim details = Application.OpenForms.OfType(Of Info)().Single()
        Assert.True(details.Visible)
        Dim lines = details.RichTextBox1.Lines
        ' Only the two five-day-old files show up as path lines; the one-hour-old ones don't.
        Assert.Equal({files(0), files(2)}, lines.Where(Function(l) l.StartsWith(work)))
        Assert.Equal(leer.Select(Function(f) "lösche Ordner: " & f), lines.Where(Function(l) l.StartsWith("lösche Ordner: ")))
        ' Listing deletes nothing: every file and folder still exists.
        Assert.All(files.Concat(leer), Sub(f) Assert.True(IO.File.Exists(f) OrElse Directory.Exists(f)))
        Assert.Equal("2", form.Label_geldat.Text)
        Assert.Equal("2", form.Label_gelord.Text)
    End Sub

    <Fact>
    Sub The_red_X_stops_a_running_delete()
        Dim alt = {Make("eins/alt.tmp", 5), Make("zwei/alt.tmp", 5)}
        AddFolder(Dir("eins"))
        AddFolder(Dir("zwei"))
        ' The user clicks the X as soon as the first folder is shown as the current one.
        AddHandler form.Label8.TextChanged, Sub() If form.Label8.Text <> "" Then form.Button4.PerformClick()
        Answering(Sub() form.Button1.PerformClick(), Ok)
        Assert.All(alt, Sub(f) Assert.True(IO.File.Exists(f)))
        ' Both old files remain and the count stays 0, so the stop takes effect before any file of
        ' the first folder is deleted.
        Assert.Equal("0", form.Label_geldat.Text)
    End Sub

    <Fact>
    Sub Config_speichern_writes_list_and_settings_that_Config_laden_reads_back()
        Dim eins = Dir("eins")
        Dim list = Path.Combine(work, "liste.txt")
        AddFolder(eins)
        form.NumericUpDown1.Value = 7
        form.TextBox1.Text = "*.log"
        form.CheckBox_ordner.Checked = False
        Answering(Sub() form.ConfigSpeichernToolStripMenuItem.PerformClick(), FileName(list))
        ' One line break comes before each folder, so a single folder gives a leading empty line.
        Assert.Equal(vbNewLine & eins, IO.File.ReadAllText(list))
        ' The box state is stored as its CheckState name, not as True or False.
        Assert.Equal({"7", "*.log", "Unchecked"}, IO.File.ReadAllLines(list & ".config"))

        Using loaded As New Form1
            loaded.Show()
            Answering(Sub() loaded.ConfigLadenToolStripMenuItem.PerformClick(), FileName(list))
            Assert.Equal(7, loaded.NumericUpDown1.Value)
            Assert.Equal("*.log", loaded.TextBox1.Text)
            Assert.False(loaded.CheckBox_ordner.Checked)
            Assert.Equal({eins}, loaded.ListBox1.Items.Cast(Of String)())
            ' After loading, the window title ends with the path of the loaded list.
            Assert.EndsWith(list, loaded.Text)
        End Using
    End Sub

    <Fact>
    Sub Config_laden_without_its_config_file_shows_the_error_and_keeps_the_list()
        Dim eins = Dir("eins")
        Dim list = Make("liste.txt")
        IO.File.WriteAllText(list, vbNewLine & "/tmp/zwei")
        AddFolder(eins)
        ' The second answer confirms the error box, so the last caption is that box's text.
        Dim captions = Answering(Sub() form.ConfigLadenToolStripMenuItem.PerformClick(), FileName(list), Ok)
        Assert.Equal("Dies ist keine gültige Konfigurationsdatei!", captions.Last())
        ' Nothing of the list file is merged in: the list and the title stay as they were before
        ' the load.
        Assert.Equal({eins}, form.ListBox1.Items.Cast(Of String)())
        Assert.Equal("Suchen und löschen spezieller Dateien", form.Text)
    End Sub

    <Fact>
    Sub Jetzt_loeschen_keeps_files_of_exactly_the_set_days_other_patterns_and_with_the_box_off_empty_folders()
        Dim folder = Dir("eins")
        Dim genau = Make("eins/genau.tmp", 2), aelter = Make("eins/aelter.tmp", 3), muster = Make("eins/alt.log", 5)
        Dim leer = Dir("eins/leer")
        AddFolder(folder)
        form.NumericUpDown1.Value = 2
        form.TextBox1.Text = "*.tmp"
        ' With the folder box off, the empty leer folder must survive.
        form.CheckBox_ordner.Checked = False
        Answering(Sub() form.Button1.PerformClick(), Ok)
        Assert.True(IO.File.Exists(genau))
        Assert.False(IO.File.Exists(aelter))
        ' alt.log doesn't match *.tmp, so it stays even though it is old.
        Assert.True(IO.File.Exists(muster))
        Assert.True(Directory.Exists(leer))
    End Sub

    <Fact>
    Sub The_Info_menu_opens_the_about_window_with_name_and_version()
        form.InfoToolStripMenuItem.PerformClick()
        Dim about = Application.OpenForms.OfType(Of Information)().Single()
        Assert.True(about.Visible)
        Assert.Contains("DelTemp", about.Label1.Text)
        ' Label1 must contain the same version text that Information_Load writes after Version.
        Assert.Contains(GetType(Form1).Assembly.GetName().Version.ToString(), about.Label1.Text)
    End Sub
End Class
