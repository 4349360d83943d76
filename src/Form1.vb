Imports System.IO
Imports System.Array

Public Class Form1

    ''' <summary>
    ''' Full paths of the files to join, in join order. Nothing means no files are selected, and
    ''' both assemble methods then do nothing.
    ''' </summary>
    Private filenames() As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rc As DialogResult
        Dim s As String

        rc = FolderBrowserDialog1.ShowDialog()

        If rc = Windows.Forms.DialogResult.OK Then
            filenames = Nothing
            Labelnumber.Text = ""
            TextBoxFiles.Text = ""
            s = FolderBrowserDialog1.SelectedPath
            TextBoxInputPath.Text = s
            TextBoxOuputFolder.Text = s
        End If
    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click

        ' Update Ver2
        ' Can read text and binary files
        ' Add avg files

        'Note: If the timestamp is March 1980, the file was copied from a floppy disk without preserving the timestamp. For this reason, March 1980 file timestamps will never be copied to disk. When file timestamps on disk are something other than March 1980, they are always copied. If file timestamps are March 1980, it will force the date of the copy destination file to the earliest recognizable date.
        '==================================================================================
        'Notes:
        'Implicit in the combination of files is conversion of all the files to ASCII. If the file contains an end-of-file (ctrl+z) character in the middle of the file, the remainder of the file will be truncated.
        'COPY will treat a ctrl+z as an end of file unless overridden by /B. In general this should be considered as a problem if the command is intended to combine binary files and should be used with /B. In NT 4.0 there is a subtle change in behavior from previous versions of windows. If a binary file contains a ctrl+z NT 4.0 will not copy beyond the ctrl+z. Previous versions of windows would copy the entire file.
        'COPY cannot combine all file types. Some files, such as Lotus 1-2-3 and Symphony worksheets, are written with the internal assumption that the data is always organized by columns. These files cannot successfully be combined.
        '==================================================================================
        '    /a        Indicates an ASCII file.
        '    /b        Indicates a binary file.

        If Directory.Exists(TextBoxOuputFolder.Text) = False Then
            ' Checked before the wait cursor is set, so the message appears with the normal
            ' cursor.
            MsgBox("Folder out" & vbCrLf & TextBoxOuputFolder.Text & vbCrLf & "Do not exist.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The combo box text must match an item exactly. Any other typed text joins nothing and
        ' creates no output.
        If ComboBoxBinaryText.Text = "ASCII file" Then
            ' Reading and writing strings (text files)
            AssembleTextFile()
        End If
        If ComboBoxBinaryText.Text = "Binary file" Then
            ' Reading and writing binary data.
            AssembleBinaryFile()
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub AssembleBinaryFile()
        Dim fs1, outputfs As FileStream
        Dim i As Integer
        Dim bytesRead As Integer
        Dim arr() As Byte

        ' Checked before opening the output, so an empty list leaves no output file behind.
        If filenames Is Nothing Then Exit Sub
        ' Append mode adds to an existing output file instead of replacing it. Running twice gives
        ' the joined data twice.
        outputfs = New FileStream(TextBoxOuputFolder.Text & Path.DirectorySeparatorChar & ComboBoxOutputFileName.Text, FileMode.Append)

        ' Write data to the file using a BinaryWriter object. 
        Dim outputBinFile As New BinaryWriter(outputfs)

        For i = 0 To filenames.GetUpperBound(0)
            ' The output file is not joined into itself.
            If filenames(i) = outputfs.Name Then Continue For
            Try
                ' A missing file is reported and skipped, and the remaining files are still
                ' joined.
                If File.Exists(filenames(i)) Then
                    ' Create the file stream to read.
                    fs1 = File.Open(filenames(i), FileMode.Open, FileAccess.Read, FileShare.Read)

                    ' Read the contents of the file into a byte array. 
                    arr = New Byte(4096) {}
                    bytesRead = fs1.Read(arr, 0, 4096)
                    ' Read returns 0 only at end of file. A short read is still written and the
                    ' loop goes on.
                    Do While (bytesRead > 0)

                        ' Copy the contents to another file.
                        outputBinFile.Write(arr, 0, bytesRead)
                        bytesRead = fs1.Read(arr, 0, 4096)
                    Loop
                    fs1.Close()
                Else
                    MsgBox("File " & filenames(i) & " do not exist.")
                End If

            Catch ex As Exception
                ' Any failure on one file is reported and the loop moves on to the next file.
                If fs1 IsNot Nothing Then fs1.Close()
                MsgBox("Cannot open file")
            End Try
        Next
        outputBinFile.Flush()
        outputBinFile.Close()

    End Sub

    Private Sub AssembleTextFile()
        Dim textline As String
        Dim sr As StreamReader
        Dim i As Integer
        Dim sw As StreamWriter
        Dim outputfn As String

        If filenames Is Nothing Then Exit Sub
        outputfn = Path.GetFullPath(TextBoxOuputFolder.Text & Path.DirectorySeparatorChar & ComboBoxOutputFileName.Text)
        ' AppendText creates the file if it is missing and otherwise appends to it.
        sw = File.AppendText(outputfn)
        sw.NewLine = vbCrLf

        For i = 0 To filenames.GetUpperBound(0)
            If filenames(i) = outputfn Then Continue For
            Try
                sr = File.OpenText(filenames(i))
                ' ReadLine drops each line ending and WriteLine adds CRLF. Output lines always end in
                ' CRLF, including a last line that had no ending.
                Do While sr.Peek() >= 0
                    textline = sr.ReadLine()
                    sw.WriteLine(textline)
                Loop
                sr.Close()
            Catch ex As Exception
                If sr IsNot Nothing Then sr.Close()
                MsgBox("Cannot open file")
            End Try
        Next
        sw.Flush()
        sw.Close()
    End Sub

    Private Sub CopyWithBatch()
        Dim basepath, fullpath, texttowrite, outputfn As String
        Dim i As Integer, copyfrom As String
        basepath = Application.ExecutablePath

        i = basepath.LastIndexOf("\")
        basepath = Mid(basepath, 1, i + 1)
        fullpath = basepath & "batchcopy.bat"
        Dim ss As StreamWriter
        outputfn = TextBoxOuputFolder.Text & "\" & ComboBoxOutputFileName.Text
        If ComboBoxBinaryText.Text = "Binary file" Then
            copyfrom = " /B"
        Else
            copyfrom = " /A"
        End If
        texttowrite = "copy """ & filenames(0) & """"
        For i = 1 To filenames.Length - 1
            If filenames(i) = outputfn Then GoTo lab1
            If File.Exists(filenames(i)) Then
                texttowrite = texttowrite & copyfrom & " + """ & filenames(i) & """"
            Else
                MsgBox("File " & vbCrLf & filenames(i) & vbCrLf & "do not exist", MsgBoxStyle.Critical)
                Exit Sub
            End If
lab1:
        Next
        texttowrite = texttowrite & copyfrom & " """ & outputfn & """"
        If File.Exists(fullpath) Then
            File.Delete(fullpath)
        End If
        ss = File.CreateText(fullpath)

        ss.WriteLine(texttowrite)

        ss.Flush()
        ss.Close()
        If File.Exists(outputfn) Then
            File.Delete(outputfn)
        End If
        Shell(fullpath, AppWinStyle.NormalFocus, True)
    End Sub


    Private Sub ButtonFileList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFileList.Click

        Dim fullpath As String, fi As FileInfo, i As Integer

        If Directory.Exists(TextBoxInputPath.Text) = False Then
            MessageBox.Show("Directory " & TextBoxInputPath.Text & " do not exist")
            Exit Sub
        End If
        Dim sfi As FileSystemInfo()
        Dim dir As New DirectoryInfo(TextBoxInputPath.Text)

        ' On Windows, a pattern whose extension has exactly three characters, such as *.avg, also
        ' matches longer extensions that start with it.
        sfi = dir.GetFiles(ComboBoxTextPattern.Text)
        ' When nothing matches, the previous list is kept.
        If sfi.Length = 0 Then Exit Sub
        filenames = Nothing
        ReDim filenames(sfi.Length - 1)

        i = 0
        For Each fi In sfi
            fullpath = fi.FullName
            filenames(i) = fullpath
            i = i + 1
        Next

        UpdatefileList()
    End Sub

    Private Sub UpdatefileList()

        Dim i, nn As Integer

        TextBoxFiles.Text = ""
        i = 0
        If filenames Is Nothing = False Then
            ' The list is sorted in place, so files are joined in path order, not in the order
            ' they were picked or dropped.
            System.Array.Sort(filenames)
            Labelnumber.Text = "Number of files " & filenames.Length
            For i = 0 To filenames.Length - 1
                ' Mid is 1-based and LastIndexOf is 0-based. For "c:\data\a.000", nn = 7 and Mid
                ' from 9 gives "a.000".
                nn = filenames(i).LastIndexOf(Path.DirectorySeparatorChar)
                TextBoxFiles.AppendText(Mid(filenames(i), nn + 2) & vbCrLf)
            Next
        End If

    End Sub

    Private Sub Buttonselectfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonselectfiles.Click

        ' Add select files to concatenate from OpenDialog

        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*|(*r.000)|*r.*|(*t.*)|*t.*|*.avg|*.avg|*.000|*.000"
        ' FilterIndex is 1-based, so 2 selects "All files".
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Multiselect = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filenames = Nothing
            TextBoxFiles.Text = ""
            ' Dialog picks replace the list. Cancelling keeps the current list.
            filenames = OpenFileDialog1.FileNames

        End If
        UpdatefileList()

    End Sub

    Private Sub TextBoxFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBoxFiles.DragEnter

        ' FOR DRAG AND DROP files to this textBOX

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TextBoxFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TextBoxFiles.DragDrop
        Dim DroppedThing() As String
        Dim filenameslen, nn As Integer

        DroppedThing = CType(e.Data.GetData(DataFormats.FileDrop), String())
        If filenames Is Nothing Then
            filenames = DroppedThing
            ' Mid(s, 1, nn) keeps the nn characters before the last separator: "c:\data\a.000"
            ' gives "c:\data". The output folder is set only on the first drop into an empty list.
            nn = DroppedThing(0).LastIndexOf(Path.DirectorySeparatorChar)
            TextBoxOuputFolder.Text = Mid(DroppedThing(0), 1, nn)
        Else
            filenameslen = filenames.Length
            ' Drops are appended to the list and duplicates are kept, so a file dropped twice is
            ' joined twice.
            ReDim Preserve filenames(filenames.Length + DroppedThing.Length - 1)
            DroppedThing.CopyTo(filenames, filenameslen)
        End If


        UpdatefileList()
    End Sub

    Private Sub Buttonclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonclear.Click
        ' Nothing is the empty state that the assemble methods test for.
        filenames = Nothing
        Labelnumber.Text = "Number of files 0"
        TextBoxFiles.Text = ""
    End Sub

    Private Sub ButtonSelectFolderOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectFolderOut.Click

        Dim rc As DialogResult
        Dim s As String

        rc = FolderBrowserDialog1.ShowDialog()

        If rc = Windows.Forms.DialogResult.OK Then
            s = FolderBrowserDialog1.SelectedPath
            TextBoxOuputFolder.Text = s
        End If
    End Sub

End Class
