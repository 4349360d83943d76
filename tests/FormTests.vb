Imports System.IO
Imports Xunit

' Each test drives Form1 as a user does: it sets the controls and clicks the buttons, so the
' form's own handlers run. A timer answers the dialogs and message boxes with their default
' button, as a user pressing Enter.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new FormTests instance for each test, so every test gets its own Form1 and
    ''' its own temporary folder.
    ''' </summary>
    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' A random name under the temp path keeps tests apart, and Dispose deletes the folder with
    ''' everything the form wrote into it.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The timer ticks every 100 ms on the UI thread, and it keeps ticking while a modal window
    ''' runs its own message loop, so answer_Tick can confirm that window while the test is blocked
    ''' on the click.
    ''' </summary>
    Private WithEvents answer As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' Showing the form creates the controls' handles, and the Visible asserts rely on it.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so that no tick runs against a closed form.
        answer.Dispose()
        form.Close()
        Directory.Delete(dir, True)
    End Sub

    Private Function Ctl(name As String) As Control
        ' The True argument searches nested containers too, and indexing the result with (0)
        ' throws if no control has that name.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub Click(name As String)
        CType(Ctl(name), Button).PerformClick()
    End Sub

    Private Sub answer_Tick(sender As Object, e As EventArgs) Handles answer.Tick
        ' ToArray takes a snapshot, because pressing an accept button can close a form and change
        ' OpenForms while the loop runs.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot form AndAlso o.AcceptButton IsNot Nothing).ToArray()
            f.AcceptButton.PerformClick()
        Next
    End Sub

    Private Function MakeFile(name As String, data As Byte()) As String
        Dim fn = Path.Combine(dir, name)
        File.WriteAllBytes(fn, data)
        Return fn
    End Function

    Private Sub Drop(ParamArray files As String())
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected, so reflection calls it on the file box and the form's DragDrop
        ' handler runs without a real mouse drag.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl("TextBoxFiles"), {e})
    End Sub

    Private Sub Assemble(mode As String)
        ' The combo text chooses the join mode, "Binary file" or "ASCII file".
        Ctl("ComboBoxBinaryText").Text = mode
        Click("ButtonCopy")
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowWithItsControls()
        Assert.True(form.Visible)
        Assert.Equal("Assemble files  Ver2.", form.Text)
        Assert.NotNull(form.Icon)
        For Each name In {"Button1", "TextBoxInputPath", "ComboBoxTextPattern", "ButtonFileList", "Buttonselectfiles",
                          "Buttonclear", "Labelnumber", "TextBoxFiles", "ButtonSelectFolderOut", "TextBoxOuputFolder",
                          "ComboBoxOutputFileName", "ComboBoxBinaryText", "ButtonCopy"}
            Assert.True(Ctl(name).Visible, name)
        Next
    End Sub

    <Fact>
    Public Sub SelectFolderSetsBothFoldersAndDropsTheOldList()
        ' A file is in the list before the folder changes, so the later assemble proves that
        ' choosing a folder emptied the list.
        Drop(MakeFile("a_r.000", {1}))
        Dim other = Directory.CreateDirectory(Path.Combine(dir, "other")).FullName
        ' The dialog is reached through reflection, and its SelectedPath is preset as the folder
        ' it returns when confirmed.
        Dim dialog = form.GetType().GetProperty("FolderBrowserDialog1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        CType(dialog, FolderBrowserDialog).SelectedPath = other
        Click("Button1")
        Assert.Equal(other, Ctl("TextBoxInputPath").Text)
        Assert.Equal(other, Ctl("TextBoxOuputFolder").Text)
        Assemble("Binary file")
        Assert.False(File.Exists(Path.Combine(other, "All_r.000")))
    End Sub

    <Fact>
    Public Sub GenerateFileListListsMatchingFilesSortedAndKeepsItWhenNothingMatches()
        MakeFile("b_r.000", {1})
        MakeFile("a_r.000", {2})
        MakeFile("a_t.000", {3})
        Ctl("TextBoxInputPath").Text = dir
        ' The pattern matches a_r.000 and b_r.000 but not a_t.000, and the list comes out sorted
        ' even though b_r.000 was made first.
        Ctl("ComboBoxTextPattern").Text = "*r.000"
        Click("ButtonFileList")
        Assert.Equal("Number of files 2", Ctl("Labelnumber").Text)
        Assert.Equal("a_r.000" & vbCrLf & "b_r.000" & vbCrLf, Ctl("TextBoxFiles").Text)

        ' No file matches, and the earlier list stays as it was.
        Ctl("ComboBoxTextPattern").Text = "*.avg"
        Click("ButtonFileList")
        Assert.Equal("a_r.000" & vbCrLf & "b_r.000" & vbCrLf, Ctl("TextBoxFiles").Text)
    End Sub

    <Fact>
    Public Sub DropSetsListAndOutputFolderThenAppends()
        Dim b = MakeFile("b.000", {1})
        Dim a = MakeFile("a.000", {2})
        ' The output folder is blanked, so the first drop fills it with the dropped file's folder.
        Ctl("TextBoxOuputFolder").Text = ""
        Drop(b)
        Assert.Equal(dir, Ctl("TextBoxOuputFolder").Text)
        ' The list grows from one file to three and the whole list is sorted, so the duplicate
        ' b.000 is kept.
        Drop(a, b)
        Assert.Equal("Number of files 3", Ctl("Labelnumber").Text)
        Assert.Equal("a.000" & vbCrLf & "b.000" & vbCrLf & "b.000" & vbCrLf, Ctl("TextBoxFiles").Text)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListSoAssembleWritesNothing()
        Drop(MakeFile("a.000", {1}))
        Click("Buttonclear")
        Assert.Equal("Number of files 0", Ctl("Labelnumber").Text)
        Assert.Equal("", Ctl("TextBoxFiles").Text)
        Assemble("Binary file")
        Assemble("ASCII file")
        Assert.False(File.Exists(Path.Combine(dir, "All_r.000")))
    End Sub

    <Fact>
    Public Sub AssembleBinaryJoinsBytesAndAppends()
        ' Writing big(5000) gives 5001 bytes, cycling through 0 to 250.
        Dim big(5000) As Byte
        For i = 0 To big.Length - 1
            big(i) = CByte(i Mod 251)
        Next
        ' The bytes 0x1A, CR LF and 0 must pass through binary mode unchanged.
        Dim small As Byte() = {65, &H1A, 13, 10, 0, 66}
        ' The files are dropped as b then a, yet the output holds a's bytes first, in sorted list
        ' order.
        Drop(MakeFile("b.000", small), MakeFile("a.000", big))
        Dim outDir = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName
        Ctl("TextBoxOuputFolder").Text = outDir
        Assemble("Binary file")
        Dim joined = big.Concat(small).ToArray()
        Assert.Equal(joined, File.ReadAllBytes(Path.Combine(outDir, "All_r.000")))
        ' A second assemble appends, so the file grows to 2 × 5007 = 10014 bytes.
        Assemble("Binary file")
        Assert.Equal(joined.Concat(joined).ToArray(), File.ReadAllBytes(Path.Combine(outDir, "All_r.000")))

        ' The output file in the list is not joined into itself.
        Click("Buttonclear")
        Drop(Path.Combine(dir, "b.000"))
        Ctl("ComboBoxOutputFileName").Text = "b.000"
        Assemble("Binary file")
        ' b.000 is both the only listed file and the output name, so it must stay the same six
        ' bytes.
        Assert.Equal(small, File.ReadAllBytes(Path.Combine(dir, "b.000")))
    End Sub

    <Fact>
    Public Sub AssembleTextJoinsLinesEndingInCrLf()
        ' a.txt ends its first line in LF and has no final newline, and each line comes out ending
        ' in CR LF.
        Drop(MakeFile("a.txt", Text.Encoding.ASCII.GetBytes("one" & vbLf & "two")),
             MakeFile("b.txt", Text.Encoding.ASCII.GetBytes("three" & vbCrLf)))
        Ctl("ComboBoxOutputFileName").Text = "All.txt"
        Assemble("ASCII file")
        Dim first = "one" & vbCrLf & "two" & vbCrLf & "three" & vbCrLf
        Assert.Equal(first, File.ReadAllText(Path.Combine(dir, "All.txt")))

        ' A missing file is reported and the output file is skipped; the rest is still joined.
        Ctl("TextBoxInputPath").Text = dir
        Ctl("ComboBoxTextPattern").Text = "*.txt"
        ' The list now holds a.txt, All.txt and b.txt. Once a.txt is deleted, only b's line is
        ' appended.
        Click("ButtonFileList")
        File.Delete(Path.Combine(dir, "a.txt"))
        Assemble("ASCII file")
        Assert.Equal(first & "three" & vbCrLf, File.ReadAllText(Path.Combine(dir, "All.txt")))
    End Sub
End Class
