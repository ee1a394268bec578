Imports System.IO

''' <summary>
''' Form1 builds a command line that starts gzdoom.exe from a chosen folder, adding a -file argument
''' for each checked pk3, zip or wad file, and can save that command to a batch file or run it.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Default batch file name; Button5 writes the command to this name, relative to the
        ' working directory unless a full path is typed.
        TextBox2.Text = "M5Launcher.bat"

        ' Relative path, resolved against the current working directory.
        If File.Exists(".\M5config.txt") Then
            'read
            Dim contents As String = File.ReadAllText(".\M5config.txt")
            TextBox1.Text = contents
            ' WriteLine in Button4 adds a line break, which must be stripped before the text is
            ' used as a folder path.
            TextBox1.Text = TextBox1.Text.Replace(vbCr, "").Replace(vbLf, "")
            ' Rescans the folder that was just loaded, so the three lists match the saved path at
            ' startup.
            Button2_Click(sender, e)
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only an OK result replaces the path; a cancelled dialog leaves the path and lists
        ' untouched.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            TextBox1.Text = TextBox1.Text.Replace(vbCr, "").Replace(vbLf, "")

            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Every rescan rebuilds the lists from scratch, so any check marks set before it are lost.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'clear all list boxes
        CheckedListBox1.Items.Clear()
        CheckedListBox2.Items.Clear()
        CheckedListBox3.Items.Clear()


        ' A missing or empty folder leaves the lists empty.
        If Not Directory.Exists(TextBox1.Text) Then
            Exit Sub
        End If
        ' GetFiles searches only the folder itself, not its subfolders, and the lists show names
        ' without paths.
        Dim directorylist As DirectoryInfo = New DirectoryInfo(TextBox1.Text)

        'find pk3
        For Each File In directorylist.GetFiles("*.pk3")
            CheckedListBox1.Items.Add(File.Name)
        Next

        For Each File In directorylist.GetFiles("*.zip")
            CheckedListBox2.Items.Add(File.Name)
        Next

        For Each File In directorylist.GetFiles("*.wad")
            CheckedListBox3.Items.Add(File.Name)
        Next

    End Sub

    ''' <summary>
    ''' The False argument overwrites the config file instead of appending, so it always holds one
    ''' path.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'path
        Dim objWriter As New System.IO.StreamWriter(".\M5config.txt", False)
        objWriter.WriteLine(TextBox1.Text)
        objWriter.Close()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        ' Unlike Form1_Load, this reads the M5config.txt inside the chosen folder, not the one in
        ' the working directory, and replaces the path with what it holds.
        If Not File.Exists(TextBox1.Text & "\M5config.txt") Then
            Exit Sub
        End If

        Dim contents As String = File.ReadAllText(TextBox1.Text & "\M5config.txt")
        TextBox1.Text = contents.Replace(vbCr, "").Replace(vbLf, "")
        Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The command is rebuilt from nothing on each call. For example, with folder C:\G, a.pk3
    ''' checked and b.wad checked, the result is "C:\G\gzdoom.exe" -file "a.pk3" -file "b.wad".
    ''' </summary>
    Private Sub Update_Textbox3()
        'clear contents of begin
        TextBox3.Text = """" & TextBox1.Text & "\gzdoom.exe"""

        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            'selected?
            If CheckedListBox1.GetItemChecked(i) Then
                ' Only the bare file name is passed. Files come out in list order, pk3 first, then
                ' zip, then wad.
                TextBox3.Text = TextBox3.Text + " -file """ & CheckedListBox1.Items(i).ToString() & """"
            End If
        Next

        For i As Integer = 0 To CheckedListBox2.Items.Count - 1
            'selected?
            If CheckedListBox2.GetItemChecked(i) Then
                TextBox3.Text = TextBox3.Text + " -file """ & CheckedListBox2.Items(i).ToString() & """"
            End If
        Next

        For i As Integer = 0 To CheckedListBox3.Items.Count - 1
            'selected?
            If CheckedListBox3.GetItemChecked(i) Then
                TextBox3.Text = TextBox3.Text + " -file """ & CheckedListBox3.Items(i).ToString() & """"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only mouse clicks refresh the command here; Button5 and Button6 rebuild it themselves before
    ''' use.
    ''' </summary>
    Private Sub CheckedListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckedListBox1.MouseClick
        Update_Textbox3()

    End Sub

    Private Sub CheckedListBox2_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckedListBox2.MouseClick
        Update_Textbox3()
    End Sub

    Private Sub CheckedListBox3_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckedListBox3.MouseClick
        Update_Textbox3()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' With no batch file name there is nowhere to write, so nothing is saved.
        If TextBox2.Text = "" Then
            Exit Sub
        End If
        'update text
        Update_Textbox3()

        'save
        Dim objWriter As New System.IO.StreamWriter(TextBox2.Text, False)
        ' The batch file gets the single command line, overwriting any earlier contents.
        objWriter.WriteLine(TextBox3.Text)
        objWriter.Close()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Update_Textbox3()
        ' Runs the rebuilt command directly, not the saved batch file.
        Shell(TextBox3.Text, AppWinStyle.NormalFocus)
    End Sub
End Class
