Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Doom_Wad_Launcher_2

' Drives the real Form1 in a new working folder; each test makes its own GZDoom folder.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run before the constructor body, so each test gets a fresh random temp
    ''' folder before it becomes the working folder; xUnit builds a new instance of this class per
    ''' test.
    ''' </summary>
    Private ReadOnly work As String = NewFolder()
    ''' <summary>
    ''' Built before the working folder changes, so a test that needs start-up to read M5config.txt
    ''' from work makes a new Form1 later.
    ''' </summary>
    Private form As New Form1

    Public Sub New()
        ' The form's relative files, M5config.txt and M5Launcher.bat, resolve against this folder,
        ' which is why the assertions read them from work.
        Directory.SetCurrentDirectory(work)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Each name becomes an empty file. With no names, the result is an empty folder.
    ''' </summary>
    Private Shared Function NewFolder(ParamArray names As String()) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each name In names
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Items are joined with commas, so "" means an empty list and "a.pk3" means exactly that one
    ''' entry.
    ''' </summary>
    Private Shared Function Items(list As CheckedListBox) As String
        Return String.Join(",", list.Items.Cast(Of Object)())
    End Function

    ' Opens the form on a folder, as the user does with the folder box and Update list of files.
    Private Sub ShowOn(folder As String)
        form.Show()
        form.TextBox1.Text = folder
        form.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub StartOpensTheWindow()
        ' The real launcher runs as its own process under mono. It passes only if it is still
        ' alive after four seconds, and is then killed.
        Dim program As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DoomWadLauncher2.exe")
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & program & """") With {.WorkingDirectory = work, .UseShellExecute = False})
            Dim died As Boolean = p.WaitForExit(4000)
            If Not died Then p.Kill()
            Assert.False(died)
        End Using
        form.Show()
        Assert.Equal("MELTETIA GZDoom Launcher", form.Text)
        Assert.Equal("M5Launcher.bat", form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub SavedFolderIsRestoredAtStart()
        Dim gz As String = NewFolder("a.pk3", "c.wad")
        ShowOn(gz)
        ' Saves settings, so the next Form1 can restore the folder and its lists when it starts.
        form.Button4.PerformClick()

        form.Dispose()
        form = New Form1
        form.Show()
        Assert.Equal(gz, form.TextBox1.Text)
        Assert.Equal("a.pk3", Items(form.CheckedListBox1))
        Assert.Equal("c.wad", Items(form.CheckedListBox3))
    End Sub

    <Fact>
    Public Sub SearchTakesTheFolderOnOkOnly()
        Dim gz As String = NewFolder("a.pk3")
        form.Show()
        Dim ok As Boolean = False
        ' PerformClick on Button1 blocks while the folder dialog is modal. This tick fires inside
        ' the dialog's message loop, takes the newest open form as the dialog, and presses OK or
        ' Cancel depending on ok.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If ok Then dialog.AcceptButton.PerformClick() Else dialog.CancelButton.PerformClick()
                               End Sub
        form.FolderBrowserDialog1.SelectedPath = gz
        timer.Start()
        form.Button1.PerformClick()
        ' Cancel leaves the box empty even though SelectedPath was preset to gz.
        Assert.Equal("", form.TextBox1.Text)

        ok = True
        timer.Start()
        form.Button1.PerformClick()
        Assert.Equal(gz, form.TextBox1.Text)
        Assert.Equal("a.pk3", Items(form.CheckedListBox1))
    End Sub

    <Fact>
    Public Sub UpdateListsEachKindOnce()
        ShowOn(NewFolder("a.pk3", "b.zip", "c.wad", "d.txt"))
        ' A second update on the same folder must not duplicate entries. d.txt fits no kind and
        ' appears in no list.
        form.Button2.PerformClick()
        Assert.Equal("a.pk3", Items(form.CheckedListBox1))
        Assert.Equal("b.zip", Items(form.CheckedListBox2))
        Assert.Equal("c.wad", Items(form.CheckedListBox3))

        ' A folder that does not exist empties the lists rather than keeping the old entries.
        form.TextBox1.Text = Path.Combine(work, "missing")
        form.Button2.PerformClick()
        Assert.Equal("", Items(form.CheckedListBox1))
    End Sub

    <Fact>
    Public Sub SaveSettingsWritesTheFolder()
        Dim gz As String = NewFolder()
        ShowOn(gz)
        form.Button4.PerformClick()
        Assert.Equal(gz & Environment.NewLine, File.ReadAllText(Path.Combine(work, "M5config.txt")))
    End Sub

    <Fact>
    Public Sub LoadSettingsReadsTheFolderItNames()
        Dim gz As String = NewFolder("a.pk3")
        Dim saved As String = NewFolder()
        File.WriteAllText(Path.Combine(saved, "M5config.txt"), gz & Environment.NewLine)
        form.Show()
        form.Button7.PerformClick()
        ' An empty folder box leaves the text unchanged.
        Assert.Equal("", form.TextBox1.Text)

        form.TextBox1.Text = work
        form.Button7.PerformClick()
        ' A folder without M5config.txt leaves the text unchanged.
        Assert.Equal(work, form.TextBox1.Text)

        form.TextBox1.Text = saved
        form.Button7.PerformClick()
        Assert.Equal(gz, form.TextBox1.Text)
        Assert.Equal("a.pk3", Items(form.CheckedListBox1))
    End Sub

    <Fact>
    Public Sub PreviewListsCheckedFilesByKind()
        Dim gz As String = NewFolder("z.pk3", "m.zip", "a.wad", "b.wad")
        ShowOn(gz)
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox2.SetItemChecked(0, True)
        form.CheckedListBox3.SetItemChecked(form.CheckedListBox3.Items.IndexOf("b.wad"), True)
        ' OnMouseClick is protected, so it is invoked by reflection to fake a click that rebuilds
        ' the preview. Checked files come in list order, pk3 then zip then wad. The unchecked
        ' a.wad is left out. The exe path is joined with a backslash.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.CheckedListBox3, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.Equal("""" & gz & "\gzdoom.exe"" -file ""z.pk3"" -file ""m.zip"" -file ""b.wad""", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub SaveBatWritesTheCommandLine()
        ShowOn(NewFolder("a.pk3"))
        form.CheckedListBox1.SetItemChecked(0, True)
        form.TextBox2.Text = ""
        form.Button5.PerformClick()
        ' An empty bat name writes nothing at all into work.
        Assert.Empty(Directory.GetFiles(work))

        form.TextBox2.Text = "M5Launcher.bat"
        form.Button5.PerformClick()
        Assert.Equal(form.TextBox3.Text & Environment.NewLine, File.ReadAllText(Path.Combine(work, "M5Launcher.bat")))
        Assert.EndsWith("-file ""a.pk3""", form.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub RunStartsGZDoomWithTheFiles()
        Dim gz As String = NewFolder("a.pk3", "b.wad")
        ' The gzdoom.exe from the test output is copied into gz. It writes gzdoom.log beside
        ' itself with one loaded or missing line per -file.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gzdoom.exe"), Path.Combine(gz, "gzdoom.exe"))
        ShowOn(gz)
        form.CheckedListBox1.SetItemChecked(0, True)
        form.CheckedListBox3.SetItemChecked(0, True)
        form.Button6.PerformClick()
        Dim log As String = Path.Combine(gz, "gzdoom.log")
        Dim waited As Stopwatch = Stopwatch.StartNew()
        ' AndAlso binds tighter than OrElse, so polling every 200 ms stops once the log holds two
        ' lines or after 20 seconds.
        Do Until File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2 OrElse waited.ElapsedMilliseconds > 20000
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal({"loaded a.pk3", "loaded b.wad"}, File.ReadAllLines(log))
    End Sub

End Class
