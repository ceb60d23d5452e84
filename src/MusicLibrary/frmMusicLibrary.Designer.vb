Namespace MusicLibrary
Partial Class frmMusicLibrary
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents _SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents btnSearchForMusic As System.Windows.Forms.Button
    Friend WithEvents btnRecordToDB As System.Windows.Forms.Button
    Friend WithEvents OpenFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMusicLibrary))
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me._SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSearchForMusic = New System.Windows.Forms.Button
        Me.btnRecordToDB = New System.Windows.Forms.Button
        Me.OpenFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar.Location = New System.Drawing.Point(0, 403)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(536, 23)
        Me.ProgressBar.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = -1
        Me.TreeView1.Size = New System.Drawing.Size(264, 403)
        Me.TreeView1.TabIndex = 1
        '
        '_SmallImageList
        '
        Me._SmallImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me._SmallImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me._SmallImageList.ImageStream = CType(resources.GetObject("_SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me._SmallImageList.TransparentColor = System.Drawing.Color.Teal
        '
        'btnSearchForMusic
        '
        Me.btnSearchForMusic.ImageIndex = 0
        Me.btnSearchForMusic.ImageList = Me._SmallImageList
        Me.btnSearchForMusic.Location = New System.Drawing.Point(302, 44)
        Me.btnSearchForMusic.Name = "btnSearchForMusic"
        Me.btnSearchForMusic.Size = New System.Drawing.Size(32, 32)
        Me.btnSearchForMusic.TabIndex = 2
        '
        'btnRecordToDB
        '
        Me.btnRecordToDB.Location = New System.Drawing.Point(400, 44)
        Me.btnRecordToDB.Name = "btnRecordToDB"
        Me.btnRecordToDB.Size = New System.Drawing.Size(76, 32)
        Me.btnRecordToDB.TabIndex = 3
        Me.btnRecordToDB.Text = "Record To Database"
        '
        'OpenFolder
        '
        Me.OpenFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.OpenFolder.ShowNewFolderButton = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(268, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Scan Directory"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(288, 200)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(208, 164)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = "Error Messages"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(276, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 6
        '
        'frmMusicLibrary
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 426)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRecordToDB)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.btnSearchForMusic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMusicLibrary"
        Me.Text = "Music Library"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
