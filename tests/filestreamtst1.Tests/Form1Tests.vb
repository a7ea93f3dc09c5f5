''' <summary>
''' The jobs of Form1, driven as a user drives them. One class, so that no two forms run at once
''' and the working folder that LoadCfgFile reads is not changed under another test.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own random folder and its
    ''' own form.
    ''' </summary>
    Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Dim f As New filestreamtst1.Form1

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' The tests expect a file name to be read as month, day and two-digit year, so 031524
        ' gives 2024-03-15; the last line starts with a prefix that no checkbox selects.
        File.WriteAllText(Path.Combine(dir, "031524.log"), "++ alice" & vbCrLf & "D- alice file.zip" & vbCrLf & "U+ alice up.zip" & vbCrLf & "X- alice door" & vbCrLf & "@@ other" & vbCrLf)
        ' An upper-case extension still counts as a log, while readme.txt and abc.log are left
        ' out, so two logs are read in all.
        File.WriteAllText(Path.Combine(dir, "041023.LOG"), "++ bob" & vbCrLf)
        File.WriteAllText(Path.Combine(dir, "readme.txt"), "++ not a log" & vbCrLf)
        File.WriteAllText(Path.Combine(dir, "abc.log"), "++ no digit" & vbCrLf)
        f.txtLogPath.Text = dir
        ' PerformClick raises Click only on a control that can be selected, and that needs the
        ' form to be shown.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is closed before its folder is deleted, and the delete is recursive because the
        ' tests write files there.
        f.Close()
        Directory.Delete(dir, True)
    End Sub

    Function Rows() As String()
        ' Each row becomes one string of its three columns joined by "|", in the ListView's
        ' current order.
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text + "|" + i.SubItems(1).Text + "|" + i.SubItems(2).Text).ToArray()
    End Function

    Sub CheckAll()
        f.cbxLogons.Checked = True
        f.cbxDownloads.Checked = True
        f.cbxUploads.Checked = True
        f.cbxXtrn.Checked = True
    End Sub

    ' Runs check once the window that action opens is up, then closes that window with OK.
    Sub WhileWindowOpen(ByVal action As Action, ByVal check As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread through the message loop, so it still fires
        ' while action blocks in a modal loop; the 300 ms gives the window time to appear.
        Dim t As New Timer With {.Interval = 300}
        Dim seen As Form = Nothing
        AddHandler t.Tick, Sub()
                               t.Stop()
                               ' First throws if no form other than f is open when the timer
                               ' ticks.
                               seen = Application.OpenForms.Cast(Of Form).First(Function(o) o IsNot f)
                               check(seen)
                               ' DialogResult ends a modal dialog, and Close ends a form that
                               ' Application.Run shows, so both kinds return control to action.
                               seen.DialogResult = DialogResult.OK
                               seen.Close()
                           End Sub
        t.Start()
        Try
            action()
        Finally
            ' The timer stops even when action throws, so it cannot tick later, during another
            ' test.
            t.Stop()
        End Try
        ' If seen is Nothing, the timer never ticked before action returned.
        Assert.NotNull(seen)
    End Sub

    <Fact>
    Public Sub StartRunsForm1()
        ' EntryPoint is the program's shared Main, so it is invoked with no target and no
        ' arguments.
        Dim main As MethodInfo = GetType(filestreamtst1.Form1).Assembly.EntryPoint
        Dim columns As String() = Nothing
        WhileWindowOpen(Sub() main.Invoke(Nothing, Nothing), Sub(started) columns = CType(started, filestreamtst1.Form1).ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray())
        Assert.Equal({"Log Data", "Log File", "Date"}, columns)
    End Sub

    <Fact>
    Public Sub AnalyzeAddsCheckedLinesOfLogFilesToTheRowsThere()
        CheckAll()
        f.Button1.PerformClick()
        Dim once As String() = Rows()
        ' Ordinal order puts "++" before letters, because '+' sorts before 'D'; the rows' own
        ' order is not checked here.
        Assert.Equal({"++ alice|031524.log|2024-03-15", "++ bob|041023.LOG|2023-04-10", "D- alice file.zip|031524.log|2024-03-15",
                      "U+ alice up.zip|031524.log|2024-03-15", "X- alice door|031524.log|2024-03-15"}, once.OrderBy(Function(r) r, StringComparer.Ordinal))
        ' Maximum equals the number of log files found, which is two.
        Assert.Equal(2, f.ToolStripProgressBar1.Maximum)
        Assert.Equal(0, f.ToolStripProgressBar1.Value)
        f.Button1.PerformClick()
        ' A second run appends the same rows again rather than replacing them.
        Assert.Equal(once.Concat(once), Rows())
    End Sub

    <Fact>
    Public Sub AnalyzeLeavesOutUncheckedTypes()
        f.cbxDownloads.Checked = True
        f.cbxXtrn.Checked = True
        f.Button1.PerformClick()
        Assert.Equal({"D- alice file.zip|031524.log|2024-03-15", "X- alice door|031524.log|2024-03-15"}, Rows())
    End Sub

    <Fact>
    Public Sub ClearRemovesEveryRow()
        CheckAll()
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        Assert.Empty(f.ListView1.Items)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsAscendingThenReverses()
        CheckAll()
        f.Button1.PerformClick()
        ' OnColumnClick is protected, so reflection raises ColumnClick as a header click would.
        Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        click.Invoke(f.ListView1, {New ColumnClickEventArgs(2)})
        Assert.Equal("2023-04-10", f.ListView1.Items(0).SubItems(2).Text)
        click.Invoke(f.ListView1, {New ColumnClickEventArgs(2)})
        ' A second click on the same Date column reverses the order, so the 2023 row moves from
        ' index 0 to index 4 of the five.
        Assert.Equal("2023-04-10", f.ListView1.Items(4).SubItems(2).Text)
        click.Invoke(f.ListView1, {New ColumnClickEventArgs(0)})
        ' Clicking a different column sorts ascending again.
        Assert.Equal({"++ alice", "++ bob", "D- alice file.zip", "U+ alice up.zip", "X- alice door"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub BrowseOpensAtTheLocationAndTakesTheChosenFolder()
        Dim opened As String = Nothing
        WhileWindowOpen(AddressOf f.btnBrowser.PerformClick, Sub(dialog)
                                                                   ' Reading SelectedPath while the dialog is open
                                                                   ' shows that it starts at the path in txtLogPath.
                                                                   opened = f.FolderBrowserDialog1.SelectedPath
                                                                   f.FolderBrowserDialog1.SelectedPath = Path.GetTempPath()
                                                               End Sub)
        Assert.Equal(dir, opened)
        Assert.Equal(Path.GetTempPath(), f.txtLogPath.Text)
    End Sub

    <Fact>
    Public Sub LoadCfgFileReadsSevenLinesByPosition()
        Dim before As String = CurDir()
        File.WriteAllLines(Path.Combine(dir, "config.cfg"), {"srv1", "logs"})
        ' LoadCfgFile reads config.cfg from the working directory, which is shared by the whole
        ' process.
        ChDir(dir)
        Try
            ' A short file throws, and must not stay open: it is written anew and read again below.
            Assert.Throws(Of EndOfStreamException)(AddressOf f.LoadCfgFile)
            File.WriteAllLines(Path.Combine(dir, "config.cfg"), {" srv1 ", " logs ", "False", "sa", "pw", "c:\in", "c:\out"})
            f.LoadCfgFile()
        Finally
            ChDir(before)
        End Try
        ' The values are trimmed in ConStr but kept as written in dbase.
        Assert.Equal("Data Source=srv1;Initial Catalog=logs;Persist Security Info=False;User ID=sa;Password=pw", f.ConStr)
        Assert.Equal("SRV= srv1  DB= logs ", f.dbase)
        Assert.Equal("c:\in", f.inputpath)
        Assert.Equal("c:\out", f.outputpath)
    End Sub

    <Fact>
    Public Sub LoadCfgFileShowsTheErrorWhenConfigIsMissing()
        Dim before As String = CurDir()
        Dim shown As String() = Nothing
        ' No config.cfg exists in this folder, so loading fails.
        ChDir(dir)
        Try
            ' The message box paints its text itself, so the text is read from the form's fields.
            WhileWindowOpen(AddressOf f.LoadCfgFile, Sub(box) shown = box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(box))).ToArray())
        Finally
            ChDir(before)
        End Try
        Assert.Contains(shown, Function(s) s IsNot Nothing AndAlso s.Contains("config.cfg"))
        ' ConStr stays Nothing when the file is missing.
        Assert.Null(f.ConStr)
    End Sub
End Class
