Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Pattern As System.Windows.Forms.Label
    Friend WithEvents TextBoxFiles As System.Windows.Forms.TextBox
    Friend WithEvents Labelnumber As System.Windows.Forms.Label
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents TextBoxInputPath As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxTextPattern As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonFileList As System.Windows.Forms.Button
    Friend WithEvents TextBoxOuputFolder As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxOutputFileName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelectFolderOut As System.Windows.Forms.Button
    Friend WithEvents ComboBoxBinaryText As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Buttonselectfiles As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Buttonclear As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Pattern = New System.Windows.Forms.Label()
        Me.TextBoxFiles = New System.Windows.Forms.TextBox()
        Me.Labelnumber = New System.Windows.Forms.Label()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.TextBoxInputPath = New System.Windows.Forms.TextBox()
        Me.ButtonFileList = New System.Windows.Forms.Button()
        Me.ComboBoxTextPattern = New System.Windows.Forms.ComboBox()
        Me.TextBoxOuputFolder = New System.Windows.Forms.TextBox()
        Me.ComboBoxOutputFileName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSelectFolderOut = New System.Windows.Forms.Button()
        Me.ComboBoxBinaryText = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Buttonselectfiles = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Buttonclear = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(160, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Select folder"
        '
        'Pattern
        '
        Me.Pattern.Location = New System.Drawing.Point(8, 40)
        Me.Pattern.Name = "Pattern"
        Me.Pattern.Size = New System.Drawing.Size(64, 16)
        Me.Pattern.TabIndex = 4
        Me.Pattern.Text = "File pattern"
        '
        'TextBoxFiles
        '
        Me.TextBoxFiles.AllowDrop = True
        Me.TextBoxFiles.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TextBoxFiles.Location = New System.Drawing.Point(8, 136)
        Me.TextBoxFiles.Multiline = True
        Me.TextBoxFiles.Name = "TextBoxFiles"
        Me.TextBoxFiles.ReadOnly = True
        Me.TextBoxFiles.Size = New System.Drawing.Size(264, 152)
        Me.TextBoxFiles.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBoxFiles, "Drop files here !")
        '
        'Labelnumber
        '
        Me.Labelnumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelnumber.Location = New System.Drawing.Point(8, 104)
        Me.Labelnumber.Name = "Labelnumber"
        Me.Labelnumber.Size = New System.Drawing.Size(168, 24)
        Me.Labelnumber.TabIndex = 6
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Location = New System.Drawing.Point(144, 360)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(128, 24)
        Me.ButtonCopy.TabIndex = 7
        Me.ButtonCopy.Text = "Assemble files."
        '
        'TextBoxInputPath
        '
        Me.TextBoxInputPath.Location = New System.Drawing.Point(8, 8)
        Me.TextBoxInputPath.Name = "TextBoxInputPath"
        Me.TextBoxInputPath.Size = New System.Drawing.Size(144, 20)
        Me.TextBoxInputPath.TabIndex = 8
        Me.TextBoxInputPath.Text = "c:\data"
        '
        'ButtonFileList
        '
        Me.ButtonFileList.Location = New System.Drawing.Point(160, 32)
        Me.ButtonFileList.Name = "ButtonFileList"
        Me.ButtonFileList.Size = New System.Drawing.Size(96, 24)
        Me.ButtonFileList.TabIndex = 9
        Me.ButtonFileList.Text = "Generate file list"
        '
        'ComboBoxTextPattern
        '
        Me.ComboBoxTextPattern.Items.AddRange(New Object() {"*r.000", "*t.000", "*.avg", "*.*"})
        Me.ComboBoxTextPattern.Location = New System.Drawing.Point(80, 38)
        Me.ComboBoxTextPattern.Name = "ComboBoxTextPattern"
        Me.ComboBoxTextPattern.Size = New System.Drawing.Size(72, 21)
        Me.ComboBoxTextPattern.TabIndex = 10
        Me.ComboBoxTextPattern.Text = "*r.000"
        '
        'TextBoxOuputFolder
        '
        Me.TextBoxOuputFolder.Location = New System.Drawing.Point(88, 296)
        Me.TextBoxOuputFolder.Name = "TextBoxOuputFolder"
        Me.TextBoxOuputFolder.Size = New System.Drawing.Size(184, 20)
        Me.TextBoxOuputFolder.TabIndex = 11
        '
        'ComboBoxOutputFileName
        '
        Me.ComboBoxOutputFileName.Items.AddRange(New Object() {"All_r.000", "All_t.000"})
        Me.ComboBoxOutputFileName.Location = New System.Drawing.Point(88, 328)
        Me.ComboBoxOutputFileName.Name = "ComboBoxOutputFileName"
        Me.ComboBoxOutputFileName.Size = New System.Drawing.Size(184, 21)
        Me.ComboBoxOutputFileName.TabIndex = 12
        Me.ComboBoxOutputFileName.Text = "All_r.000"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 328)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "File out"
        '
        'ButtonSelectFolderOut
        '
        Me.ButtonSelectFolderOut.Location = New System.Drawing.Point(8, 296)
        Me.ButtonSelectFolderOut.Name = "ButtonSelectFolderOut"
        Me.ButtonSelectFolderOut.Size = New System.Drawing.Size(72, 24)
        Me.ButtonSelectFolderOut.TabIndex = 14
        Me.ButtonSelectFolderOut.Text = "Folder out"
        '
        'ComboBoxBinaryText
        '
        Me.ComboBoxBinaryText.Items.AddRange(New Object() {"Binary file", "ASCII file"})
        Me.ComboBoxBinaryText.Location = New System.Drawing.Point(16, 360)
        Me.ComboBoxBinaryText.Name = "ComboBoxBinaryText"
        Me.ComboBoxBinaryText.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxBinaryText.TabIndex = 15
        Me.ComboBoxBinaryText.Text = "Binary file"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Pattern)
        Me.Panel1.Controls.Add(Me.ComboBoxTextPattern)
        Me.Panel1.Controls.Add(Me.ButtonFileList)
        Me.Panel1.Controls.Add(Me.TextBoxInputPath)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 64)
        Me.Panel1.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Or"
        '
        'Buttonselectfiles
        '
        Me.Buttonselectfiles.Location = New System.Drawing.Point(32, 76)
        Me.Buttonselectfiles.Name = "Buttonselectfiles"
        Me.Buttonselectfiles.Size = New System.Drawing.Size(72, 24)
        Me.Buttonselectfiles.TabIndex = 18
        Me.Buttonselectfiles.Text = "Select files"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(136, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Drop files"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(112, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Or"
        '
        'Buttonclear
        '
        Me.Buttonclear.Location = New System.Drawing.Point(192, 104)
        Me.Buttonclear.Name = "Buttonclear"
        Me.Buttonclear.Size = New System.Drawing.Size(64, 24)
        Me.Buttonclear.TabIndex = 21
        Me.Buttonclear.Text = "Clear"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(278, 388)
        Me.Controls.Add(Me.Buttonclear)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Buttonselectfiles)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBoxBinaryText)
        Me.Controls.Add(Me.ButtonSelectFolderOut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxOutputFileName)
        Me.Controls.Add(Me.TextBoxOuputFolder)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.Labelnumber)
        Me.Controls.Add(Me.TextBoxFiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Assemble files  Ver2."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
