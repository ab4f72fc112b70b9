Partial Class Form1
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbDZPFile As System.Windows.Forms.TextBox
    Friend WithEvents btnDZPfile As System.Windows.Forms.Button
    Friend WithEvents btnFolder As System.Windows.Forms.Button
    Friend WithEvents tbTargetFolder As System.Windows.Forms.TextBox
    Friend WithEvents OpenFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.tbDZPFile = New System.Windows.Forms.TextBox()
        Me.btnDZPfile = New System.Windows.Forms.Button()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.tbTargetFolder = New System.Windows.Forms.TextBox()
        Me.OpenFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFile
        '
        Me.OpenFile.DefaultExt = "rtf"
        Me.OpenFile.Filter = "DataSpace Zip Files (*.dzp)|*.dzp"
        Me.OpenFile.Title = "Open"
        '
        'tbDZPFile
        '
        Me.tbDZPFile.Enabled = False
        Me.tbDZPFile.Location = New System.Drawing.Point(280, 144)
        Me.tbDZPFile.Name = "tbDZPFile"
        Me.tbDZPFile.Size = New System.Drawing.Size(264, 20)
        Me.tbDZPFile.TabIndex = 0
        Me.tbDZPFile.Text = ""
        '
        'btnDZPfile
        '
        Me.btnDZPfile.BackColor = System.Drawing.Color.SkyBlue
        Me.btnDZPfile.Image = CType(resources.GetObject("btnDZPfile.Image"), System.Drawing.Image)
        Me.btnDZPfile.Location = New System.Drawing.Point(552, 144)
        Me.btnDZPfile.Name = "btnDZPfile"
        Me.btnDZPfile.Size = New System.Drawing.Size(48, 24)
        Me.btnDZPfile.TabIndex = 1
        '
        'btnFolder
        '
        Me.btnFolder.BackColor = System.Drawing.Color.SkyBlue
        Me.btnFolder.Image = CType(resources.GetObject("btnFolder.Image"), System.Drawing.Image)
        Me.btnFolder.Location = New System.Drawing.Point(552, 184)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(48, 24)
        Me.btnFolder.TabIndex = 3
        '
        'tbTargetFolder
        '
        Me.tbTargetFolder.Enabled = False
        Me.tbTargetFolder.Location = New System.Drawing.Point(280, 184)
        Me.tbTargetFolder.Name = "tbTargetFolder"
        Me.tbTargetFolder.Size = New System.Drawing.Size(264, 20)
        Me.tbTargetFolder.TabIndex = 2
        Me.tbTargetFolder.Text = ""
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SkyBlue
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(152, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 32)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Decompress"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 56)
        Me.Label1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 24)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(328, 336)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(144, 16)
        Me.LblVersion.TabIndex = 8
        Me.LblVersion.Text = "Version"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(512, 256)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 96)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 272)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(400, 80)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'toolTip
        '
        Me.toolTip.AutomaticDelay = 200
        Me.toolTip.AutoPopDelay = 2000
        Me.toolTip.InitialDelay = 40
        Me.toolTip.ReshowDelay = 40
        Me.toolTip.ShowAlways = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SkyBlue
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(312, 216)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(152, 32)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Close Tool"
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(8, 16)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(592, 32)
        Me.LblStatus.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblStatus)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 56)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(632, 354)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnFolder)
        Me.Controls.Add(Me.tbTargetFolder)
        Me.Controls.Add(Me.btnDZPfile)
        Me.Controls.Add(Me.tbDZPFile)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "DataSpace Consult On-Line Decompression Application"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
