Partial Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.programStartup = New System.Windows.Forms.Timer(Me.components)
        Me.startupDefault = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.addRemovePrograms = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.newProgsScroll = New System.Windows.Forms.Panel()
        Me.megaList = New System.Windows.Forms.Panel()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.menuBTNclicked = New System.Windows.Forms.Label()
        Me.back2main = New System.Windows.Forms.Button()
        Me.myBox = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.myBoxContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.previewTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tracksViewer = New System.Windows.Forms.Panel()
        Me.tracksViewerProgName = New System.Windows.Forms.Label()
        Me.tracksViewerPic = New System.Windows.Forms.PictureBox()
        Me.tracksViewerTitle = New System.Windows.Forms.Label()
        Me.tracksViewerDBitemID = New System.Windows.Forms.Label()
        Me.tracksViewerAmount = New System.Windows.Forms.Label()
        Me.tracksViewerBox = New System.Windows.Forms.TextBox()
        Me.backFromTracksViewer = New System.Windows.Forms.Button()
        Me.expressCalcTimer = New System.Windows.Forms.Timer(Me.components)
        Me.totalBytesRefresher = New System.Windows.Forms.Timer(Me.components)
        Me.mainWindow = New System.Windows.Forms.Panel()
        Me.totalBytes = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cleaningPorgress = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.cleaningERRbox = New System.Windows.Forms.TextBox()
        Me.Label26x = New System.Windows.Forms.Label()
        Me.groupCleaningExpressCalc = New System.Windows.Forms.Label()
        Me.tempExpressCalc4cleaning = New System.Windows.Forms.Label()
        Me.systemCleaningStatus = New System.Windows.Forms.Label()
        Me.LinkLabel7x = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6x = New System.Windows.Forms.LinkLabel()
        Me.startCleanUp = New System.Windows.Forms.Timer(Me.components)
        Me.cleaningRefresher = New System.Windows.Forms.Timer(Me.components)
        Me.Preferences = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Preferences3 = New System.Windows.Forms.Panel()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LanguageBox = New System.Windows.Forms.ComboBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Preferences1 = New System.Windows.Forms.Panel()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Preferences2 = New System.Windows.Forms.Panel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.deleteMethodCombo = New System.Windows.Forms.ComboBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Preferences4 = New System.Windows.Forms.Panel()
        Me.customItems = New System.Windows.Forms.ListBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Preferences6 = New System.Windows.Forms.Panel()
        Me.learnMoreButton = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.killSelectedProcessButton = New System.Windows.Forms.Button()
        Me.RefreshTaskManagerButton = New System.Windows.Forms.Button()
        Me.taskManItems = New System.Windows.Forms.ListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Preferences7 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.closeTheseApps = New System.Windows.Forms.ListBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Preferences8 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Preferences5 = New System.Windows.Forms.Panel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.PreferencesSD = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.tasksDBtemp = New System.Windows.Forms.ListBox()
        Me.groupsDBtemp = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.solutionsProblems = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.startupDefault.SuspendLayout()
        Me.addRemovePrograms.SuspendLayout()
        Me.megaList.SuspendLayout()
        Me.tracksViewer.SuspendLayout()
        CType(Me.tracksViewerPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mainWindow.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cleaningPorgress.SuspendLayout()
        Me.Preferences.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Preferences3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Preferences1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Preferences2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Preferences4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Preferences6.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Preferences7.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Preferences8.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Preferences5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.PreferencesSD.SuspendLayout()
        Me.solutionsProblems.SuspendLayout()
        Me.SuspendLayout()
        '
        'programStartup
        '
        Me.programStartup.Enabled = True
        Me.programStartup.Interval = 1
        '
        'startupDefault
        '
        Me.startupDefault.BackColor = System.Drawing.Color.White
        Me.startupDefault.Controls.Add(Me.ProgressBar1)
        Me.startupDefault.Controls.Add(Me.Label30)
        Me.startupDefault.Controls.Add(Me.Label1)
        Me.startupDefault.Location = New System.Drawing.Point(0, 0)
        Me.startupDefault.Name = "startupDefault"
        Me.startupDefault.Size = New System.Drawing.Size(700, 550)
        Me.startupDefault.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(175, 520)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(350, 16)
        Me.ProgressBar1.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(694, 64)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "WIPE"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(172, 497)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(353, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "startuip default"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'addRemovePrograms
        '
        Me.addRemovePrograms.BackColor = System.Drawing.Color.White
        Me.addRemovePrograms.Controls.Add(Me.Button1)
        Me.addRemovePrograms.Controls.Add(Me.newProgsScroll)
        Me.addRemovePrograms.Location = New System.Drawing.Point(0, 580)
        Me.addRemovePrograms.Name = "addRemovePrograms"
        Me.addRemovePrograms.Size = New System.Drawing.Size(700, 550)
        Me.addRemovePrograms.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Maroon
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(490, 500)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(195, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "...dashboard..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'newProgsScroll
        '
        Me.newProgsScroll.AutoScroll = True
        Me.newProgsScroll.BackColor = System.Drawing.Color.Transparent
        Me.newProgsScroll.Location = New System.Drawing.Point(0, 35)
        Me.newProgsScroll.Name = "newProgsScroll"
        Me.newProgsScroll.Size = New System.Drawing.Size(700, 446)
        Me.newProgsScroll.TabIndex = 3
        '
        'megaList
        '
        Me.megaList.BackColor = System.Drawing.Color.White
        Me.megaList.Controls.Add(Me.Button17)
        Me.megaList.Controls.Add(Me.Button14)
        Me.megaList.Controls.Add(Me.menuBTNclicked)
        Me.megaList.Controls.Add(Me.back2main)
        Me.megaList.Controls.Add(Me.myBox)
        Me.megaList.Location = New System.Drawing.Point(1502, 552)
        Me.megaList.Name = "megaList"
        Me.megaList.Size = New System.Drawing.Size(700, 550)
        Me.megaList.TabIndex = 2
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.White
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(15, 500)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(195, 35)
        Me.Button17.TabIndex = 8
        Me.Button17.Text = "...defaults..."
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Maroon
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.Location = New System.Drawing.Point(490, 500)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(195, 35)
        Me.Button14.TabIndex = 7
        Me.Button14.Text = "start cleanup"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'menuBTNclicked
        '
        Me.menuBTNclicked.AutoSize = True
        Me.menuBTNclicked.Location = New System.Drawing.Point(227, 490)
        Me.menuBTNclicked.Name = "menuBTNclicked"
        Me.menuBTNclicked.Size = New System.Drawing.Size(88, 16)
        Me.menuBTNclicked.TabIndex = 2
        Me.menuBTNclicked.Text = "menuBTNclicked"
        Me.menuBTNclicked.Visible = False
        '
        'back2main
        '
        Me.back2main.BackColor = System.Drawing.Color.White
        Me.back2main.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.back2main.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.back2main.ForeColor = System.Drawing.Color.Black
        Me.back2main.Location = New System.Drawing.Point(289, 500)
        Me.back2main.Name = "back2main"
        Me.back2main.Size = New System.Drawing.Size(195, 35)
        Me.back2main.TabIndex = 1
        Me.back2main.Text = "...back..."
        Me.back2main.UseVisualStyleBackColor = False
        '
        'myBox
        '
        Me.myBox.AutoScroll = True
        Me.myBox.BackColor = System.Drawing.Color.White
        Me.myBox.Location = New System.Drawing.Point(0, 0)
        Me.myBox.Name = "myBox"
        Me.myBox.Size = New System.Drawing.Size(700, 487)
        Me.myBox.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(1456, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "mega list"
        '
        'myBoxContextMenuStrip
        '
        Me.myBoxContextMenuStrip.Name = "myBoxContextMenuStrip"
        Me.myBoxContextMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        'tracksViewer
        '
        Me.tracksViewer.BackColor = System.Drawing.Color.White
        Me.tracksViewer.Controls.Add(Me.tracksViewerProgName)
        Me.tracksViewer.Controls.Add(Me.tracksViewerPic)
        Me.tracksViewer.Controls.Add(Me.tracksViewerTitle)
        Me.tracksViewer.Controls.Add(Me.tracksViewerDBitemID)
        Me.tracksViewer.Controls.Add(Me.tracksViewerAmount)
        Me.tracksViewer.Controls.Add(Me.tracksViewerBox)
        Me.tracksViewer.Controls.Add(Me.backFromTracksViewer)
        Me.tracksViewer.Location = New System.Drawing.Point(756, 834)
        Me.tracksViewer.Name = "tracksViewer"
        Me.tracksViewer.Size = New System.Drawing.Size(700, 550)
        Me.tracksViewer.TabIndex = 3
        '
        'tracksViewerProgName
        '
        Me.tracksViewerProgName.AutoSize = True
        Me.tracksViewerProgName.BackColor = System.Drawing.Color.Transparent
        Me.tracksViewerProgName.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tracksViewerProgName.ForeColor = System.Drawing.Color.Black
        Me.tracksViewerProgName.Location = New System.Drawing.Point(72, 10)
        Me.tracksViewerProgName.Name = "tracksViewerProgName"
        Me.tracksViewerProgName.Size = New System.Drawing.Size(59, 22)
        Me.tracksViewerProgName.TabIndex = 8
        Me.tracksViewerProgName.Text = "Label2"
        '
        'tracksViewerPic
        '
        Me.tracksViewerPic.Location = New System.Drawing.Point(23, 28)
        Me.tracksViewerPic.Name = "tracksViewerPic"
        Me.tracksViewerPic.Size = New System.Drawing.Size(32, 32)
        Me.tracksViewerPic.TabIndex = 7
        Me.tracksViewerPic.TabStop = False
        '
        'tracksViewerTitle
        '
        Me.tracksViewerTitle.AutoSize = True
        Me.tracksViewerTitle.BackColor = System.Drawing.Color.Transparent
        Me.tracksViewerTitle.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tracksViewerTitle.Location = New System.Drawing.Point(72, 32)
        Me.tracksViewerTitle.Name = "tracksViewerTitle"
        Me.tracksViewerTitle.Size = New System.Drawing.Size(56, 22)
        Me.tracksViewerTitle.TabIndex = 6
        Me.tracksViewerTitle.Text = "Label2"
        '
        'tracksViewerDBitemID
        '
        Me.tracksViewerDBitemID.AutoSize = True
        Me.tracksViewerDBitemID.Location = New System.Drawing.Point(527, 0)
        Me.tracksViewerDBitemID.Name = "tracksViewerDBitemID"
        Me.tracksViewerDBitemID.Size = New System.Drawing.Size(122, 16)
        Me.tracksViewerDBitemID.TabIndex = 5
        Me.tracksViewerDBitemID.Text = "tracksViewerDBitemID"
        Me.tracksViewerDBitemID.Visible = False
        '
        'tracksViewerAmount
        '
        Me.tracksViewerAmount.AutoSize = True
        Me.tracksViewerAmount.BackColor = System.Drawing.Color.Transparent
        Me.tracksViewerAmount.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tracksViewerAmount.ForeColor = System.Drawing.Color.Black
        Me.tracksViewerAmount.Location = New System.Drawing.Point(72, 55)
        Me.tracksViewerAmount.Name = "tracksViewerAmount"
        Me.tracksViewerAmount.Size = New System.Drawing.Size(18, 22)
        Me.tracksViewerAmount.TabIndex = 4
        Me.tracksViewerAmount.Text = "0"
        '
        'tracksViewerBox
        '
        Me.tracksViewerBox.Location = New System.Drawing.Point(0, 84)
        Me.tracksViewerBox.Multiline = True
        Me.tracksViewerBox.Name = "tracksViewerBox"
        Me.tracksViewerBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tracksViewerBox.Size = New System.Drawing.Size(700, 405)
        Me.tracksViewerBox.TabIndex = 3
        Me.tracksViewerBox.WordWrap = False
        '
        'backFromTracksViewer
        '
        Me.backFromTracksViewer.BackColor = System.Drawing.Color.Maroon
        Me.backFromTracksViewer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.backFromTracksViewer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.backFromTracksViewer.ForeColor = System.Drawing.Color.White
        Me.backFromTracksViewer.Location = New System.Drawing.Point(490, 500)
        Me.backFromTracksViewer.Name = "backFromTracksViewer"
        Me.backFromTracksViewer.Size = New System.Drawing.Size(195, 35)
        Me.backFromTracksViewer.TabIndex = 2
        Me.backFromTracksViewer.Text = "...back..."
        Me.backFromTracksViewer.UseVisualStyleBackColor = False
        '
        'expressCalcTimer
        '
        Me.expressCalcTimer.Enabled = True
        '
        'totalBytesRefresher
        '
        Me.totalBytesRefresher.Interval = 50
        '
        'mainWindow
        '
        Me.mainWindow.BackColor = System.Drawing.Color.White
        Me.mainWindow.Controls.Add(Me.totalBytes)
        Me.mainWindow.Controls.Add(Me.LinkLabel2)
        Me.mainWindow.Controls.Add(Me.Label36)
        Me.mainWindow.Controls.Add(Me.Label4)
        Me.mainWindow.Controls.Add(Me.Button3)
        Me.mainWindow.Controls.Add(Me.LinkLabel6)
        Me.mainWindow.Controls.Add(Me.Button2)
        Me.mainWindow.Controls.Add(Me.Button4)
        Me.mainWindow.Controls.Add(Me.PictureBox1)
        Me.mainWindow.Controls.Add(Me.Label3)
        Me.mainWindow.Location = New System.Drawing.Point(1294, 589)
        Me.mainWindow.Name = "mainWindow"
        Me.mainWindow.Size = New System.Drawing.Size(700, 550)
        Me.mainWindow.TabIndex = 6
        '
        'totalBytes
        '
        Me.totalBytes.AutoSize = True
        Me.totalBytes.BackColor = System.Drawing.Color.Transparent
        Me.totalBytes.Font = New System.Drawing.Font("Trebuchet MS", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.totalBytes.ForeColor = System.Drawing.Color.Black
        Me.totalBytes.Location = New System.Drawing.Point(30, 229)
        Me.totalBytes.Name = "totalBytes"
        Me.totalBytes.Size = New System.Drawing.Size(39, 46)
        Me.totalBytes.TabIndex = 5
        Me.totalBytes.Text = "0"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(35, 284)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(71, 18)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        Me.LinkLabel2.Visible = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label36.Location = New System.Drawing.Point(20, 86)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(389, 108)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "Welcome! This program can delete computer garbage like: browsing history, cookies," &
    " temp files, cache, logs and much more! It will look in Windows OS and in many o" &
    "ther third-party programs."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 58)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "WIPE"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Maroon
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(490, 500)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(195, 35)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "start cleanup"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel6.Location = New System.Drawing.Point(19, 466)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(85, 22)
        Me.LinkLabel6.TabIndex = 11
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "LinkLabel6"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(289, 500)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(195, 35)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "to megalist"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(15, 500)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(195, 35)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "preferences"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(38, 284)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "main window"
        '
        'cleaningPorgress
        '
        Me.cleaningPorgress.BackColor = System.Drawing.Color.White
        Me.cleaningPorgress.Controls.Add(Me.Button7)
        Me.cleaningPorgress.Controls.Add(Me.Button8)
        Me.cleaningPorgress.Controls.Add(Me.LinkLabel8)
        Me.cleaningPorgress.Controls.Add(Me.cleaningERRbox)
        Me.cleaningPorgress.Controls.Add(Me.Label26x)
        Me.cleaningPorgress.Controls.Add(Me.groupCleaningExpressCalc)
        Me.cleaningPorgress.Controls.Add(Me.tempExpressCalc4cleaning)
        Me.cleaningPorgress.Controls.Add(Me.systemCleaningStatus)
        Me.cleaningPorgress.Location = New System.Drawing.Point(726, 15)
        Me.cleaningPorgress.Name = "cleaningPorgress"
        Me.cleaningPorgress.Size = New System.Drawing.Size(700, 550)
        Me.cleaningPorgress.TabIndex = 7
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Maroon
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(490, 500)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(195, 35)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "...back..."
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(490, 500)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(195, 35)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "...stop..."
        Me.Button8.UseVisualStyleBackColor = False
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel8.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel8.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel8.Location = New System.Drawing.Point(30, 187)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(192, 18)
        Me.LinkLabel8.TabIndex = 18
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "click here for more information"
        '
        'cleaningERRbox
        '
        Me.cleaningERRbox.Location = New System.Drawing.Point(580, 10)
        Me.cleaningERRbox.Multiline = True
        Me.cleaningERRbox.Name = "cleaningERRbox"
        Me.cleaningERRbox.Size = New System.Drawing.Size(117, 46)
        Me.cleaningERRbox.TabIndex = 17
        Me.cleaningERRbox.Visible = False
        '
        'Label26x
        '
        Me.Label26x.AutoSize = True
        Me.Label26x.BackColor = System.Drawing.Color.Transparent
        Me.Label26x.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26x.Location = New System.Drawing.Point(31, 160)
        Me.Label26x.Name = "Label26x"
        Me.Label26x.Size = New System.Drawing.Size(179, 18)
        Me.Label26x.TabIndex = 16
        Me.Label26x.Text = "some items was not cleaned"
        '
        'groupCleaningExpressCalc
        '
        Me.groupCleaningExpressCalc.AutoSize = True
        Me.groupCleaningExpressCalc.BackColor = System.Drawing.Color.Transparent
        Me.groupCleaningExpressCalc.Font = New System.Drawing.Font("Trebuchet MS", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.groupCleaningExpressCalc.ForeColor = System.Drawing.Color.Black
        Me.groupCleaningExpressCalc.Location = New System.Drawing.Point(28, 96)
        Me.groupCleaningExpressCalc.Name = "groupCleaningExpressCalc"
        Me.groupCleaningExpressCalc.Size = New System.Drawing.Size(34, 40)
        Me.groupCleaningExpressCalc.TabIndex = 2
        Me.groupCleaningExpressCalc.Text = "0"
        '
        'tempExpressCalc4cleaning
        '
        Me.tempExpressCalc4cleaning.AutoSize = True
        Me.tempExpressCalc4cleaning.BackColor = System.Drawing.Color.Transparent
        Me.tempExpressCalc4cleaning.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tempExpressCalc4cleaning.Location = New System.Drawing.Point(23, 506)
        Me.tempExpressCalc4cleaning.Name = "tempExpressCalc4cleaning"
        Me.tempExpressCalc4cleaning.Size = New System.Drawing.Size(162, 18)
        Me.tempExpressCalc4cleaning.TabIndex = 1
        Me.tempExpressCalc4cleaning.Text = "tempExpressCalc4cleaning"
        Me.tempExpressCalc4cleaning.Visible = False
        '
        'systemCleaningStatus
        '
        Me.systemCleaningStatus.AutoSize = True
        Me.systemCleaningStatus.BackColor = System.Drawing.Color.Transparent
        Me.systemCleaningStatus.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.systemCleaningStatus.Location = New System.Drawing.Point(32, 60)
        Me.systemCleaningStatus.Name = "systemCleaningStatus"
        Me.systemCleaningStatus.Size = New System.Drawing.Size(180, 24)
        Me.systemCleaningStatus.TabIndex = 0
        Me.systemCleaningStatus.Text = "...cleaning status..."
        '
        'LinkLabel7x
        '
        Me.LinkLabel7x.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7x.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel7x.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel7x.Location = New System.Drawing.Point(21, 350)
        Me.LinkLabel7x.Name = "LinkLabel7x"
        Me.LinkLabel7x.Size = New System.Drawing.Size(659, 48)
        Me.LinkLabel7x.TabIndex = 15
        Me.LinkLabel7x.TabStop = True
        Me.LinkLabel7x.Text = "generate report"
        '
        'LinkLabel6x
        '
        Me.LinkLabel6x.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6x.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel6x.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6x.Location = New System.Drawing.Point(21, 270)
        Me.LinkLabel6x.Name = "LinkLabel6x"
        Me.LinkLabel6x.Size = New System.Drawing.Size(659, 47)
        Me.LinkLabel6x.TabIndex = 14
        Me.LinkLabel6x.TabStop = True
        Me.LinkLabel6x.Text = "Solution 2. Run with admin, click here"
        '
        'Preferences
        '
        Me.Preferences.BackColor = System.Drawing.Color.White
        Me.Preferences.Controls.Add(Me.Button5)
        Me.Preferences.Controls.Add(Me.TabControl1)
        Me.Preferences.Controls.Add(Me.Button18)
        Me.Preferences.Location = New System.Drawing.Point(1534, 474)
        Me.Preferences.Name = "Preferences"
        Me.Preferences.Size = New System.Drawing.Size(700, 550)
        Me.Preferences.TabIndex = 8
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Maroon
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(490, 500)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(195, 35)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "...apply..."
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(15, 49)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(672, 445)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Preferences3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(664, 416)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Preferences3
        '
        Me.Preferences3.BackColor = System.Drawing.Color.Transparent
        Me.Preferences3.Controls.Add(Me.CheckBox12)
        Me.Preferences3.Controls.Add(Me.CheckBox10)
        Me.Preferences3.Controls.Add(Me.Label25)
        Me.Preferences3.Controls.Add(Me.LanguageBox)
        Me.Preferences3.Controls.Add(Me.CheckBox8)
        Me.Preferences3.Controls.Add(Me.CheckBox7)
        Me.Preferences3.Controls.Add(Me.Label11)
        Me.Preferences3.Controls.Add(Me.CheckBox3)
        Me.Preferences3.Controls.Add(Me.CheckBox2)
        Me.Preferences3.Controls.Add(Me.Label8)
        Me.Preferences3.Location = New System.Drawing.Point(20, 20)
        Me.Preferences3.Name = "Preferences3"
        Me.Preferences3.Size = New System.Drawing.Size(620, 380)
        Me.Preferences3.TabIndex = 12
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Enabled = False
        Me.CheckBox12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(3, 152)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(161, 20)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.Text = "hide background image"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox10.Location = New System.Drawing.Point(3, 127)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(185, 20)
        Me.CheckBox10.TabIndex = 10
        Me.CheckBox10.Text = "always detect app changes"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label25.Location = New System.Drawing.Point(0, 186)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 16)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Label25"
        '
        'LanguageBox
        '
        Me.LanguageBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LanguageBox.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LanguageBox.FormattingEnabled = True
        Me.LanguageBox.Location = New System.Drawing.Point(3, 210)
        Me.LanguageBox.Name = "LanguageBox"
        Me.LanguageBox.Size = New System.Drawing.Size(227, 26)
        Me.LanguageBox.TabIndex = 8
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(3, 102)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(414, 20)
        Me.CheckBox8.TabIndex = 6
        Me.CheckBox8.Text = "During cleanup close running programs automatically, don't ask me"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(3, 77)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(294, 20)
        Me.CheckBox7.TabIndex = 5
        Me.CheckBox7.Text = "Show desktop shortcut to clean and shutdown"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 242)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(617, 52)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "warning! if starting as admin user, settings will be taken from admin user"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(3, 52)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(271, 20)
        Me.CheckBox3.TabIndex = 3
        Me.CheckBox3.Text = "start program with administrative privileges"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(3, 27)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(158, 20)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "show desktop chortcut"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, -4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 22)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "main"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Preferences1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(664, 416)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Preferences1
        '
        Me.Preferences1.Controls.Add(Me.CheckBox16)
        Me.Preferences1.Controls.Add(Me.CheckBox11)
        Me.Preferences1.Controls.Add(Me.CheckBox6)
        Me.Preferences1.Controls.Add(Me.Label10)
        Me.Preferences1.Controls.Add(Me.CheckBox4)
        Me.Preferences1.Controls.Add(Me.CheckBox1)
        Me.Preferences1.Controls.Add(Me.Label5)
        Me.Preferences1.Location = New System.Drawing.Point(20, 20)
        Me.Preferences1.Name = "Preferences1"
        Me.Preferences1.Size = New System.Drawing.Size(620, 380)
        Me.Preferences1.TabIndex = 9
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox16.Location = New System.Drawing.Point(20, 128)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(290, 20)
        Me.CheckBox16.TabIndex = 11
        Me.CheckBox16.Text = "Hide program icons in the menu (loads faster)"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox11.Location = New System.Drawing.Point(20, 102)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(266, 20)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.Text = "show basic menu, without program listing"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(20, 77)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(308, 20)
        Me.CheckBox6.TabIndex = 9
        Me.CheckBox6.Text = "show estimated amount of tracks in popup menu"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(620, 41)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "warning! if starting as admin user, settings will be taken from admin user"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(20, 52)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(282, 20)
        Me.CheckBox4.TabIndex = 2
        Me.CheckBox4.Text = "start tray agent with administrative privileges"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(3, 27)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "start tray agent on windows startup"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, -3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 22)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "tray"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Preferences2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(664, 416)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Preferences2
        '
        Me.Preferences2.BackColor = System.Drawing.Color.Transparent
        Me.Preferences2.Controls.Add(Me.LinkLabel10)
        Me.Preferences2.Controls.Add(Me.Label29)
        Me.Preferences2.Controls.Add(Me.TextBox2)
        Me.Preferences2.Controls.Add(Me.CheckBox15)
        Me.Preferences2.Controls.Add(Me.Label26)
        Me.Preferences2.Controls.Add(Me.CheckBox14)
        Me.Preferences2.Controls.Add(Me.deleteMethodCombo)
        Me.Preferences2.Controls.Add(Me.CheckBox13)
        Me.Preferences2.Controls.Add(Me.Label6)
        Me.Preferences2.Controls.Add(Me.Label24)
        Me.Preferences2.Location = New System.Drawing.Point(20, 20)
        Me.Preferences2.Name = "Preferences2"
        Me.Preferences2.Size = New System.Drawing.Size(620, 380)
        Me.Preferences2.TabIndex = 10
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel10.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel10.Location = New System.Drawing.Point(23, 265)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(77, 16)
        Me.LinkLabel10.TabIndex = 15
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "LinkLabel10"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label29.Location = New System.Drawing.Point(78, 239)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 16)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "Label29"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(26, 236)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(46, 23)
        Me.TextBox2.TabIndex = 13
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox15.Location = New System.Drawing.Point(3, 208)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(148, 20)
        Me.CheckBox15.TabIndex = 12
        Me.CheckBox15.Text = "use sdelete to delete"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(0, 82)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(602, 41)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Label26"
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox14.Location = New System.Drawing.Point(3, 176)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(269, 20)
        Me.CheckBox14.TabIndex = 10
        Me.CheckBox14.Text = "empty file after cleanup, make it zero size"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'deleteMethodCombo
        '
        Me.deleteMethodCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.deleteMethodCombo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.deleteMethodCombo.FormattingEnabled = True
        Me.deleteMethodCombo.Location = New System.Drawing.Point(3, 126)
        Me.deleteMethodCombo.Name = "deleteMethodCombo"
        Me.deleteMethodCombo.Size = New System.Drawing.Size(324, 24)
        Me.deleteMethodCombo.TabIndex = 9
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox13.Location = New System.Drawing.Point(3, 57)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(266, 20)
        Me.CheckBox13.TabIndex = 8
        Me.CheckBox13.Text = "rename file to random name before delete"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, -3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 22)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "methods"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(0, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 16)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Label24"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Preferences4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(664, 416)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Preferences4
        '
        Me.Preferences4.BackColor = System.Drawing.Color.Transparent
        Me.Preferences4.Controls.Add(Me.customItems)
        Me.Preferences4.Controls.Add(Me.Button12)
        Me.Preferences4.Controls.Add(Me.Button11)
        Me.Preferences4.Controls.Add(Me.Button10)
        Me.Preferences4.Controls.Add(Me.Label7)
        Me.Preferences4.Controls.Add(Me.Label21)
        Me.Preferences4.Location = New System.Drawing.Point(20, 20)
        Me.Preferences4.Name = "Preferences4"
        Me.Preferences4.Size = New System.Drawing.Size(620, 380)
        Me.Preferences4.TabIndex = 13
        '
        'customItems
        '
        Me.customItems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.customItems.FormattingEnabled = True
        Me.customItems.ItemHeight = 16
        Me.customItems.Location = New System.Drawing.Point(3, 105)
        Me.customItems.Name = "customItems"
        Me.customItems.Size = New System.Drawing.Size(614, 244)
        Me.customItems.TabIndex = 1
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Maroon
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(4, 66)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(150, 30)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "+ Folder"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Maroon
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(467, 66)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(150, 30)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "-"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Maroon
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(160, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 30)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "+ Files"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, -3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 22)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Custom"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(0, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(617, 47)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Label21"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Preferences6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(664, 416)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Preferences6
        '
        Me.Preferences6.BackColor = System.Drawing.Color.Transparent
        Me.Preferences6.Controls.Add(Me.learnMoreButton)
        Me.Preferences6.Controls.Add(Me.Label16)
        Me.Preferences6.Controls.Add(Me.killSelectedProcessButton)
        Me.Preferences6.Controls.Add(Me.RefreshTaskManagerButton)
        Me.Preferences6.Controls.Add(Me.taskManItems)
        Me.Preferences6.Controls.Add(Me.Label14)
        Me.Preferences6.Controls.Add(Me.Label15)
        Me.Preferences6.Location = New System.Drawing.Point(20, 20)
        Me.Preferences6.Name = "Preferences6"
        Me.Preferences6.Size = New System.Drawing.Size(620, 380)
        Me.Preferences6.TabIndex = 15
        '
        'learnMoreButton
        '
        Me.learnMoreButton.BackColor = System.Drawing.Color.Maroon
        Me.learnMoreButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.learnMoreButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.learnMoreButton.ForeColor = System.Drawing.Color.White
        Me.learnMoreButton.Location = New System.Drawing.Point(210, 295)
        Me.learnMoreButton.Name = "learnMoreButton"
        Me.learnMoreButton.Size = New System.Drawing.Size(200, 30)
        Me.learnMoreButton.TabIndex = 6
        Me.learnMoreButton.Text = "learn more"
        Me.learnMoreButton.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(207, 270)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 16)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Label16"
        '
        'killSelectedProcessButton
        '
        Me.killSelectedProcessButton.BackColor = System.Drawing.Color.Maroon
        Me.killSelectedProcessButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.killSelectedProcessButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.killSelectedProcessButton.ForeColor = System.Drawing.Color.White
        Me.killSelectedProcessButton.Location = New System.Drawing.Point(210, 328)
        Me.killSelectedProcessButton.Name = "killSelectedProcessButton"
        Me.killSelectedProcessButton.Size = New System.Drawing.Size(200, 30)
        Me.killSelectedProcessButton.TabIndex = 4
        Me.killSelectedProcessButton.Text = "kill selected"
        Me.killSelectedProcessButton.UseVisualStyleBackColor = False
        '
        'RefreshTaskManagerButton
        '
        Me.RefreshTaskManagerButton.BackColor = System.Drawing.Color.Maroon
        Me.RefreshTaskManagerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RefreshTaskManagerButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RefreshTaskManagerButton.ForeColor = System.Drawing.Color.White
        Me.RefreshTaskManagerButton.Location = New System.Drawing.Point(210, 103)
        Me.RefreshTaskManagerButton.Name = "RefreshTaskManagerButton"
        Me.RefreshTaskManagerButton.Size = New System.Drawing.Size(200, 30)
        Me.RefreshTaskManagerButton.TabIndex = 2
        Me.RefreshTaskManagerButton.Text = "refresh"
        Me.RefreshTaskManagerButton.UseVisualStyleBackColor = False
        '
        'taskManItems
        '
        Me.taskManItems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.taskManItems.FormattingEnabled = True
        Me.taskManItems.ItemHeight = 16
        Me.taskManItems.Location = New System.Drawing.Point(3, 103)
        Me.taskManItems.Name = "taskManItems"
        Me.taskManItems.Size = New System.Drawing.Size(198, 260)
        Me.taskManItems.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, -3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 22)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "task man"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(0, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(617, 73)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Runs great with administrative pribileges!"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Preferences7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(664, 416)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Preferences7
        '
        Me.Preferences7.BackColor = System.Drawing.Color.Transparent
        Me.Preferences7.Controls.Add(Me.Label18)
        Me.Preferences7.Controls.Add(Me.CheckBox5)
        Me.Preferences7.Controls.Add(Me.Button16)
        Me.Preferences7.Controls.Add(Me.closeTheseApps)
        Me.Preferences7.Controls.Add(Me.Button15)
        Me.Preferences7.Controls.Add(Me.Label17)
        Me.Preferences7.Location = New System.Drawing.Point(20, 20)
        Me.Preferences7.Name = "Preferences7"
        Me.Preferences7.Size = New System.Drawing.Size(620, 380)
        Me.Preferences7.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(0, -3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 22)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "closeApps"
        '
        'CheckBox5
        '
        Me.CheckBox5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(205, 199)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(402, 49)
        Me.CheckBox5.TabIndex = 8
        Me.CheckBox5.Text = "show popup baloon alert on close"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Maroon
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.White
        Me.Button16.Location = New System.Drawing.Point(205, 145)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(34, 33)
        Me.Button16.TabIndex = 7
        Me.Button16.Text = "-"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'closeTheseApps
        '
        Me.closeTheseApps.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.closeTheseApps.FormattingEnabled = True
        Me.closeTheseApps.ItemHeight = 16
        Me.closeTheseApps.Location = New System.Drawing.Point(3, 106)
        Me.closeTheseApps.Name = "closeTheseApps"
        Me.closeTheseApps.Size = New System.Drawing.Size(187, 228)
        Me.closeTheseApps.TabIndex = 5
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Maroon
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.White
        Me.Button15.Location = New System.Drawing.Point(205, 106)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(34, 33)
        Me.Button15.TabIndex = 6
        Me.Button15.Text = "+"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(620, 92)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Close these applications (exe names)"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Preferences8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(664, 416)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Preferences8
        '
        Me.Preferences8.BackColor = System.Drawing.Color.Transparent
        Me.Preferences8.Controls.Add(Me.TextBox1)
        Me.Preferences8.Controls.Add(Me.Label23)
        Me.Preferences8.Controls.Add(Me.Label22)
        Me.Preferences8.Controls.Add(Me.CheckBox9)
        Me.Preferences8.Controls.Add(Me.Label19)
        Me.Preferences8.Location = New System.Drawing.Point(20, 20)
        Me.Preferences8.Name = "Preferences8"
        Me.Preferences8.Size = New System.Drawing.Size(620, 380)
        Me.Preferences8.TabIndex = 17
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox1.Location = New System.Drawing.Point(24, 176)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 35)
        Me.TextBox1.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label23.Location = New System.Drawing.Point(21, 141)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Label23"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(0, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(617, 79)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Label22"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(3, 109)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(201, 20)
        Me.CheckBox9.TabIndex = 1
        Me.CheckBox9.Text = "Run on Windows startup once"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(0, -3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 22)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Run once"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Preferences5)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(664, 416)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Preferences5
        '
        Me.Preferences5.BackColor = System.Drawing.Color.Transparent
        Me.Preferences5.Controls.Add(Me.LinkLabel7)
        Me.Preferences5.Controls.Add(Me.LinkLabel5)
        Me.Preferences5.Controls.Add(Me.LinkLabel4)
        Me.Preferences5.Controls.Add(Me.LinkLabel3)
        Me.Preferences5.Controls.Add(Me.ListBox1)
        Me.Preferences5.Controls.Add(Me.PictureBox2)
        Me.Preferences5.Controls.Add(Me.Label20)
        Me.Preferences5.Controls.Add(Me.LinkLabel1)
        Me.Preferences5.Controls.Add(Me.ListBox4)
        Me.Preferences5.Controls.Add(Me.Label12)
        Me.Preferences5.Controls.Add(Me.ListBox3)
        Me.Preferences5.Controls.Add(Me.Label9)
        Me.Preferences5.Controls.Add(Me.Label13)
        Me.Preferences5.Location = New System.Drawing.Point(20, 20)
        Me.Preferences5.Name = "Preferences5"
        Me.Preferences5.Size = New System.Drawing.Size(620, 380)
        Me.Preferences5.TabIndex = 14
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(291, 194)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(80, 16)
        Me.LinkLabel7.TabIndex = 21
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "PRO version"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(291, 160)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(70, 16)
        Me.LinkLabel5.TabIndex = 20
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "LinkLabel5"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(291, 128)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(70, 16)
        Me.LinkLabel4.TabIndex = 19
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "LinkLabel4"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(291, 95)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(70, 16)
        Me.LinkLabel3.TabIndex = 18
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "LinkLabel3"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(370, 23)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(107, 20)
        Me.ListBox1.TabIndex = 17
        Me.ListBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(294, 262)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(291, 308)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 16)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Label20"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(291, 339)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(70, 16)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 16
        Me.ListBox4.Location = New System.Drawing.Point(370, 2)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(107, 20)
        Me.ListBox4.TabIndex = 13
        Me.ListBox4.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 16)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Label12"
        '
        'ListBox3
        '
        Me.ListBox3.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 18
        Me.ListBox3.Location = New System.Drawing.Point(3, 80)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(273, 274)
        Me.ListBox3.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(190, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Installed support for X programs"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, -3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 22)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "About"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.PreferencesSD)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(664, 416)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'PreferencesSD
        '
        Me.PreferencesSD.Controls.Add(Me.Button13)
        Me.PreferencesSD.Controls.Add(Me.LinkLabel9)
        Me.PreferencesSD.Controls.Add(Me.Label28)
        Me.PreferencesSD.Controls.Add(Me.Label27)
        Me.PreferencesSD.Location = New System.Drawing.Point(20, 20)
        Me.PreferencesSD.Name = "PreferencesSD"
        Me.PreferencesSD.Size = New System.Drawing.Size(620, 380)
        Me.PreferencesSD.TabIndex = 19
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Maroon
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(470, 224)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(150, 30)
        Me.Button13.TabIndex = 14
        Me.Button13.Text = "Connect"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel9.Location = New System.Drawing.Point(0, 27)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(70, 16)
        Me.LinkLabel9.TabIndex = 13
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "LinkLabel9"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label28.Location = New System.Drawing.Point(0, 55)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(617, 199)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Label28"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label27.Location = New System.Drawing.Point(0, -3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 22)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "SDelete"
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.White
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(15, 500)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(195, 35)
        Me.Button18.TabIndex = 10
        Me.Button18.Text = "...cancel..."
        Me.Button18.UseVisualStyleBackColor = False
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "Executable files|*.exe"
        '
        'tasksDBtemp
        '
        Me.tasksDBtemp.FormattingEnabled = True
        Me.tasksDBtemp.ItemHeight = 16
        Me.tasksDBtemp.Location = New System.Drawing.Point(1456, 15)
        Me.tasksDBtemp.Name = "tasksDBtemp"
        Me.tasksDBtemp.Size = New System.Drawing.Size(224, 36)
        Me.tasksDBtemp.TabIndex = 18
        '
        'groupsDBtemp
        '
        Me.groupsDBtemp.FormattingEnabled = True
        Me.groupsDBtemp.ItemHeight = 16
        Me.groupsDBtemp.Location = New System.Drawing.Point(1456, 60)
        Me.groupsDBtemp.Name = "groupsDBtemp"
        Me.groupsDBtemp.Size = New System.Drawing.Size(222, 36)
        Me.groupsDBtemp.TabIndex = 18
        '
        'OpenFileDialog3
        '
        Me.OpenFileDialog3.Filter = "SDelete tool only|sdelete.exe"
        '
        'solutionsProblems
        '
        Me.solutionsProblems.BackColor = System.Drawing.Color.White
        Me.solutionsProblems.Controls.Add(Me.Button19)
        Me.solutionsProblems.Controls.Add(Me.Label35)
        Me.solutionsProblems.Controls.Add(Me.Label34)
        Me.solutionsProblems.Controls.Add(Me.Label33)
        Me.solutionsProblems.Controls.Add(Me.Label32)
        Me.solutionsProblems.Controls.Add(Me.LinkLabel7x)
        Me.solutionsProblems.Controls.Add(Me.Label31)
        Me.solutionsProblems.Controls.Add(Me.LinkLabel6x)
        Me.solutionsProblems.Location = New System.Drawing.Point(904, 754)
        Me.solutionsProblems.Name = "solutionsProblems"
        Me.solutionsProblems.Size = New System.Drawing.Size(700, 550)
        Me.solutionsProblems.TabIndex = 20
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Maroon
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(490, 500)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(195, 35)
        Me.Button19.TabIndex = 9
        Me.Button19.Text = "...back..."
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label35.Location = New System.Drawing.Point(21, 170)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(659, 50)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "Close running programs"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label34.Location = New System.Drawing.Point(21, 320)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(659, 18)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "Send us report for investigation?"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label33.Location = New System.Drawing.Point(21, 220)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(659, 38)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Solution 1. Restart your computer. Click here."
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(21, 65)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(659, 97)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Label32"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(20, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(364, 24)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Possible solutions for cleanup problems"
        '
        'WIPE_PROGRAM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(700, 550)
        Me.Controls.Add(Me.tasksDBtemp)
        Me.Controls.Add(Me.startupDefault)
        Me.Controls.Add(Me.groupsDBtemp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.megaList)
        Me.Controls.Add(Me.addRemovePrograms)
        Me.Controls.Add(Me.solutionsProblems)
        Me.Controls.Add(Me.mainWindow)
        Me.Controls.Add(Me.tracksViewer)
        Me.Controls.Add(Me.Preferences)
        Me.Controls.Add(Me.cleaningPorgress)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "WIPE_PROGRAM"
        Me.Text = "WIPE_PROGRAM"
        Me.startupDefault.ResumeLayout(False)
        Me.addRemovePrograms.ResumeLayout(False)
        Me.megaList.ResumeLayout(False)
        Me.megaList.PerformLayout()
        Me.tracksViewer.ResumeLayout(False)
        Me.tracksViewer.PerformLayout()
        CType(Me.tracksViewerPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mainWindow.ResumeLayout(False)
        Me.mainWindow.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cleaningPorgress.ResumeLayout(False)
        Me.cleaningPorgress.PerformLayout()
        Me.Preferences.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Preferences3.ResumeLayout(False)
        Me.Preferences3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Preferences1.ResumeLayout(False)
        Me.Preferences1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Preferences2.ResumeLayout(False)
        Me.Preferences2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Preferences4.ResumeLayout(False)
        Me.Preferences4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Preferences6.ResumeLayout(False)
        Me.Preferences6.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Preferences7.ResumeLayout(False)
        Me.Preferences7.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Preferences8.ResumeLayout(False)
        Me.Preferences8.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Preferences5.ResumeLayout(False)
        Me.Preferences5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.PreferencesSD.ResumeLayout(False)
        Me.PreferencesSD.PerformLayout()
        Me.solutionsProblems.ResumeLayout(False)
        Me.solutionsProblems.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
