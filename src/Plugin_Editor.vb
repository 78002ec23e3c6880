Partial Public Class Plugin_Editor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Me.Welcome = New System.Windows.Forms.Panel()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.pluginListView = New System.Windows.Forms.ListView()
        Me.ImageList4plugins = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.selectedItem = New System.Windows.Forms.Label()
        Me.AddNewPlugin = New System.Windows.Forms.Panel()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.editPlugin = New System.Windows.Forms.Panel()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.detectionPlugin = New System.Windows.Forms.Panel()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.itemEditor = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.param1i = New System.Windows.Forms.Label()
        Me.param2i = New System.Windows.Forms.Label()
        Me.param3i = New System.Windows.Forms.Label()
        Me.param4i = New System.Windows.Forms.Label()
        Me.param5i = New System.Windows.Forms.Label()
        Me.param5 = New System.Windows.Forms.TextBox()
        Me.param4 = New System.Windows.Forms.TextBox()
        Me.param3 = New System.Windows.Forms.TextBox()
        Me.param2 = New System.Windows.Forms.TextBox()
        Me.param1 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.itemList = New System.Windows.Forms.ListBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.actionID = New System.Windows.Forms.Label()
        Me.itemID = New System.Windows.Forms.Label()
        Me.genInfo = New System.Windows.Forms.Panel()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.executionResultsPanel = New System.Windows.Forms.Panel()
        Me.expressCalc = New System.Windows.Forms.Label()
        Me.executionResults = New System.Windows.Forms.TextBox()
        Me.executionErrors = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.ExpressCalcTimer = New System.Windows.Forms.Timer(Me.components)
        Me.editorStart = New System.Windows.Forms.Timer(Me.components)
        Me.ParamsChangedBlink = New System.Windows.Forms.Timer(Me.components)
        Me.Welcome.SuspendLayout
        CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.AddNewPlugin.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictureBox5,System.ComponentModel.ISupportInitialize).BeginInit
        Me.editPlugin.SuspendLayout
        CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.detectionPlugin.SuspendLayout
        Me.itemEditor.SuspendLayout
        CType(Me.PictureBox4,System.ComponentModel.ISupportInitialize).BeginInit
        Me.genInfo.SuspendLayout
        Me.executionResultsPanel.SuspendLayout
        Me.SuspendLayout
        '
        'Welcome
        '
        Me.Welcome.Controls.Add(Me.Button28)
        Me.Welcome.Controls.Add(Me.Button26)
        Me.Welcome.Controls.Add(Me.Button24)
        Me.Welcome.Controls.Add(Me.Label26)
        Me.Welcome.Controls.Add(Me.ProgressBar1)
        Me.Welcome.Controls.Add(Me.Button23)
        Me.Welcome.Controls.Add(Me.Button21)
        Me.Welcome.Controls.Add(Me.TextBox15)
        Me.Welcome.Controls.Add(Me.TextBox14)
        Me.Welcome.Controls.Add(Me.Label22)
        Me.Welcome.Controls.Add(Me.Label21)
        Me.Welcome.Controls.Add(Me.Button20)
        Me.Welcome.Controls.Add(Me.pluginListView)
        Me.Welcome.Controls.Add(Me.TextBox10)
        Me.Welcome.Controls.Add(Me.Button8)
        Me.Welcome.Controls.Add(Me.Label11)
        Me.Welcome.Controls.Add(Me.PictureBox2)
        Me.Welcome.Controls.Add(Me.Button1)
        Me.Welcome.Location = New System.Drawing.Point(626, 628)
        Me.Welcome.Name = "Welcome"
        Me.Welcome.Size = New System.Drawing.Size(600, 520)
        Me.Welcome.TabIndex = 0
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(350, 47)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(105, 21)
        Me.Button28.TabIndex = 30
        Me.Button28.Text = "ZIP Plugins"
        Me.Button28.UseVisualStyleBackColor = true
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(281, 429)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(111, 21)
        Me.Button26.TabIndex = 29
        Me.Button26.Text = "Find eng title"
        Me.Button26.UseVisualStyleBackColor = true
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(461, 46)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(117, 22)
        Me.Button24.TabIndex = 28
        Me.Button24.Text = "analize installed"
        Me.Button24.UseVisualStyleBackColor = true
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Location = New System.Drawing.Point(25, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "..."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(108, 502)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(118, 15)
        Me.ProgressBar1.TabIndex = 26
        Me.ProgressBar1.Visible = false
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(281, 410)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(111, 21)
        Me.Button23.TabIndex = 25
        Me.Button23.Text = "Check Eng Trans"
        Me.Button23.UseVisualStyleBackColor = true
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.Location = New System.Drawing.Point(488, 414)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(90, 30)
        Me.Button21.TabIndex = 24
        Me.Button21.Text = "Refresh"
        Me.Button21.UseVisualStyleBackColor = false
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.LightGray
        Me.TextBox15.Location = New System.Drawing.Point(123, 430)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(134, 21)
        Me.TextBox15.TabIndex = 23
        Me.TextBox15.Text = "ALWAYS-INSTALLED-ON"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.LightGray
        Me.TextBox14.Location = New System.Drawing.Point(20, 430)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(97, 21)
        Me.TextBox14.TabIndex = 22
        Me.TextBox14.Text = "DETECTION"
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Location = New System.Drawing.Point(17, 414)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(197, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Custom column info (section, var name)"
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Location = New System.Drawing.Point(17, 464)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Search plugin"
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.DarkRed
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.Location = New System.Drawing.Point(261, 480)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(20, 23)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "X"
        Me.Button20.UseVisualStyleBackColor = false
        '
        'pluginListView
        '
        Me.pluginListView.AutoArrange = false
        Me.pluginListView.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.pluginListView.FullRowSelect = true
        Me.pluginListView.GridLines = true
        Me.pluginListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.pluginListView.LargeImageList = Me.ImageList4plugins
        Me.pluginListView.Location = New System.Drawing.Point(20, 74)
        Me.pluginListView.MultiSelect = false
        Me.pluginListView.Name = "pluginListView"
        Me.pluginListView.Size = New System.Drawing.Size(558, 328)
        Me.pluginListView.SmallImageList = Me.ImageList4plugins
        Me.pluginListView.TabIndex = 16
        Me.pluginListView.UseCompatibleStateImageBehavior = false
        Me.pluginListView.View = System.Windows.Forms.View.Details
        '
        'ImageList4plugins
        '
        Me.ImageList4plugins.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList4plugins.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList4plugins.TransparentColor = System.Drawing.Color.Transparent
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.TextBox10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox10.Location = New System.Drawing.Point(20, 480)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(235, 23)
        Me.TextBox10.TabIndex = 14
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(392, 473)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 30)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "Duplicate"
        Me.Button8.UseVisualStyleBackColor = false
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 25)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Loading..."
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(546, 9)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = false
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DarkRed
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(488, 473)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Create"
        Me.Button1.UseVisualStyleBackColor = false
        '
        'selectedItem
        '
        Me.selectedItem.AutoSize = true
        Me.selectedItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.selectedItem.Location = New System.Drawing.Point(1040, 0)
        Me.selectedItem.Name = "selectedItem"
        Me.selectedItem.Size = New System.Drawing.Size(83, 13)
        Me.selectedItem.TabIndex = 2
        Me.selectedItem.Text = "selectedItem"
        '
        'AddNewPlugin
        '
        Me.AddNewPlugin.Controls.Add(Me.TextBox19)
        Me.AddNewPlugin.Controls.Add(Me.Label28)
        Me.AddNewPlugin.Controls.Add(Me.Label27)
        Me.AddNewPlugin.Controls.Add(Me.PictureBox1)
        Me.AddNewPlugin.Controls.Add(Me.PictureBox5)
        Me.AddNewPlugin.Controls.Add(Me.Label9)
        Me.AddNewPlugin.Controls.Add(Me.Button4)
        Me.AddNewPlugin.Controls.Add(Me.TextBox3)
        Me.AddNewPlugin.Controls.Add(Me.Label3)
        Me.AddNewPlugin.Controls.Add(Me.Label2)
        Me.AddNewPlugin.Controls.Add(Me.TextBox2)
        Me.AddNewPlugin.Controls.Add(Me.Button3)
        Me.AddNewPlugin.Controls.Add(Me.Button2)
        Me.AddNewPlugin.Controls.Add(Me.TextBox1)
        Me.AddNewPlugin.Controls.Add(Me.Label1)
        Me.AddNewPlugin.Location = New System.Drawing.Point(720, 542)
        Me.AddNewPlugin.Name = "AddNewPlugin"
        Me.AddNewPlugin.Size = New System.Drawing.Size(605, 520)
        Me.AddNewPlugin.TabIndex = 1
        '
        'TextBox19
        '
        Me.TextBox19.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox19.Location = New System.Drawing.Point(20, 239)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(564, 30)
        Me.TextBox19.TabIndex = 102
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Location = New System.Drawing.Point(20, 223)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 13)
        Me.Label28.TabIndex = 103
        Me.Label28.Text = "URL"
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Location = New System.Drawing.Point(22, 342)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 13)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(160, 290)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = false
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(209, 290)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = false
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 25)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Add new plugin"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(20, 290)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(106, 30)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Choose icon"
        Me.Button4.UseVisualStyleBackColor = false
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox3.Location = New System.Drawing.Point(20, 182)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(564, 30)
        Me.TextBox3.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(20, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Program version to show in the list"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(17, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Program title"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox2.Location = New System.Drawing.Point(20, 133)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(564, 30)
        Me.TextBox2.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(20, 469)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 30)
        Me.Button3.TabIndex = 99
        Me.Button3.Text = "Back"
        Me.Button3.UseVisualStyleBackColor = false
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DarkRed
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(341, 469)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(243, 30)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Create"
        Me.Button2.UseVisualStyleBackColor = false
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox1.Location = New System.Drawing.Point(20, 86)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(564, 30)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(20, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plugin filename, does not including extension"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'editPlugin
        '
        Me.editPlugin.Controls.Add(Me.Button27)
        Me.editPlugin.Controls.Add(Me.ListBox1)
        Me.editPlugin.Controls.Add(Me.Button25)
        Me.editPlugin.Controls.Add(Me.Button22)
        Me.editPlugin.Controls.Add(Me.CheckBox2)
        Me.editPlugin.Controls.Add(Me.Button17)
        Me.editPlugin.Controls.Add(Me.TextBox9)
        Me.editPlugin.Controls.Add(Me.Button12)
        Me.editPlugin.Controls.Add(Me.Label13)
        Me.editPlugin.Controls.Add(Me.Button9)
        Me.editPlugin.Controls.Add(Me.ListView1)
        Me.editPlugin.Controls.Add(Me.Button6)
        Me.editPlugin.Controls.Add(Me.Button5)
        Me.editPlugin.Controls.Add(Me.PictureBox3)
        Me.editPlugin.Location = New System.Drawing.Point(12, 544)
        Me.editPlugin.Name = "editPlugin"
        Me.editPlugin.Size = New System.Drawing.Size(600, 520)
        Me.editPlugin.TabIndex = 2
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button27.ForeColor = System.Drawing.Color.White
        Me.Button27.Location = New System.Drawing.Point(308, 498)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(78, 19)
        Me.Button27.TabIndex = 41
        Me.Button27.Text = "Select"
        Me.Button27.UseVisualStyleBackColor = false
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = true
        Me.ListBox1.Location = New System.Drawing.Point(20, 376)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = true
        Me.ListBox1.Size = New System.Drawing.Size(367, 121)
        Me.ListBox1.TabIndex = 40
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.DarkOrange
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button25.ForeColor = System.Drawing.Color.White
        Me.Button25.Location = New System.Drawing.Point(308, 313)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(90, 30)
        Me.Button25.TabIndex = 39
        Me.Button25.Text = "Delete"
        Me.Button25.UseVisualStyleBackColor = false
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.Location = New System.Drawing.Point(212, 313)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(90, 30)
        Me.Button22.TabIndex = 38
        Me.Button22.Text = "INI"
        Me.Button22.UseVisualStyleBackColor = false
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = true
        Me.CheckBox2.Location = New System.Drawing.Point(428, 387)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(145, 17)
        Me.CheckBox2.TabIndex = 37
        Me.CheckBox2.Text = "Work with plugin finished"
        Me.CheckBox2.UseVisualStyleBackColor = true
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.Location = New System.Drawing.Point(393, 349)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(180, 30)
        Me.Button17.TabIndex = 36
        Me.Button17.Text = "Save item title"
        Me.Button17.UseVisualStyleBackColor = false
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.Honeydew
        Me.TextBox9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox9.Location = New System.Drawing.Point(20, 349)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(367, 23)
        Me.TextBox9.TabIndex = 35
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(116, 313)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 30)
        Me.Button12.TabIndex = 14
        Me.Button12.Text = "Information"
        Me.Button12.UseVisualStyleBackColor = false
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(517, 50)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Application"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.DarkRed
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(543, 313)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(30, 30)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "+"
        Me.Button9.UseVisualStyleBackColor = false
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.FullRowSelect = true
        Me.ListView1.GridLines = true
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(20, 73)
        Me.ListView1.MultiSelect = false
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowGroups = false
        Me.ListView1.Size = New System.Drawing.Size(555, 234)
        Me.ListView1.TabIndex = 6
        Me.ListView1.UseCompatibleStateImageBehavior = false
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Title in english"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Selected"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ID"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Require admin"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(20, 313)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 30)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Detection"
        Me.Button6.UseVisualStyleBackColor = false
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(483, 467)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 30)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "Back"
        Me.Button5.UseVisualStyleBackColor = false
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(543, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = false
        '
        'detectionPlugin
        '
        Me.detectionPlugin.Controls.Add(Me.CheckBox5)
        Me.detectionPlugin.Controls.Add(Me.TextBox16)
        Me.detectionPlugin.Controls.Add(Me.Label23)
        Me.detectionPlugin.Controls.Add(Me.TextBox13)
        Me.detectionPlugin.Controls.Add(Me.Label17)
        Me.detectionPlugin.Controls.Add(Me.Label19)
        Me.detectionPlugin.Controls.Add(Me.TextBox11)
        Me.detectionPlugin.Controls.Add(Me.Label18)
        Me.detectionPlugin.Controls.Add(Me.Label10)
        Me.detectionPlugin.Controls.Add(Me.Label8)
        Me.detectionPlugin.Controls.Add(Me.Label7)
        Me.detectionPlugin.Controls.Add(Me.TextBox5)
        Me.detectionPlugin.Controls.Add(Me.Label5)
        Me.detectionPlugin.Controls.Add(Me.TextBox6)
        Me.detectionPlugin.Controls.Add(Me.Label6)
        Me.detectionPlugin.Controls.Add(Me.TextBox4)
        Me.detectionPlugin.Controls.Add(Me.Label4)
        Me.detectionPlugin.Controls.Add(Me.Button7)
        Me.detectionPlugin.Location = New System.Drawing.Point(692, 558)
        Me.detectionPlugin.Name = "detectionPlugin"
        Me.detectionPlugin.Size = New System.Drawing.Size(600, 520)
        Me.detectionPlugin.TabIndex = 3
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = true
        Me.CheckBox5.Location = New System.Drawing.Point(20, 169)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(276, 17)
        Me.CheckBox5.TabIndex = 20
        Me.CheckBox5.Text = "Extract version from FileVersion, not ProductVersion"
        Me.CheckBox5.UseVisualStyleBackColor = true
        '
        'TextBox16
        '
        Me.TextBox16.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox16.Location = New System.Drawing.Point(19, 216)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(556, 30)
        Me.TextBox16.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Location = New System.Drawing.Point(16, 199)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(223, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Retreive version number from here (registry)"
        '
        'TextBox13
        '
        Me.TextBox13.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox13.Location = New System.Drawing.Point(21, 414)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(556, 30)
        Me.TextBox13.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(23, 398)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(153, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Special command for detection"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Location = New System.Drawing.Point(292, 367)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(191, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Possible versions: 5.1,5.2,6.0,6.1,6.2"
        '
        'TextBox11
        '
        Me.TextBox11.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox11.Location = New System.Drawing.Point(21, 356)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(265, 30)
        Me.TextBox11.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(21, 340)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(346, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "If always installed, list operating system numbers separated by comma"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(203, 25)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Detection settings"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(23, 288)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(435, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "If location in uninstalls, then just write DisplayNamePart|key2extractPathFrom pa"& _ 
    "rt"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(22, 274)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "EXE name, params will be truncated"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox5.Location = New System.Drawing.Point(24, 307)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(553, 30)
        Me.TextBox5.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(22, 258)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Install path in this registry key (full path)"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox6.Location = New System.Drawing.Point(20, 133)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(556, 30)
        Me.TextBox6.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(20, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Version of exe must begin with..."
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox4.Location = New System.Drawing.Point(20, 86)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(556, 30)
        Me.TextBox4.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(20, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Executable file name (case sensetive)"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(396, 480)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(180, 30)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "Apply"
        Me.Button7.UseVisualStyleBackColor = false
        '
        'itemEditor
        '
        Me.itemEditor.Controls.Add(Me.CheckBox3)
        Me.itemEditor.Controls.Add(Me.CheckBox1)
        Me.itemEditor.Controls.Add(Me.Button18)
        Me.itemEditor.Controls.Add(Me.Button16)
        Me.itemEditor.Controls.Add(Me.Button15)
        Me.itemEditor.Controls.Add(Me.param1i)
        Me.itemEditor.Controls.Add(Me.param2i)
        Me.itemEditor.Controls.Add(Me.param3i)
        Me.itemEditor.Controls.Add(Me.param4i)
        Me.itemEditor.Controls.Add(Me.param5i)
        Me.itemEditor.Controls.Add(Me.param5)
        Me.itemEditor.Controls.Add(Me.param4)
        Me.itemEditor.Controls.Add(Me.param3)
        Me.itemEditor.Controls.Add(Me.param2)
        Me.itemEditor.Controls.Add(Me.param1)
        Me.itemEditor.Controls.Add(Me.Button10)
        Me.itemEditor.Controls.Add(Me.ComboBox1)
        Me.itemEditor.Controls.Add(Me.Button14)
        Me.itemEditor.Controls.Add(Me.Button11)
        Me.itemEditor.Controls.Add(Me.itemList)
        Me.itemEditor.Controls.Add(Me.PictureBox4)
        Me.itemEditor.Controls.Add(Me.Label12)
        Me.itemEditor.Location = New System.Drawing.Point(623, 16)
        Me.itemEditor.Name = "itemEditor"
        Me.itemEditor.Size = New System.Drawing.Size(600, 520)
        Me.itemEditor.TabIndex = 4
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = true
        Me.CheckBox3.Location = New System.Drawing.Point(97, 338)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(169, 17)
        Me.CheckBox3.TabIndex = 36
        Me.CheckBox3.Text = "Item requires admin privileges"
        Me.CheckBox3.UseVisualStyleBackColor = true
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = true
        Me.CheckBox1.Location = New System.Drawing.Point(97, 315)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox1.TabIndex = 35
        Me.CheckBox1.Text = "Item selected by default"
        Me.CheckBox1.UseVisualStyleBackColor = true
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Gray
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(131, 440)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(180, 30)
        Me.Button18.TabIndex = 34
        Me.Button18.Text = "Test All Actions (Clean)"
        Me.Button18.UseVisualStyleBackColor = false
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.DarkRed
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button16.ForeColor = System.Drawing.Color.White
        Me.Button16.Location = New System.Drawing.Point(20, 410)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(54, 27)
        Me.Button16.TabIndex = 33
        Me.Button16.Text = "Vars"
        Me.Button16.UseVisualStyleBackColor = false
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Gray
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button15.ForeColor = System.Drawing.Color.White
        Me.Button15.Location = New System.Drawing.Point(131, 476)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(180, 30)
        Me.Button15.TabIndex = 32
        Me.Button15.Text = "Test All Actions (Read)"
        Me.Button15.UseVisualStyleBackColor = false
        '
        'param1i
        '
        Me.param1i.AutoSize = true
        Me.param1i.Location = New System.Drawing.Point(94, 111)
        Me.param1i.Name = "param1i"
        Me.param1i.Size = New System.Drawing.Size(44, 13)
        Me.param1i.TabIndex = 31
        Me.param1i.Text = "Label21"
        '
        'param2i
        '
        Me.param2i.AutoSize = true
        Me.param2i.Location = New System.Drawing.Point(94, 153)
        Me.param2i.Name = "param2i"
        Me.param2i.Size = New System.Drawing.Size(44, 13)
        Me.param2i.TabIndex = 30
        Me.param2i.Text = "Label20"
        '
        'param3i
        '
        Me.param3i.AutoSize = true
        Me.param3i.Location = New System.Drawing.Point(94, 193)
        Me.param3i.Name = "param3i"
        Me.param3i.Size = New System.Drawing.Size(44, 13)
        Me.param3i.TabIndex = 29
        Me.param3i.Text = "Label19"
        '
        'param4i
        '
        Me.param4i.AutoSize = true
        Me.param4i.Location = New System.Drawing.Point(94, 233)
        Me.param4i.Name = "param4i"
        Me.param4i.Size = New System.Drawing.Size(44, 13)
        Me.param4i.TabIndex = 28
        Me.param4i.Text = "Label18"
        '
        'param5i
        '
        Me.param5i.AutoSize = true
        Me.param5i.Location = New System.Drawing.Point(94, 270)
        Me.param5i.Name = "param5i"
        Me.param5i.Size = New System.Drawing.Size(44, 13)
        Me.param5i.TabIndex = 27
        Me.param5i.Text = "Label17"
        '
        'param5
        '
        Me.param5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.param5.Location = New System.Drawing.Point(97, 286)
        Me.param5.Name = "param5"
        Me.param5.Size = New System.Drawing.Size(479, 23)
        Me.param5.TabIndex = 26
        '
        'param4
        '
        Me.param4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.param4.Location = New System.Drawing.Point(97, 249)
        Me.param4.Name = "param4"
        Me.param4.Size = New System.Drawing.Size(479, 23)
        Me.param4.TabIndex = 25
        '
        'param3
        '
        Me.param3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.param3.Location = New System.Drawing.Point(97, 209)
        Me.param3.Name = "param3"
        Me.param3.Size = New System.Drawing.Size(479, 23)
        Me.param3.TabIndex = 23
        '
        'param2
        '
        Me.param2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.param2.Location = New System.Drawing.Point(97, 167)
        Me.param2.Name = "param2"
        Me.param2.Size = New System.Drawing.Size(479, 23)
        Me.param2.TabIndex = 22
        '
        'param1
        '
        Me.param1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.param1.Location = New System.Drawing.Point(97, 127)
        Me.param1.Name = "param1"
        Me.param1.Size = New System.Drawing.Size(479, 23)
        Me.param1.TabIndex = 21
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(396, 325)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(180, 30)
        Me.Button10.TabIndex = 20
        Me.Button10.Text = "Save"
        Me.Button10.UseVisualStyleBackColor = false
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.Bisque
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Location = New System.Drawing.Point(97, 70)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(479, 27)
        Me.ComboBox1.TabIndex = 19
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.DarkRed
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.Location = New System.Drawing.Point(20, 382)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(54, 25)
        Me.Button14.TabIndex = 18
        Me.Button14.Text = "+"
        Me.Button14.UseVisualStyleBackColor = false
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(24, 476)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(90, 30)
        Me.Button11.TabIndex = 17
        Me.Button11.Text = "Back"
        Me.Button11.UseVisualStyleBackColor = false
        '
        'itemList
        '
        Me.itemList.BackColor = System.Drawing.Color.Honeydew
        Me.itemList.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.itemList.FormattingEnabled = true
        Me.itemList.ItemHeight = 19
        Me.itemList.Location = New System.Drawing.Point(20, 70)
        Me.itemList.Name = "itemList"
        Me.itemList.Size = New System.Drawing.Size(54, 308)
        Me.itemList.TabIndex = 16
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(496, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = false
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(406, 50)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Item editor"
        '
        'actionID
        '
        Me.actionID.AutoSize = true
        Me.actionID.Location = New System.Drawing.Point(972, 0)
        Me.actionID.Name = "actionID"
        Me.actionID.Size = New System.Drawing.Size(47, 13)
        Me.actionID.TabIndex = 24
        Me.actionID.Text = "actionID"
        '
        'itemID
        '
        Me.itemID.AutoSize = true
        Me.itemID.Location = New System.Drawing.Point(924, 0)
        Me.itemID.Name = "itemID"
        Me.itemID.Size = New System.Drawing.Size(38, 13)
        Me.itemID.TabIndex = 15
        Me.itemID.Text = "itemID"
        '
        'genInfo
        '
        Me.genInfo.Controls.Add(Me.TextBox18)
        Me.genInfo.Controls.Add(Me.Label25)
        Me.genInfo.Controls.Add(Me.Label24)
        Me.genInfo.Controls.Add(Me.TextBox17)
        Me.genInfo.Controls.Add(Me.TextBox12)
        Me.genInfo.Controls.Add(Me.Label20)
        Me.genInfo.Controls.Add(Me.TextBox8)
        Me.genInfo.Controls.Add(Me.Label16)
        Me.genInfo.Controls.Add(Me.Button13)
        Me.genInfo.Controls.Add(Me.TextBox7)
        Me.genInfo.Controls.Add(Me.Label15)
        Me.genInfo.Controls.Add(Me.Label14)
        Me.genInfo.Location = New System.Drawing.Point(647, 593)
        Me.genInfo.Name = "genInfo"
        Me.genInfo.Size = New System.Drawing.Size(600, 520)
        Me.genInfo.TabIndex = 5
        '
        'TextBox18
        '
        Me.TextBox18.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox18.Location = New System.Drawing.Point(23, 423)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(556, 30)
        Me.TextBox18.TabIndex = 23
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Location = New System.Drawing.Point(22, 407)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(26, 13)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "URL"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Location = New System.Drawing.Point(22, 356)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(376, 13)
        Me.Label24.TabIndex = 21
        Me.Label24.Text = "If provided, exe name, which is monitored for auto cleanup on program close"
        '
        'TextBox17
        '
        Me.TextBox17.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox17.Location = New System.Drawing.Point(22, 374)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(556, 30)
        Me.TextBox17.TabIndex = 20
        '
        'TextBox12
        '
        Me.TextBox12.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox12.Location = New System.Drawing.Point(22, 196)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(556, 30)
        Me.TextBox12.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Location = New System.Drawing.Point(19, 181)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(196, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "This EXE must be closed before cleanup"
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox8.Location = New System.Drawing.Point(23, 132)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(555, 30)
        Me.TextBox8.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Location = New System.Drawing.Point(20, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Version to show"
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(395, 467)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(180, 30)
        Me.Button13.TabIndex = 16
        Me.Button13.Text = "Apply"
        Me.Button13.UseVisualStyleBackColor = false
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.TextBox7.Location = New System.Drawing.Point(22, 86)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(556, 30)
        Me.TextBox7.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label15.Location = New System.Drawing.Point(20, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(139, 25)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Information"
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(20, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Program title"
        '
        'executionResultsPanel
        '
        Me.executionResultsPanel.Controls.Add(Me.expressCalc)
        Me.executionResultsPanel.Controls.Add(Me.executionResults)
        Me.executionResultsPanel.Controls.Add(Me.executionErrors)
        Me.executionResultsPanel.Controls.Add(Me.Button19)
        Me.executionResultsPanel.Location = New System.Drawing.Point(672, 573)
        Me.executionResultsPanel.Name = "executionResultsPanel"
        Me.executionResultsPanel.Size = New System.Drawing.Size(600, 521)
        Me.executionResultsPanel.TabIndex = 6
        '
        'expressCalc
        '
        Me.expressCalc.AutoSize = true
        Me.expressCalc.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.expressCalc.Location = New System.Drawing.Point(116, 460)
        Me.expressCalc.Name = "expressCalc"
        Me.expressCalc.Size = New System.Drawing.Size(189, 25)
        Me.expressCalc.TabIndex = 4
        Me.expressCalc.Text = "Express calculation"
        '
        'executionResults
        '
        Me.executionResults.Location = New System.Drawing.Point(20, 20)
        Me.executionResults.Multiline = true
        Me.executionResults.Name = "executionResults"
        Me.executionResults.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.executionResults.Size = New System.Drawing.Size(559, 338)
        Me.executionResults.TabIndex = 3
        Me.executionResults.WordWrap = false
        '
        'executionErrors
        '
        Me.executionErrors.Location = New System.Drawing.Point(20, 364)
        Me.executionErrors.Multiline = true
        Me.executionErrors.Name = "executionErrors"
        Me.executionErrors.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.executionErrors.Size = New System.Drawing.Size(559, 91)
        Me.executionErrors.TabIndex = 2
        Me.executionErrors.WordWrap = false
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(20, 461)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(90, 30)
        Me.Button19.TabIndex = 0
        Me.Button19.Text = "Back"
        Me.Button19.UseVisualStyleBackColor = false
        '
        'ExpressCalcTimer
        '
        Me.ExpressCalcTimer.Enabled = true
        '
        'editorStart
        '
        Me.editorStart.Enabled = true
        '
        'ParamsChangedBlink
        '
        Me.ParamsChangedBlink.Enabled = true
        Me.ParamsChangedBlink.Interval = 200
        '
        'Plugin_Editor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(637, 566)
        Me.Controls.Add(Me.AddNewPlugin)
        Me.Controls.Add(Me.detectionPlugin)
        Me.Controls.Add(Me.executionResultsPanel)
        Me.Controls.Add(Me.selectedItem)
        Me.Controls.Add(Me.editPlugin)
        Me.Controls.Add(Me.itemEditor)
        Me.Controls.Add(Me.actionID)
        Me.Controls.Add(Me.itemID)
        Me.Controls.Add(Me.Welcome)
        Me.Controls.Add(Me.genInfo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.Name = "Plugin_Editor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plugin Editor v.3"
        Me.Welcome.ResumeLayout(false)
        Me.Welcome.PerformLayout
        CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).EndInit
        Me.AddNewPlugin.ResumeLayout(false)
        Me.AddNewPlugin.PerformLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox5,System.ComponentModel.ISupportInitialize).EndInit
        Me.editPlugin.ResumeLayout(false)
        Me.editPlugin.PerformLayout
        CType(Me.PictureBox3,System.ComponentModel.ISupportInitialize).EndInit
        Me.detectionPlugin.ResumeLayout(false)
        Me.detectionPlugin.PerformLayout
        Me.itemEditor.ResumeLayout(false)
        Me.itemEditor.PerformLayout
        CType(Me.PictureBox4,System.ComponentModel.ISupportInitialize).EndInit
        Me.genInfo.ResumeLayout(false)
        Me.genInfo.PerformLayout
        Me.executionResultsPanel.ResumeLayout(false)
        Me.executionResultsPanel.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout
    End Sub
End Class
