Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtFormatted = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LabelNumPlayers = New System.Windows.Forms.Label()
        Me.LabelNumservers = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelObancredito2 = New System.Windows.Forms.Label()
        Me.LabelObancredito1 = New System.Windows.Forms.Label()
        Me.LabelObancredito0 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.RadioButtonLAN = New System.Windows.Forms.RadioButton()
        Me.RadioButtonInternet = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PanelRed = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PanelYellow = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PanelGreen = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ButtonJoinServer = New System.Windows.Forms.Button()
        Me.LinkLabelAdd_to_Favorites = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabelServerWebSite = New System.Windows.Forms.LinkLabel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LinkLabelCommChannel_2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelCommChannel_1 = New System.Windows.Forms.LinkLabel()
        Me.LabelServerName = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabelMapDownload = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LabelStatusAux = New System.Windows.Forms.Label()
        Me.ButtonBorraNombreUsuario = New System.Windows.Forms.Button()
        Me.ButtonAccount = New System.Windows.Forms.Button()
        Me.ComboBoxUserName = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxGamePassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxPlayerAdminPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ListViewPlayers = New System.Windows.Forms.ListView()
        Me.ColumnHeaderPlayers = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderHonor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderscore = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderKIA = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderEnemy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderROE = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderGoal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderLeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderPing = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewServers = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderCheats = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderMapFileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderMD5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderPB = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTool = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GeckoWebBrowser1 = New Gecko.GeckoWebBrowser()
        Me.ButtonEvents = New System.Windows.Forms.Button()
        Me.ButtonShoutBox = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ButtonStopServer = New System.Windows.Forms.Button()
        Me.ButtonRunGame = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxLogGameServer = New System.Windows.Forms.TextBox()
        Me.GroupBoxCreateServer = New System.Windows.Forms.GroupBox()
        Me.ButtonUpdateMapList = New System.Windows.Forms.Button()
        Me.CheckBoxServerinCMD = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCheats = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ButtonLaunch_Server = New System.Windows.Forms.Button()
        Me.ComboBoxMaps = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxPlayerAdminUsername = New System.Windows.Forms.TextBox()
        Me.TextBoxPassPlayerAdmin = New System.Windows.Forms.TextBox()
        Me.CheckBoxWeaponSlot = New System.Windows.Forms.CheckBox()
        Me.ComboBoxRoundLenghtMinutes = New System.Windows.Forms.ComboBox()
        Me.TextBoxServerName = New System.Windows.Forms.TextBox()
        Me.ComboBoxRoundPerMatch = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxGamePass = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBoxTheme = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAutoDownloadMaps = New System.Windows.Forms.CheckBox()
        Me.GroupBoxScreenSettings = New System.Windows.Forms.GroupBox()
        Me.CheckBoxAllowAdjustResolution = New System.Windows.Forms.CheckBox()
        Me.ButtonSaveGameScreenSettings = New System.Windows.Forms.Button()
        Me.TextBoxFullScreenWidth = New System.Windows.Forms.TextBox()
        Me.RadioButtonScreenWindowed = New System.Windows.Forms.RadioButton()
        Me.TextBoxFullScreenHeight = New System.Windows.Forms.TextBox()
        Me.RadioButtonFullScreen = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBoxWindowHeight = New System.Windows.Forms.TextBox()
        Me.TextBoxWindowWidth = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelChooseLanguage = New System.Windows.Forms.Label()
        Me.ComboBoxChooseLanguage = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox_UDP_Port = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxPathArmyOpsExe = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.CheckBoxEditServer = New System.Windows.Forms.CheckBox()
        Me.GroupBoxEditServer = New System.Windows.Forms.GroupBox()
        Me.TextBoxPlayerAdminPassEdit = New System.Windows.Forms.TextBox()
        Me.TextBoxGamePassEdit = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxServerNameEdit = New System.Windows.Forms.TextBox()
        Me.ButtonSaveEdit = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBoxPortEdit = New System.Windows.Forms.TextBox()
        Me.TextBoxIP_addrEdit = New System.Windows.Forms.TextBox()
        Me.GroupBoxListFavorites = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxPlayerAdminPassword2 = New System.Windows.Forms.TextBox()
        Me.TextBoxGamePassword2 = New System.Windows.Forms.TextBox()
        Me.Button_Delete_Favorites = New System.Windows.Forms.Button()
        Me.Button_Join_server_favorites = New System.Windows.Forms.Button()
        Me.ListView_Servers_Favorites = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBoxAddServerFavorites = New System.Windows.Forms.GroupBox()
        Me.Label_ServerNAme_Favorites = New System.Windows.Forms.Label()
        Me.TextBox_Server_name_favorites = New System.Windows.Forms.TextBox()
        Me.Button_add_favorites = New System.Windows.Forms.Button()
        Me.Label_Port_Favorites = New System.Windows.Forms.Label()
        Me.Label_ServerIP_favorites = New System.Windows.Forms.Label()
        Me.TextBox_Port_favorites = New System.Windows.Forms.TextBox()
        Me.TextBox_IP_server_Favorites = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabelUpdateStats = New System.Windows.Forms.LinkLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LinkLabelMoreDetailsPlayer = New System.Windows.Forms.LinkLabel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelPointsNextRank = New System.Windows.Forms.Label()
        Me.LabelPointNextLevel = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ProgressBarRankProg = New System.Windows.Forms.ProgressBar()
        Me.LabelNextRank = New System.Windows.Forms.Label()
        Me.PictureBoxNextRank = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelTotalGoal = New System.Windows.Forms.Label()
        Me.LabelTotalKIA = New System.Windows.Forms.Label()
        Me.LabelTotalEnemy = New System.Windows.Forms.Label()
        Me.LabelTotalLeader = New System.Windows.Forms.Label()
        Me.LabelTotalScore = New System.Windows.Forms.Label()
        Me.LabelTotalRoe = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelRank = New System.Windows.Forms.Label()
        Me.PictureBoxCurrentRankP = New System.Windows.Forms.PictureBox()
        Me.LabelPlayerName = New System.Windows.Forms.Label()
        Me.LabelHonor = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LinkLabelAA285officialSite = New System.Windows.Forms.LinkLabel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel82ndDallas = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelHOGsite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOldMissionEditorSite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOldforums2Site = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelVanokeSite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOldForumsSite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabeAACheatsSite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelOASSite = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelChevySite = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LinkLabelHelpKorean = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelHelpHolland = New System.Windows.Forms.LinkLabel()
        Me.LinkLabeHelpGerman = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelHelpSpanish = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelHelpEnglish = New System.Windows.Forms.LinkLabel()
        Me.OpenFileDialogExePath = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUpdateListviewServers = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageListRank = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBoxCreateServer.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxScreenSettings.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBoxEditServer.SuspendLayout()
        Me.GroupBoxListFavorites.SuspendLayout()
        Me.GroupBoxAddServerFavorites.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBoxNextRank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBoxCurrentRankP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFormatted
        '
        Me.txtFormatted.Location = New System.Drawing.Point(455, 152)
        Me.txtFormatted.Multiline = True
        Me.txtFormatted.Name = "txtFormatted"
        Me.txtFormatted.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFormatted.Size = New System.Drawing.Size(278, 297)
        Me.txtFormatted.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(361, 426)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 632)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.LabelNumPlayers)
        Me.TabPage2.Controls.Add(Me.LabelNumservers)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.RadioButtonLAN)
        Me.TabPage2.Controls.Add(Me.RadioButtonInternet)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.ButtonRefresh)
        Me.TabPage2.Controls.Add(Me.ListViewPlayers)
        Me.TabPage2.Controls.Add(Me.ListViewServers)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(776, 606)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Browser"
        '
        'LabelNumPlayers
        '
        Me.LabelNumPlayers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNumPlayers.AutoSize = True
        Me.LabelNumPlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumPlayers.Location = New System.Drawing.Point(601, 6)
        Me.LabelNumPlayers.Name = "LabelNumPlayers"
        Me.LabelNumPlayers.Size = New System.Drawing.Size(90, 25)
        Me.LabelNumPlayers.TabIndex = 27
        Me.LabelNumPlayers.Text = "Players:"
        '
        'LabelNumservers
        '
        Me.LabelNumservers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNumservers.AutoSize = True
        Me.LabelNumservers.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNumservers.Location = New System.Drawing.Point(437, 6)
        Me.LabelNumservers.Name = "LabelNumservers"
        Me.LabelNumservers.Size = New System.Drawing.Size(92, 25)
        Me.LabelNumservers.TabIndex = 24
        Me.LabelNumservers.Text = "Servers:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 340.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelObancredito2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelObancredito1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelObancredito0, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel1, 4, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 577)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(418, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(725, 26)
        Me.TableLayoutPanel2.TabIndex = 49
        '
        'LabelObancredito2
        '
        Me.LabelObancredito2.AutoSize = True
        Me.LabelObancredito2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelObancredito2.Location = New System.Drawing.Point(273, 6)
        Me.LabelObancredito2.Name = "LabelObancredito2"
        Me.LabelObancredito2.Size = New System.Drawing.Size(103, 13)
        Me.LabelObancredito2.TabIndex = 51
        Me.LabelObancredito2.Text = "and works thanks to"
        '
        'LabelObancredito1
        '
        Me.LabelObancredito1.AutoSize = True
        Me.LabelObancredito1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelObancredito1.Location = New System.Drawing.Point(226, 6)
        Me.LabelObancredito1.Name = "LabelObancredito1"
        Me.LabelObancredito1.Size = New System.Drawing.Size(41, 13)
        Me.LabelObancredito1.TabIndex = 50
        Me.LabelObancredito1.Text = "SOLTANO"
        '
        'LabelObancredito0
        '
        Me.LabelObancredito0.AutoSize = True
        Me.LabelObancredito0.Location = New System.Drawing.Point(3, 6)
        Me.LabelObancredito0.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelObancredito0.Name = "LabelObancredito0"
        Me.LabelObancredito0.Size = New System.Drawing.Size(220, 13)
        Me.LabelObancredito0.TabIndex = 50
        Me.LabelObancredito0.Text = "This program is developed and maintained by"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(388, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(113, 13)
        Me.LinkLabel1.TabIndex = 28
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "rangers-community.example"
        '
        'RadioButtonLAN
        '
        Me.RadioButtonLAN.AutoSize = True
        Me.RadioButtonLAN.Location = New System.Drawing.Point(103, 9)
        Me.RadioButtonLAN.Name = "RadioButtonLAN"
        Me.RadioButtonLAN.Size = New System.Drawing.Size(46, 17)
        Me.RadioButtonLAN.TabIndex = 48
        Me.RadioButtonLAN.TabStop = True
        Me.RadioButtonLAN.Text = "LAN"
        Me.RadioButtonLAN.UseVisualStyleBackColor = True
        '
        'RadioButtonInternet
        '
        Me.RadioButtonInternet.AutoSize = True
        Me.RadioButtonInternet.Checked = True
        Me.RadioButtonInternet.Location = New System.Drawing.Point(8, 9)
        Me.RadioButtonInternet.Name = "RadioButtonInternet"
        Me.RadioButtonInternet.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonInternet.TabIndex = 47
        Me.RadioButtonInternet.TabStop = True
        Me.RadioButtonInternet.Text = "Internet"
        Me.RadioButtonInternet.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.PanelRed)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.PanelYellow)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.PanelGreen)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(664, 35)
        Me.GroupBox4.TabIndex = 46
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label13.AutoSize = True
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(268, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Medium/Normal Gameplay"
        Me.ToolTip1.SetToolTip(Me.Label13, "All servers with ping between 150 and 250")
        '
        'PanelRed
        '
        Me.PanelRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelRed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRed.Location = New System.Drawing.Point(504, 18)
        Me.PanelRed.Name = "PanelRed"
        Me.PanelRed.Size = New System.Drawing.Size(10, 10)
        Me.PanelRed.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.PanelRed, "All servers with ping greater than 250")
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(19, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(159, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Excellent Gameplay (Good Ping)"
        Me.ToolTip1.SetToolTip(Me.Label12, "All servers with ping less than 150")
        '
        'PanelYellow
        '
        Me.PanelYellow.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PanelYellow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelYellow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelYellow.Location = New System.Drawing.Point(253, 18)
        Me.PanelYellow.Name = "PanelYellow"
        Me.PanelYellow.Size = New System.Drawing.Size(10, 10)
        Me.PanelYellow.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.PanelYellow, "All servers with ping between 150 and 250")
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(520, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(103, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Unknown Gameplay"
        Me.ToolTip1.SetToolTip(Me.Label14, "All servers with ping greater than 250")
        '
        'PanelGreen
        '
        Me.PanelGreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelGreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelGreen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGreen.Location = New System.Drawing.Point(6, 20)
        Me.PanelGreen.Name = "PanelGreen"
        Me.PanelGreen.Size = New System.Drawing.Size(10, 10)
        Me.PanelGreen.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.PanelGreen, "All servers with ping less than 150")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.ButtonBorraNombreUsuario)
        Me.GroupBox1.Controls.Add(Me.ButtonAccount)
        Me.GroupBox1.Controls.Add(Me.ComboBoxUserName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBoxGamePassword)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxPlayerAdminPassword)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(331, 338)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 238)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Honeydew
        Me.Panel7.Controls.Add(Me.ButtonJoinServer)
        Me.Panel7.Controls.Add(Me.LinkLabelAdd_to_Favorites)
        Me.Panel7.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel7.Controls.Add(Me.LabelStatusAux)
        Me.Panel7.Location = New System.Drawing.Point(9, 54)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(422, 179)
        Me.Panel7.TabIndex = 52
        '
        'ButtonJoinServer
        '
        Me.ButtonJoinServer.Location = New System.Drawing.Point(326, 141)
        Me.ButtonJoinServer.Name = "ButtonJoinServer"
        Me.ButtonJoinServer.Size = New System.Drawing.Size(92, 34)
        Me.ButtonJoinServer.TabIndex = 1
        Me.ButtonJoinServer.Text = "Join Server"
        Me.ButtonJoinServer.UseVisualStyleBackColor = True
        '
        'LinkLabelAdd_to_Favorites
        '
        Me.LinkLabelAdd_to_Favorites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelAdd_to_Favorites.AutoSize = True
        Me.LinkLabelAdd_to_Favorites.Location = New System.Drawing.Point(319, 8)
        Me.LinkLabelAdd_to_Favorites.Name = "LinkLabelAdd_to_Favorites"
        Me.LinkLabelAdd_to_Favorites.Size = New System.Drawing.Size(81, 13)
        Me.LinkLabelAdd_to_Favorites.TabIndex = 49
        Me.LinkLabelAdd_to_Favorites.TabStop = True
        Me.LinkLabelAdd_to_Favorites.Text = "Add to favorites"
        Me.LinkLabelAdd_to_Favorites.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.2069!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.79311!))
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabelServerWebSite, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabelCommChannel_2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabelCommChannel_1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelServerName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label39, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabelMapDownload, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label31, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 21)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(328, 108)
        Me.TableLayoutPanel1.TabIndex = 51
        '
        'LinkLabelServerWebSite
        '
        Me.LinkLabelServerWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelServerWebSite.AutoSize = True
        Me.LinkLabelServerWebSite.Location = New System.Drawing.Point(87, 91)
        Me.LinkLabelServerWebSite.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelServerWebSite.Name = "LinkLabelServerWebSite"
        Me.LinkLabelServerWebSite.Size = New System.Drawing.Size(239, 13)
        Me.LinkLabelServerWebSite.TabIndex = 58
        Me.LinkLabelServerWebSite.TabStop = True
        Me.LinkLabelServerWebSite.Text = "web site link here"
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(3, 91)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(79, 13)
        Me.Label40.TabIndex = 58
        Me.Label40.Text = "Web site:"
        '
        'LinkLabelCommChannel_2
        '
        Me.LinkLabelCommChannel_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelCommChannel_2.AutoSize = True
        Me.LinkLabelCommChannel_2.Location = New System.Drawing.Point(87, 71)
        Me.LinkLabelCommChannel_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelCommChannel_2.Name = "LinkLabelCommChannel_2"
        Me.LinkLabelCommChannel_2.Size = New System.Drawing.Size(239, 13)
        Me.LinkLabelCommChannel_2.TabIndex = 57
        Me.LinkLabelCommChannel_2.TabStop = True
        Me.LinkLabelCommChannel_2.Text = "Disrcord link here"
        '
        'LinkLabelCommChannel_1
        '
        Me.LinkLabelCommChannel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelCommChannel_1.AutoSize = True
        Me.LinkLabelCommChannel_1.Location = New System.Drawing.Point(87, 51)
        Me.LinkLabelCommChannel_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelCommChannel_1.Name = "LinkLabelCommChannel_1"
        Me.LinkLabelCommChannel_1.Size = New System.Drawing.Size(239, 13)
        Me.LinkLabelCommChannel_1.TabIndex = 56
        Me.LinkLabelCommChannel_1.TabStop = True
        Me.LinkLabelCommChannel_1.Text = "Teamspeak 3 link here"
        '
        'LabelServerName
        '
        Me.LabelServerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelServerName.AutoSize = True
        Me.LabelServerName.Location = New System.Drawing.Point(88, 5)
        Me.LabelServerName.Name = "LabelServerName"
        Me.LabelServerName.Size = New System.Drawing.Size(237, 13)
        Me.LabelServerName.TabIndex = 52
        Me.LabelServerName.Text = "server name"
        '
        'Label39
        '
        Me.Label39.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(3, 71)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(79, 13)
        Me.Label39.TabIndex = 55
        Me.Label39.Text = "Com 2:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Server:"
        '
        'LinkLabelMapDownload
        '
        Me.LinkLabelMapDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelMapDownload.AutoSize = True
        Me.LinkLabelMapDownload.Location = New System.Drawing.Point(87, 29)
        Me.LinkLabelMapDownload.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelMapDownload.Name = "LinkLabelMapDownload"
        Me.LinkLabelMapDownload.Size = New System.Drawing.Size(239, 13)
        Me.LinkLabelMapDownload.TabIndex = 50
        Me.LinkLabelMapDownload.TabStop = True
        Me.LinkLabelMapDownload.Text = "Map Download"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Map:"
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 51)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 13)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "Com 1:"
        '
        'LabelStatusAux
        '
        Me.LabelStatusAux.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatusAux.AutoSize = True
        Me.LabelStatusAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatusAux.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelStatusAux.Location = New System.Drawing.Point(3, 145)
        Me.LabelStatusAux.Name = "LabelStatusAux"
        Me.LabelStatusAux.Size = New System.Drawing.Size(115, 15)
        Me.LabelStatusAux.TabIndex = 31
        Me.LabelStatusAux.Text = "Game Password:"
        '
        'ButtonBorraNombreUsuario
        '
        Me.ButtonBorraNombreUsuario.BackgroundImage = My.Resources.Resources.cerrar
        Me.ButtonBorraNombreUsuario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonBorraNombreUsuario.Location = New System.Drawing.Point(177, 28)
        Me.ButtonBorraNombreUsuario.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonBorraNombreUsuario.Name = "ButtonBorraNombreUsuario"
        Me.ButtonBorraNombreUsuario.Size = New System.Drawing.Size(19, 20)
        Me.ButtonBorraNombreUsuario.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonBorraNombreUsuario, "Logout/clear Username")
        Me.ButtonBorraNombreUsuario.UseVisualStyleBackColor = True
        '
        'ButtonAccount
        '
        Me.ButtonAccount.BackgroundImage = My.Resources.Resources.account25
        Me.ButtonAccount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonAccount.FlatAppearance.BorderSize = 0
        Me.ButtonAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAccount.Location = New System.Drawing.Point(6, 28)
        Me.ButtonAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonAccount.Name = "ButtonAccount"
        Me.ButtonAccount.Size = New System.Drawing.Size(19, 20)
        Me.ButtonAccount.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.ButtonAccount, "To Login")
        Me.ButtonAccount.UseVisualStyleBackColor = False
        '
        'ComboBoxUserName
        '
        Me.ComboBoxUserName.FormattingEnabled = True
        Me.ComboBoxUserName.Location = New System.Drawing.Point(29, 28)
        Me.ComboBoxUserName.MaxLength = 20
        Me.ComboBoxUserName.Name = "ComboBoxUserName"
        Me.ComboBoxUserName.Size = New System.Drawing.Size(140, 21)
        Me.ComboBoxUserName.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.ComboBoxUserName, "Maximum of 20 characters. Blank spaces are not allowed")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(316, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Player Admin Pass:"
        '
        'TextBoxGamePassword
        '
        Me.TextBoxGamePassword.Location = New System.Drawing.Point(201, 28)
        Me.TextBoxGamePassword.Name = "TextBoxGamePassword"
        Me.TextBoxGamePassword.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGamePassword.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TextBoxGamePassword, "Use this field if the server has a password.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "*Username:"
        '
        'TextBoxPlayerAdminPassword
        '
        Me.TextBoxPlayerAdminPassword.Location = New System.Drawing.Point(316, 28)
        Me.TextBoxPlayerAdminPassword.Name = "TextBoxPlayerAdminPassword"
        Me.TextBoxPlayerAdminPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPlayerAdminPassword.Size = New System.Drawing.Size(114, 20)
        Me.TextBoxPlayerAdminPassword.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TextBoxPlayerAdminPassword, "Use this field if you want to join the server as Player Administrator.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(201, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Game Password:"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Location = New System.Drawing.Point(674, 313)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(94, 26)
        Me.ButtonRefresh.TabIndex = 4
        Me.ButtonRefresh.Text = "Refresh"
        Me.ToolTip1.SetToolTip(Me.ButtonRefresh, "Update the list of servers.")
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ListViewPlayers
        '
        Me.ListViewPlayers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewPlayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderPlayers, Me.ColumnHeaderHonor, Me.ColumnHeaderscore, Me.ColumnHeaderKIA, Me.ColumnHeaderEnemy, Me.ColumnHeaderROE, Me.ColumnHeaderGoal, Me.ColumnHeaderLeader, Me.ColumnHeaderPing})
        Me.ListViewPlayers.FullRowSelect = True
        Me.ListViewPlayers.GridLines = True
        Me.ListViewPlayers.Location = New System.Drawing.Point(6, 346)
        Me.ListViewPlayers.MultiSelect = False
        Me.ListViewPlayers.Name = "ListViewPlayers"
        Me.ListViewPlayers.Size = New System.Drawing.Size(319, 230)
        Me.ListViewPlayers.TabIndex = 9
        Me.ListViewPlayers.UseCompatibleStateImageBehavior = False
        Me.ListViewPlayers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderPlayers
        '
        Me.ColumnHeaderPlayers.Text = "Player"
        Me.ColumnHeaderPlayers.Width = 96
        '
        'ColumnHeaderHonor
        '
        Me.ColumnHeaderHonor.Text = "Honor"
        '
        'ColumnHeaderscore
        '
        Me.ColumnHeaderscore.Text = "Score"
        Me.ColumnHeaderscore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderKIA
        '
        Me.ColumnHeaderKIA.Text = "KIA"
        Me.ColumnHeaderKIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderEnemy
        '
        Me.ColumnHeaderEnemy.Text = "Enemy"
        Me.ColumnHeaderEnemy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderROE
        '
        Me.ColumnHeaderROE.Text = "ROE"
        Me.ColumnHeaderROE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderGoal
        '
        Me.ColumnHeaderGoal.Text = "Goal"
        Me.ColumnHeaderGoal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderLeader
        '
        Me.ColumnHeaderLeader.Text = "Leader"
        Me.ColumnHeaderLeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderPing
        '
        Me.ColumnHeaderPing.Text = "PING"
        '
        'ListViewServers
        '
        Me.ListViewServers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewServers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeaderCheats, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeaderMapFileName, Me.ColumnHeaderMD5, Me.ColumnHeaderPB, Me.ColumnHeaderTool})
        Me.ListViewServers.FullRowSelect = True
        Me.ListViewServers.GridLines = True
        Me.ListViewServers.Location = New System.Drawing.Point(6, 34)
        Me.ListViewServers.MultiSelect = False
        Me.ListViewServers.Name = "ListViewServers"
        Me.ListViewServers.Size = New System.Drawing.Size(764, 266)
        Me.ListViewServers.SmallImageList = Me.ImageList1
        Me.ListViewServers.TabIndex = 0
        Me.ListViewServers.UseCompatibleStateImageBehavior = False
        Me.ListViewServers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "IP"
        Me.ColumnHeader6.Width = 93
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Type"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 58
        '
        'ColumnHeaderCheats
        '
        Me.ColumnHeaderCheats.Text = "Cheats"
        Me.ColumnHeaderCheats.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeaderCheats.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Server Name"
        Me.ColumnHeader2.Width = 205
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Map"
        Me.ColumnHeader3.Width = 170
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "PL"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 40
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ping"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeaderMapFileName
        '
        Me.ColumnHeaderMapFileName.Text = "Map file name"
        Me.ColumnHeaderMapFileName.Width = 120
        '
        'ColumnHeaderMD5
        '
        Me.ColumnHeaderMD5.Text = "Map md5 code"
        Me.ColumnHeaderMD5.Width = 101
        '
        'ColumnHeaderPB
        '
        Me.ColumnHeaderPB.Text = "PB"
        Me.ColumnHeaderPB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnHeaderTool
        '
        Me.ColumnHeaderTool.Text = "Tool"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "lock16.png")
        Me.ImageList1.Images.SetKeyName(1, "refresh.png")
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Black
        Me.TabPage3.Controls.Add(Me.GeckoWebBrowser1)
        Me.TabPage3.Controls.Add(Me.ButtonEvents)
        Me.TabPage3.Controls.Add(Me.ButtonShoutBox)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(776, 606)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ShoutBox/Events"
        '
        'GeckoWebBrowser1
        '
        Me.GeckoWebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GeckoWebBrowser1.FrameEventsPropagateToMainWindow = False
        Me.GeckoWebBrowser1.Location = New System.Drawing.Point(3, 35)
        Me.GeckoWebBrowser1.Name = "GeckoWebBrowser1"
        Me.GeckoWebBrowser1.Size = New System.Drawing.Size(770, 568)
        Me.GeckoWebBrowser1.TabIndex = 3
        Me.GeckoWebBrowser1.UseHttpActivityObserver = False
        '
        'ButtonEvents
        '
        Me.ButtonEvents.Location = New System.Drawing.Point(80, 6)
        Me.ButtonEvents.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonEvents.Name = "ButtonEvents"
        Me.ButtonEvents.Size = New System.Drawing.Size(55, 24)
        Me.ButtonEvents.TabIndex = 2
        Me.ButtonEvents.Text = "Events"
        Me.ButtonEvents.UseVisualStyleBackColor = True
        '
        'ButtonShoutBox
        '
        Me.ButtonShoutBox.Location = New System.Drawing.Point(8, 6)
        Me.ButtonShoutBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonShoutBox.Name = "ButtonShoutBox"
        Me.ButtonShoutBox.Size = New System.Drawing.Size(68, 24)
        Me.ButtonShoutBox.TabIndex = 1
        Me.ButtonShoutBox.Text = "ShoutBox"
        Me.ButtonShoutBox.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.ButtonStopServer)
        Me.TabPage5.Controls.Add(Me.ButtonRunGame)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.TextBoxLogGameServer)
        Me.TabPage5.Controls.Add(Me.GroupBoxCreateServer)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(776, 606)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "LAN/Practice"
        '
        'ButtonStopServer
        '
        Me.ButtonStopServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonStopServer.Location = New System.Drawing.Point(17, 487)
        Me.ButtonStopServer.Name = "ButtonStopServer"
        Me.ButtonStopServer.Size = New System.Drawing.Size(288, 41)
        Me.ButtonStopServer.TabIndex = 26
        Me.ButtonStopServer.Text = "Stop server"
        Me.ButtonStopServer.UseVisualStyleBackColor = True
        '
        'ButtonRunGame
        '
        Me.ButtonRunGame.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRunGame.Location = New System.Drawing.Point(542, 534)
        Me.ButtonRunGame.Name = "ButtonRunGame"
        Me.ButtonRunGame.Size = New System.Drawing.Size(127, 41)
        Me.ButtonRunGame.TabIndex = 25
        Me.ButtonRunGame.Text = "Run AmyOps.exe"
        Me.ButtonRunGame.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(749, 25)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "In this section you can create a LAN server to practice alone or play with frien" & _
            "ds."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxLogGameServer
        '
        Me.TextBoxLogGameServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLogGameServer.Location = New System.Drawing.Point(330, 50)
        Me.TextBoxLogGameServer.Multiline = True
        Me.TextBoxLogGameServer.Name = "TextBoxLogGameServer"
        Me.TextBoxLogGameServer.ReadOnly = True
        Me.TextBoxLogGameServer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxLogGameServer.Size = New System.Drawing.Size(418, 478)
        Me.TextBoxLogGameServer.TabIndex = 23
        Me.TextBoxLogGameServer.Text = "Server Status Log"
        '
        'GroupBoxCreateServer
        '
        Me.GroupBoxCreateServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCreateServer.Controls.Add(Me.ButtonUpdateMapList)
        Me.GroupBoxCreateServer.Controls.Add(Me.CheckBoxServerinCMD)
        Me.GroupBoxCreateServer.Controls.Add(Me.CheckBoxCheats)
        Me.GroupBoxCreateServer.Controls.Add(Me.Label11)
        Me.GroupBoxCreateServer.Controls.Add(Me.ButtonLaunch_Server)
        Me.GroupBoxCreateServer.Controls.Add(Me.ComboBoxMaps)
        Me.GroupBoxCreateServer.Controls.Add(Me.GroupBox6)
        Me.GroupBoxCreateServer.Controls.Add(Me.CheckBoxWeaponSlot)
        Me.GroupBoxCreateServer.Controls.Add(Me.ComboBoxRoundLenghtMinutes)
        Me.GroupBoxCreateServer.Controls.Add(Me.TextBoxServerName)
        Me.GroupBoxCreateServer.Controls.Add(Me.ComboBoxRoundPerMatch)
        Me.GroupBoxCreateServer.Controls.Add(Me.Label15)
        Me.GroupBoxCreateServer.Controls.Add(Me.Label16)
        Me.GroupBoxCreateServer.Controls.Add(Me.Label17)
        Me.GroupBoxCreateServer.Controls.Add(Me.Label18)
        Me.GroupBoxCreateServer.Controls.Add(Me.TextBoxGamePass)
        Me.GroupBoxCreateServer.Location = New System.Drawing.Point(8, 41)
        Me.GroupBoxCreateServer.Name = "GroupBoxCreateServer"
        Me.GroupBoxCreateServer.Size = New System.Drawing.Size(316, 437)
        Me.GroupBoxCreateServer.TabIndex = 20
        Me.GroupBoxCreateServer.TabStop = False
        Me.GroupBoxCreateServer.Text = "Sever Setup"
        '
        'ButtonUpdateMapList
        '
        Me.ButtonUpdateMapList.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonUpdateMapList.BackgroundImage = My.Resources.Resources.refresh
        Me.ButtonUpdateMapList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonUpdateMapList.ImageList = Me.ImageList1
        Me.ButtonUpdateMapList.Location = New System.Drawing.Point(290, 51)
        Me.ButtonUpdateMapList.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonUpdateMapList.Name = "ButtonUpdateMapList"
        Me.ButtonUpdateMapList.Size = New System.Drawing.Size(23, 23)
        Me.ButtonUpdateMapList.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonUpdateMapList, "Update Map List")
        Me.ButtonUpdateMapList.UseVisualStyleBackColor = True
        '
        'CheckBoxServerinCMD
        '
        Me.CheckBoxServerinCMD.AutoSize = True
        Me.CheckBoxServerinCMD.Location = New System.Drawing.Point(9, 313)
        Me.CheckBoxServerinCMD.Name = "CheckBoxServerinCMD"
        Me.CheckBoxServerinCMD.Size = New System.Drawing.Size(116, 17)
        Me.CheckBoxServerinCMD.TabIndex = 24
        Me.CheckBoxServerinCMD.Text = "Run server in CMD"
        Me.CheckBoxServerinCMD.UseVisualStyleBackColor = True
        '
        'CheckBoxCheats
        '
        Me.CheckBoxCheats.AutoSize = True
        Me.CheckBoxCheats.Location = New System.Drawing.Point(9, 195)
        Me.CheckBoxCheats.Name = "CheckBoxCheats"
        Me.CheckBoxCheats.Size = New System.Drawing.Size(95, 17)
        Me.CheckBoxCheats.TabIndex = 23
        Me.CheckBoxCheats.Text = "Enable Cheats"
        Me.CheckBoxCheats.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Choose a Map:"
        '
        'ButtonLaunch_Server
        '
        Me.ButtonLaunch_Server.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLaunch_Server.Location = New System.Drawing.Point(9, 337)
        Me.ButtonLaunch_Server.Name = "ButtonLaunch_Server"
        Me.ButtonLaunch_Server.Size = New System.Drawing.Size(288, 41)
        Me.ButtonLaunch_Server.TabIndex = 22
        Me.ButtonLaunch_Server.Text = "Launch Server"
        Me.ButtonLaunch_Server.UseVisualStyleBackColor = True
        '
        'ComboBoxMaps
        '
        Me.ComboBoxMaps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxMaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMaps.FormattingEnabled = True
        Me.ComboBoxMaps.Location = New System.Drawing.Point(100, 52)
        Me.ComboBoxMaps.Name = "ComboBoxMaps"
        Me.ComboBoxMaps.Size = New System.Drawing.Size(187, 21)
        Me.ComboBoxMaps.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.TextBoxPlayerAdminUsername)
        Me.GroupBox6.Controls.Add(Me.TextBoxPassPlayerAdmin)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 223)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(288, 76)
        Me.GroupBox6.TabIndex = 21
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Player Administrator info"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Admin Username :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Password:"
        '
        'TextBoxPlayerAdminUsername
        '
        Me.TextBoxPlayerAdminUsername.Location = New System.Drawing.Point(141, 20)
        Me.TextBoxPlayerAdminUsername.MaxLength = 18
        Me.TextBoxPlayerAdminUsername.Name = "TextBoxPlayerAdminUsername"
        Me.TextBoxPlayerAdminUsername.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPlayerAdminUsername.TabIndex = 14
        '
        'TextBoxPassPlayerAdmin
        '
        Me.TextBoxPassPlayerAdmin.Location = New System.Drawing.Point(141, 46)
        Me.TextBoxPassPlayerAdmin.MaxLength = 13
        Me.TextBoxPassPlayerAdmin.Name = "TextBoxPassPlayerAdmin"
        Me.TextBoxPassPlayerAdmin.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPassPlayerAdmin.TabIndex = 16
        '
        'CheckBoxWeaponSlot
        '
        Me.CheckBoxWeaponSlot.AutoSize = True
        Me.CheckBoxWeaponSlot.Checked = True
        Me.CheckBoxWeaponSlot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWeaponSlot.Location = New System.Drawing.Point(9, 172)
        Me.CheckBoxWeaponSlot.Name = "CheckBoxWeaponSlot"
        Me.CheckBoxWeaponSlot.Size = New System.Drawing.Size(136, 17)
        Me.CheckBoxWeaponSlot.TabIndex = 7
        Me.CheckBoxWeaponSlot.Text = "Open All Weapon Slots"
        Me.CheckBoxWeaponSlot.UseVisualStyleBackColor = True
        '
        'ComboBoxRoundLenghtMinutes
        '
        Me.ComboBoxRoundLenghtMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRoundLenghtMinutes.FormattingEnabled = True
        Me.ComboBoxRoundLenghtMinutes.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "30", "35", "40", "45", "50", "60"})
        Me.ComboBoxRoundLenghtMinutes.Location = New System.Drawing.Point(183, 112)
        Me.ComboBoxRoundLenghtMinutes.Name = "ComboBoxRoundLenghtMinutes"
        Me.ComboBoxRoundLenghtMinutes.Size = New System.Drawing.Size(55, 21)
        Me.ComboBoxRoundLenghtMinutes.TabIndex = 13
        '
        'TextBoxServerName
        '
        Me.TextBoxServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxServerName.Location = New System.Drawing.Point(100, 21)
        Me.TextBoxServerName.Name = "TextBoxServerName"
        Me.TextBoxServerName.Size = New System.Drawing.Size(211, 20)
        Me.TextBoxServerName.TabIndex = 3
        Me.TextBoxServerName.Text = "Local/Practice Server"
        '
        'ComboBoxRoundPerMatch
        '
        Me.ComboBoxRoundPerMatch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRoundPerMatch.FormattingEnabled = True
        Me.ComboBoxRoundPerMatch.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25"})
        Me.ComboBoxRoundPerMatch.Location = New System.Drawing.Point(183, 82)
        Me.ComboBoxRoundPerMatch.Name = "ComboBoxRoundPerMatch"
        Me.ComboBoxRoundPerMatch.Size = New System.Drawing.Size(55, 21)
        Me.ComboBoxRoundPerMatch.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Server Name:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Rounds Per Match:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Round Lenght (minutes):"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Game password:"
        '
        'TextBoxGamePass
        '
        Me.TextBoxGamePass.Location = New System.Drawing.Point(158, 144)
        Me.TextBoxGamePass.MaxLength = 13
        Me.TextBoxGamePass.Name = "TextBoxGamePass"
        Me.TextBoxGamePass.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGamePass.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.CheckBoxTheme)
        Me.TabPage1.Controls.Add(Me.CheckBoxAutoDownloadMaps)
        Me.TabPage1.Controls.Add(Me.GroupBoxScreenSettings)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.txtFormatted)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 606)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        '
        'CheckBoxTheme
        '
        Me.CheckBoxTheme.AutoSize = True
        Me.CheckBoxTheme.Location = New System.Drawing.Point(8, 322)
        Me.CheckBoxTheme.Name = "CheckBoxTheme"
        Me.CheckBoxTheme.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxTheme.TabIndex = 34
        Me.CheckBoxTheme.Text = "Dark Theme"
        Me.CheckBoxTheme.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoDownloadMaps
        '
        Me.CheckBoxAutoDownloadMaps.AutoSize = True
        Me.CheckBoxAutoDownloadMaps.Location = New System.Drawing.Point(8, 299)
        Me.CheckBoxAutoDownloadMaps.Name = "CheckBoxAutoDownloadMaps"
        Me.CheckBoxAutoDownloadMaps.Size = New System.Drawing.Size(311, 17)
        Me.CheckBoxAutoDownloadMaps.TabIndex = 33
        Me.CheckBoxAutoDownloadMaps.Text = "Download maps automatically (works only on tadmin servers)"
        Me.CheckBoxAutoDownloadMaps.UseVisualStyleBackColor = True
        '
        'GroupBoxScreenSettings
        '
        Me.GroupBoxScreenSettings.Controls.Add(Me.CheckBoxAllowAdjustResolution)
        Me.GroupBoxScreenSettings.Controls.Add(Me.ButtonSaveGameScreenSettings)
        Me.GroupBoxScreenSettings.Controls.Add(Me.TextBoxFullScreenWidth)
        Me.GroupBoxScreenSettings.Controls.Add(Me.RadioButtonScreenWindowed)
        Me.GroupBoxScreenSettings.Controls.Add(Me.TextBoxFullScreenHeight)
        Me.GroupBoxScreenSettings.Controls.Add(Me.RadioButtonFullScreen)
        Me.GroupBoxScreenSettings.Controls.Add(Me.Label5)
        Me.GroupBoxScreenSettings.Controls.Add(Me.Label22)
        Me.GroupBoxScreenSettings.Controls.Add(Me.TextBoxWindowHeight)
        Me.GroupBoxScreenSettings.Controls.Add(Me.TextBoxWindowWidth)
        Me.GroupBoxScreenSettings.Location = New System.Drawing.Point(6, 140)
        Me.GroupBoxScreenSettings.Name = "GroupBoxScreenSettings"
        Me.GroupBoxScreenSettings.Size = New System.Drawing.Size(430, 141)
        Me.GroupBoxScreenSettings.TabIndex = 30
        Me.GroupBoxScreenSettings.TabStop = False
        Me.GroupBoxScreenSettings.Text = "Game screen settings"
        '
        'CheckBoxAllowAdjustResolution
        '
        Me.CheckBoxAllowAdjustResolution.AutoSize = True
        Me.CheckBoxAllowAdjustResolution.Location = New System.Drawing.Point(9, 30)
        Me.CheckBoxAllowAdjustResolution.Name = "CheckBoxAllowAdjustResolution"
        Me.CheckBoxAllowAdjustResolution.Size = New System.Drawing.Size(277, 17)
        Me.CheckBoxAllowAdjustResolution.TabIndex = 32
        Me.CheckBoxAllowAdjustResolution.Text = "Allow the browser to adjust the resolution of the game"
        Me.CheckBoxAllowAdjustResolution.UseVisualStyleBackColor = True
        '
        'ButtonSaveGameScreenSettings
        '
        Me.ButtonSaveGameScreenSettings.Location = New System.Drawing.Point(312, 59)
        Me.ButtonSaveGameScreenSettings.Name = "ButtonSaveGameScreenSettings"
        Me.ButtonSaveGameScreenSettings.Size = New System.Drawing.Size(101, 49)
        Me.ButtonSaveGameScreenSettings.TabIndex = 31
        Me.ButtonSaveGameScreenSettings.Text = "Save"
        Me.ButtonSaveGameScreenSettings.UseVisualStyleBackColor = True
        '
        'TextBoxFullScreenWidth
        '
        Me.TextBoxFullScreenWidth.Location = New System.Drawing.Point(139, 59)
        Me.TextBoxFullScreenWidth.Name = "TextBoxFullScreenWidth"
        Me.TextBoxFullScreenWidth.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxFullScreenWidth.TabIndex = 23
        '
        'RadioButtonScreenWindowed
        '
        Me.RadioButtonScreenWindowed.AutoSize = True
        Me.RadioButtonScreenWindowed.Location = New System.Drawing.Point(9, 95)
        Me.RadioButtonScreenWindowed.Name = "RadioButtonScreenWindowed"
        Me.RadioButtonScreenWindowed.Size = New System.Drawing.Size(105, 17)
        Me.RadioButtonScreenWindowed.TabIndex = 30
        Me.RadioButtonScreenWindowed.TabStop = True
        Me.RadioButtonScreenWindowed.Text = "Windowed mode"
        Me.RadioButtonScreenWindowed.UseVisualStyleBackColor = True
        '
        'TextBoxFullScreenHeight
        '
        Me.TextBoxFullScreenHeight.Location = New System.Drawing.Point(228, 59)
        Me.TextBoxFullScreenHeight.Name = "TextBoxFullScreenHeight"
        Me.TextBoxFullScreenHeight.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxFullScreenHeight.TabIndex = 24
        '
        'RadioButtonFullScreen
        '
        Me.RadioButtonFullScreen.AutoSize = True
        Me.RadioButtonFullScreen.Location = New System.Drawing.Point(9, 59)
        Me.RadioButtonFullScreen.Name = "RadioButtonFullScreen"
        Me.RadioButtonFullScreen.Size = New System.Drawing.Size(73, 17)
        Me.RadioButtonFullScreen.TabIndex = 29
        Me.RadioButtonFullScreen.TabStop = True
        Me.RadioButtonFullScreen.Text = "Fullscreen"
        Me.RadioButtonFullScreen.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(209, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "X"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(209, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "X"
        '
        'TextBoxWindowHeight
        '
        Me.TextBoxWindowHeight.Location = New System.Drawing.Point(228, 92)
        Me.TextBoxWindowHeight.Name = "TextBoxWindowHeight"
        Me.TextBoxWindowHeight.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxWindowHeight.TabIndex = 27
        '
        'TextBoxWindowWidth
        '
        Me.TextBoxWindowWidth.Location = New System.Drawing.Point(139, 92)
        Me.TextBoxWindowWidth.Name = "TextBoxWindowWidth"
        Me.TextBoxWindowWidth.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxWindowWidth.TabIndex = 26
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelChooseLanguage)
        Me.GroupBox3.Controls.Add(Me.ComboBoxChooseLanguage)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.TextBox_UDP_Port)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBoxPathArmyOpsExe)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(698, 128)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        '
        'LabelChooseLanguage
        '
        Me.LabelChooseLanguage.AutoSize = True
        Me.LabelChooseLanguage.Location = New System.Drawing.Point(8, 85)
        Me.LabelChooseLanguage.Name = "LabelChooseLanguage"
        Me.LabelChooseLanguage.Size = New System.Drawing.Size(58, 13)
        Me.LabelChooseLanguage.TabIndex = 32
        Me.LabelChooseLanguage.Text = "Language:"
        '
        'ComboBoxChooseLanguage
        '
        Me.ComboBoxChooseLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChooseLanguage.FormattingEnabled = True
        Me.ComboBoxChooseLanguage.Items.AddRange(New Object() {"ENG", "ESP", "DEU", "DUT", "KOR", "FRA"})
        Me.ComboBoxChooseLanguage.Location = New System.Drawing.Point(81, 82)
        Me.ComboBoxChooseLanguage.Name = "ComboBoxChooseLanguage"
        Me.ComboBoxChooseLanguage.Size = New System.Drawing.Size(69, 21)
        Me.ComboBoxChooseLanguage.TabIndex = 31
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(168, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "(change only if the port is in use)"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(589, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 68)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Save Settings"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox_UDP_Port
        '
        Me.TextBox_UDP_Port.Location = New System.Drawing.Point(80, 49)
        Me.TextBox_UDP_Port.Name = "TextBox_UDP_Port"
        Me.TextBox_UDP_Port.Size = New System.Drawing.Size(68, 20)
        Me.TextBox_UDP_Port.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "UDP Port:"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(512, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 20)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Path to ArmyOps.exe :"
        '
        'TextBoxPathArmyOpsExe
        '
        Me.TextBoxPathArmyOpsExe.Location = New System.Drawing.Point(211, 17)
        Me.TextBoxPathArmyOpsExe.Name = "TextBoxPathArmyOpsExe"
        Me.TextBoxPathArmyOpsExe.Size = New System.Drawing.Size(292, 20)
        Me.TextBoxPathArmyOpsExe.TabIndex = 22
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.CheckBoxEditServer)
        Me.TabPage6.Controls.Add(Me.GroupBoxEditServer)
        Me.TabPage6.Controls.Add(Me.GroupBoxListFavorites)
        Me.TabPage6.Controls.Add(Me.GroupBoxAddServerFavorites)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(776, 606)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Favorites"
        '
        'CheckBoxEditServer
        '
        Me.CheckBoxEditServer.AutoSize = True
        Me.CheckBoxEditServer.Location = New System.Drawing.Point(18, 421)
        Me.CheckBoxEditServer.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxEditServer.Name = "CheckBoxEditServer"
        Me.CheckBoxEditServer.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxEditServer.TabIndex = 39
        Me.CheckBoxEditServer.Text = "Edit Selected Server"
        Me.CheckBoxEditServer.UseVisualStyleBackColor = True
        '
        'GroupBoxEditServer
        '
        Me.GroupBoxEditServer.Controls.Add(Me.TextBoxPlayerAdminPassEdit)
        Me.GroupBoxEditServer.Controls.Add(Me.TextBoxGamePassEdit)
        Me.GroupBoxEditServer.Controls.Add(Me.Label37)
        Me.GroupBoxEditServer.Controls.Add(Me.Label35)
        Me.GroupBoxEditServer.Controls.Add(Me.Label32)
        Me.GroupBoxEditServer.Controls.Add(Me.TextBoxServerNameEdit)
        Me.GroupBoxEditServer.Controls.Add(Me.ButtonSaveEdit)
        Me.GroupBoxEditServer.Controls.Add(Me.Label33)
        Me.GroupBoxEditServer.Controls.Add(Me.Label34)
        Me.GroupBoxEditServer.Controls.Add(Me.TextBoxPortEdit)
        Me.GroupBoxEditServer.Controls.Add(Me.TextBoxIP_addrEdit)
        Me.GroupBoxEditServer.Location = New System.Drawing.Point(329, 444)
        Me.GroupBoxEditServer.Name = "GroupBoxEditServer"
        Me.GroupBoxEditServer.Size = New System.Drawing.Size(319, 131)
        Me.GroupBoxEditServer.TabIndex = 38
        Me.GroupBoxEditServer.TabStop = False
        Me.GroupBoxEditServer.Text = "Edit Server"
        '
        'TextBoxPlayerAdminPassEdit
        '
        Me.TextBoxPlayerAdminPassEdit.Location = New System.Drawing.Point(132, 102)
        Me.TextBoxPlayerAdminPassEdit.Name = "TextBoxPlayerAdminPassEdit"
        Me.TextBoxPlayerAdminPassEdit.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPlayerAdminPassEdit.TabIndex = 41
        '
        'TextBoxGamePassEdit
        '
        Me.TextBoxGamePassEdit.Location = New System.Drawing.Point(133, 77)
        Me.TextBoxGamePassEdit.Name = "TextBoxGamePassEdit"
        Me.TextBoxGamePassEdit.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxGamePassEdit.TabIndex = 40
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 105)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 13)
        Me.Label37.TabIndex = 39
        Me.Label37.Text = "Player Admin Password:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 82)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 34
        Me.Label35.Text = "Game Password:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 13)
        Me.Label32.TabIndex = 33
        Me.Label32.Text = "Server Name:"
        '
        'TextBoxServerNameEdit
        '
        Me.TextBoxServerNameEdit.Location = New System.Drawing.Point(98, 17)
        Me.TextBoxServerNameEdit.Name = "TextBoxServerNameEdit"
        Me.TextBoxServerNameEdit.Size = New System.Drawing.Size(216, 20)
        Me.TextBoxServerNameEdit.TabIndex = 2
        '
        'ButtonSaveEdit
        '
        Me.ButtonSaveEdit.Location = New System.Drawing.Point(238, 77)
        Me.ButtonSaveEdit.Name = "ButtonSaveEdit"
        Me.ButtonSaveEdit.Size = New System.Drawing.Size(74, 43)
        Me.ButtonSaveEdit.TabIndex = 3
        Me.ButtonSaveEdit.Text = "Save Changes"
        Me.ButtonSaveEdit.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(212, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 13)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "Port:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 48)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 13)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "IP address:"
        '
        'TextBoxPortEdit
        '
        Me.TextBoxPortEdit.Location = New System.Drawing.Point(257, 46)
        Me.TextBoxPortEdit.Name = "TextBoxPortEdit"
        Me.TextBoxPortEdit.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxPortEdit.TabIndex = 1
        '
        'TextBoxIP_addrEdit
        '
        Me.TextBoxIP_addrEdit.Location = New System.Drawing.Point(98, 46)
        Me.TextBoxIP_addrEdit.Name = "TextBoxIP_addrEdit"
        Me.TextBoxIP_addrEdit.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxIP_addrEdit.TabIndex = 0
        '
        'GroupBoxListFavorites
        '
        Me.GroupBoxListFavorites.Controls.Add(Me.Label29)
        Me.GroupBoxListFavorites.Controls.Add(Me.Label28)
        Me.GroupBoxListFavorites.Controls.Add(Me.TextBoxPlayerAdminPassword2)
        Me.GroupBoxListFavorites.Controls.Add(Me.TextBoxGamePassword2)
        Me.GroupBoxListFavorites.Controls.Add(Me.Button_Delete_Favorites)
        Me.GroupBoxListFavorites.Controls.Add(Me.Button_Join_server_favorites)
        Me.GroupBoxListFavorites.Controls.Add(Me.ListView_Servers_Favorites)
        Me.GroupBoxListFavorites.Location = New System.Drawing.Point(10, 6)
        Me.GroupBoxListFavorites.Name = "GroupBoxListFavorites"
        Me.GroupBoxListFavorites.Size = New System.Drawing.Size(670, 410)
        Me.GroupBoxListFavorites.TabIndex = 37
        Me.GroupBoxListFavorites.TabStop = False
        Me.GroupBoxListFavorites.Text = "Favorites list"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(535, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 13)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "Player Admin Password:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(535, 87)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 13)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "Game Password:"
        '
        'TextBoxPlayerAdminPassword2
        '
        Me.TextBoxPlayerAdminPassword2.Location = New System.Drawing.Point(537, 150)
        Me.TextBoxPlayerAdminPassword2.Name = "TextBoxPlayerAdminPassword2"
        Me.TextBoxPlayerAdminPassword2.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxPlayerAdminPassword2.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.TextBoxPlayerAdminPassword2, "Use this field if the server has a password.")
        '
        'TextBoxGamePassword2
        '
        Me.TextBoxGamePassword2.Location = New System.Drawing.Point(537, 104)
        Me.TextBoxGamePassword2.Name = "TextBoxGamePassword2"
        Me.TextBoxGamePassword2.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxGamePassword2.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.TextBoxGamePassword2, "Use this field if the server has a password.")
        '
        'Button_Delete_Favorites
        '
        Me.Button_Delete_Favorites.Location = New System.Drawing.Point(576, 382)
        Me.Button_Delete_Favorites.Name = "Button_Delete_Favorites"
        Me.Button_Delete_Favorites.Size = New System.Drawing.Size(51, 22)
        Me.Button_Delete_Favorites.TabIndex = 36
        Me.Button_Delete_Favorites.Text = "Delete"
        Me.Button_Delete_Favorites.UseVisualStyleBackColor = True
        '
        'Button_Join_server_favorites
        '
        Me.Button_Join_server_favorites.Location = New System.Drawing.Point(536, 19)
        Me.Button_Join_server_favorites.Name = "Button_Join_server_favorites"
        Me.Button_Join_server_favorites.Size = New System.Drawing.Size(115, 54)
        Me.Button_Join_server_favorites.TabIndex = 35
        Me.Button_Join_server_favorites.Text = "Join Server"
        Me.Button_Join_server_favorites.UseVisualStyleBackColor = True
        '
        'ListView_Servers_Favorites
        '
        Me.ListView_Servers_Favorites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.ListView_Servers_Favorites.FullRowSelect = True
        Me.ListView_Servers_Favorites.GridLines = True
        Me.ListView_Servers_Favorites.Location = New System.Drawing.Point(11, 19)
        Me.ListView_Servers_Favorites.MultiSelect = False
        Me.ListView_Servers_Favorites.Name = "ListView_Servers_Favorites"
        Me.ListView_Servers_Favorites.Size = New System.Drawing.Size(518, 385)
        Me.ListView_Servers_Favorites.TabIndex = 31
        Me.ListView_Servers_Favorites.UseCompatibleStateImageBehavior = False
        Me.ListView_Servers_Favorites.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "IP"
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Port"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Server Name"
        Me.ColumnHeader9.Width = 280
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Game Pass"
        Me.ColumnHeader10.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "PlayerAdmin Pass"
        Me.ColumnHeader11.Width = 150
        '
        'GroupBoxAddServerFavorites
        '
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.Label_ServerNAme_Favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.TextBox_Server_name_favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.Button_add_favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.Label_Port_Favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.Label_ServerIP_favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.TextBox_Port_favorites)
        Me.GroupBoxAddServerFavorites.Controls.Add(Me.TextBox_IP_server_Favorites)
        Me.GroupBoxAddServerFavorites.Location = New System.Drawing.Point(10, 444)
        Me.GroupBoxAddServerFavorites.Name = "GroupBoxAddServerFavorites"
        Me.GroupBoxAddServerFavorites.Size = New System.Drawing.Size(307, 131)
        Me.GroupBoxAddServerFavorites.TabIndex = 34
        Me.GroupBoxAddServerFavorites.TabStop = False
        Me.GroupBoxAddServerFavorites.Text = "Add server to favorites"
        '
        'Label_ServerNAme_Favorites
        '
        Me.Label_ServerNAme_Favorites.AutoSize = True
        Me.Label_ServerNAme_Favorites.Location = New System.Drawing.Point(6, 32)
        Me.Label_ServerNAme_Favorites.Name = "Label_ServerNAme_Favorites"
        Me.Label_ServerNAme_Favorites.Size = New System.Drawing.Size(72, 13)
        Me.Label_ServerNAme_Favorites.TabIndex = 33
        Me.Label_ServerNAme_Favorites.Text = "Server Name:"
        '
        'TextBox_Server_name_favorites
        '
        Me.TextBox_Server_name_favorites.Location = New System.Drawing.Point(83, 29)
        Me.TextBox_Server_name_favorites.Name = "TextBox_Server_name_favorites"
        Me.TextBox_Server_name_favorites.Size = New System.Drawing.Size(206, 20)
        Me.TextBox_Server_name_favorites.TabIndex = 2
        '
        'Button_add_favorites
        '
        Me.Button_add_favorites.Location = New System.Drawing.Point(8, 88)
        Me.Button_add_favorites.Name = "Button_add_favorites"
        Me.Button_add_favorites.Size = New System.Drawing.Size(280, 37)
        Me.Button_add_favorites.TabIndex = 3
        Me.Button_add_favorites.Text = "Add to favorites"
        Me.Button_add_favorites.UseVisualStyleBackColor = True
        '
        'Label_Port_Favorites
        '
        Me.Label_Port_Favorites.AutoSize = True
        Me.Label_Port_Favorites.Location = New System.Drawing.Point(200, 59)
        Me.Label_Port_Favorites.Name = "Label_Port_Favorites"
        Me.Label_Port_Favorites.Size = New System.Drawing.Size(29, 13)
        Me.Label_Port_Favorites.TabIndex = 30
        Me.Label_Port_Favorites.Text = "Port:"
        '
        'Label_ServerIP_favorites
        '
        Me.Label_ServerIP_favorites.AutoSize = True
        Me.Label_ServerIP_favorites.Location = New System.Drawing.Point(6, 59)
        Me.Label_ServerIP_favorites.Name = "Label_ServerIP_favorites"
        Me.Label_ServerIP_favorites.Size = New System.Drawing.Size(60, 13)
        Me.Label_ServerIP_favorites.TabIndex = 29
        Me.Label_ServerIP_favorites.Text = "IP address:"
        '
        'TextBox_Port_favorites
        '
        Me.TextBox_Port_favorites.Location = New System.Drawing.Point(234, 57)
        Me.TextBox_Port_favorites.Name = "TextBox_Port_favorites"
        Me.TextBox_Port_favorites.Size = New System.Drawing.Size(56, 20)
        Me.TextBox_Port_favorites.TabIndex = 1
        '
        'TextBox_IP_server_Favorites
        '
        Me.TextBox_IP_server_Favorites.Location = New System.Drawing.Point(83, 57)
        Me.TextBox_IP_server_Favorites.Name = "TextBox_IP_server_Favorites"
        Me.TextBox_IP_server_Favorites.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_IP_server_Favorites.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.Panel6)
        Me.TabPage7.Controls.Add(Me.Panel5)
        Me.TabPage7.Controls.Add(Me.Panel4)
        Me.TabPage7.Controls.Add(Me.Panel3)
        Me.TabPage7.Controls.Add(Me.Panel2)
        Me.TabPage7.Controls.Add(Me.Panel1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(776, 606)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Player Stats"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Orange
        Me.Panel6.Controls.Add(Me.LinkLabelUpdateStats)
        Me.Panel6.Location = New System.Drawing.Point(4, 370)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(736, 30)
        Me.Panel6.TabIndex = 37
        '
        'LinkLabelUpdateStats
        '
        Me.LinkLabelUpdateStats.Location = New System.Drawing.Point(2, 9)
        Me.LinkLabelUpdateStats.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelUpdateStats.Name = "LinkLabelUpdateStats"
        Me.LinkLabelUpdateStats.Size = New System.Drawing.Size(731, 14)
        Me.LinkLabelUpdateStats.TabIndex = 0
        Me.LinkLabelUpdateStats.TabStop = True
        Me.LinkLabelUpdateStats.Text = "Update Score"
        Me.LinkLabelUpdateStats.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Orange
        Me.Panel5.Controls.Add(Me.LinkLabelMoreDetailsPlayer)
        Me.Panel5.Location = New System.Drawing.Point(4, 6)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(736, 30)
        Me.Panel5.TabIndex = 36
        '
        'LinkLabelMoreDetailsPlayer
        '
        Me.LinkLabelMoreDetailsPlayer.Location = New System.Drawing.Point(2, 8)
        Me.LinkLabelMoreDetailsPlayer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabelMoreDetailsPlayer.Name = "LinkLabelMoreDetailsPlayer"
        Me.LinkLabelMoreDetailsPlayer.Size = New System.Drawing.Size(731, 14)
        Me.LinkLabelMoreDetailsPlayer.TabIndex = 1
        Me.LinkLabelMoreDetailsPlayer.TabStop = True
        Me.LinkLabelMoreDetailsPlayer.Text = "For more details click here"
        Me.LinkLabelMoreDetailsPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Location = New System.Drawing.Point(323, 194)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(417, 176)
        Me.Panel4.TabIndex = 35
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(4, 16)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(347, 13)
        Me.Label36.TabIndex = 38
        Me.Label36.Text = "* Score tracking only works on Tadmin servers that have Honor enabled"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(4, 37)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(322, 13)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "* At least 2 players must be on the server for score tracking to work"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.Panel3.Controls.Add(Me.LabelPointsNextRank)
        Me.Panel3.Controls.Add(Me.LabelPointNextLevel)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.ProgressBarRankProg)
        Me.Panel3.Controls.Add(Me.LabelNextRank)
        Me.Panel3.Controls.Add(Me.PictureBoxNextRank)
        Me.Panel3.Location = New System.Drawing.Point(323, 37)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(417, 158)
        Me.Panel3.TabIndex = 34
        '
        'LabelPointsNextRank
        '
        Me.LabelPointsNextRank.AutoSize = True
        Me.LabelPointsNextRank.ForeColor = System.Drawing.Color.Lime
        Me.LabelPointsNextRank.Location = New System.Drawing.Point(256, 119)
        Me.LabelPointsNextRank.Name = "LabelPointsNextRank"
        Me.LabelPointsNextRank.Size = New System.Drawing.Size(131, 13)
        Me.LabelPointsNextRank.TabIndex = 16
        Me.LabelPointsNextRank.Text = "Points to next Rank: xxxxx"
        '
        'LabelPointNextLevel
        '
        Me.LabelPointNextLevel.ForeColor = System.Drawing.Color.Goldenrod
        Me.LabelPointNextLevel.Location = New System.Drawing.Point(24, 89)
        Me.LabelPointNextLevel.Name = "LabelPointNextLevel"
        Me.LabelPointNextLevel.Size = New System.Drawing.Size(179, 18)
        Me.LabelPointNextLevel.TabIndex = 19
        Me.LabelPointNextLevel.Text = "0 points to increase honor"
        Me.LabelPointNextLevel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label30.Location = New System.Drawing.Point(249, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 13)
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "Next Rank"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBarRankProg
        '
        Me.ProgressBarRankProg.Location = New System.Drawing.Point(24, 68)
        Me.ProgressBarRankProg.Name = "ProgressBarRankProg"
        Me.ProgressBarRankProg.Size = New System.Drawing.Size(179, 18)
        Me.ProgressBarRankProg.TabIndex = 17
        '
        'LabelNextRank
        '
        Me.LabelNextRank.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelNextRank.Location = New System.Drawing.Point(249, 73)
        Me.LabelNextRank.Name = "LabelNextRank"
        Me.LabelNextRank.Size = New System.Drawing.Size(130, 16)
        Me.LabelNextRank.TabIndex = 18
        Me.LabelNextRank.Text = "Next Rank"
        Me.LabelNextRank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxNextRank
        '
        Me.PictureBoxNextRank.Location = New System.Drawing.Point(290, 20)
        Me.PictureBoxNextRank.Name = "PictureBoxNextRank"
        Me.PictureBoxNextRank.Size = New System.Drawing.Size(50, 50)
        Me.PictureBoxNextRank.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxNextRank.TabIndex = 20
        Me.PictureBoxNextRank.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LabelTotalGoal)
        Me.Panel2.Controls.Add(Me.LabelTotalKIA)
        Me.Panel2.Controls.Add(Me.LabelTotalEnemy)
        Me.Panel2.Controls.Add(Me.LabelTotalLeader)
        Me.Panel2.Controls.Add(Me.LabelTotalScore)
        Me.Panel2.Controls.Add(Me.LabelTotalRoe)
        Me.Panel2.Location = New System.Drawing.Point(4, 194)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(319, 176)
        Me.Panel2.TabIndex = 33
        '
        'LabelTotalGoal
        '
        Me.LabelTotalGoal.AutoSize = True
        Me.LabelTotalGoal.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalGoal.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelTotalGoal.Location = New System.Drawing.Point(19, 46)
        Me.LabelTotalGoal.Name = "LabelTotalGoal"
        Me.LabelTotalGoal.Size = New System.Drawing.Size(59, 13)
        Me.LabelTotalGoal.TabIndex = 16
        Me.LabelTotalGoal.Text = "Total Goal:"
        '
        'LabelTotalKIA
        '
        Me.LabelTotalKIA.AutoSize = True
        Me.LabelTotalKIA.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalKIA.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelTotalKIA.Location = New System.Drawing.Point(19, 106)
        Me.LabelTotalKIA.Name = "LabelTotalKIA"
        Me.LabelTotalKIA.Size = New System.Drawing.Size(54, 13)
        Me.LabelTotalKIA.TabIndex = 17
        Me.LabelTotalKIA.Text = "Total KIA:"
        '
        'LabelTotalEnemy
        '
        Me.LabelTotalEnemy.AutoSize = True
        Me.LabelTotalEnemy.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalEnemy.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelTotalEnemy.Location = New System.Drawing.Point(19, 86)
        Me.LabelTotalEnemy.Name = "LabelTotalEnemy"
        Me.LabelTotalEnemy.Size = New System.Drawing.Size(69, 13)
        Me.LabelTotalEnemy.TabIndex = 18
        Me.LabelTotalEnemy.Text = "Total Enemy:"
        '
        'LabelTotalLeader
        '
        Me.LabelTotalLeader.AutoSize = True
        Me.LabelTotalLeader.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalLeader.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelTotalLeader.Location = New System.Drawing.Point(19, 67)
        Me.LabelTotalLeader.Name = "LabelTotalLeader"
        Me.LabelTotalLeader.Size = New System.Drawing.Size(70, 13)
        Me.LabelTotalLeader.TabIndex = 20
        Me.LabelTotalLeader.Text = "Total Leader:"
        '
        'LabelTotalScore
        '
        Me.LabelTotalScore.AutoSize = True
        Me.LabelTotalScore.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTotalScore.ForeColor = System.Drawing.Color.Goldenrod
        Me.LabelTotalScore.Location = New System.Drawing.Point(17, 14)
        Me.LabelTotalScore.Name = "LabelTotalScore"
        Me.LabelTotalScore.Size = New System.Drawing.Size(106, 20)
        Me.LabelTotalScore.TabIndex = 7
        Me.LabelTotalScore.Text = "Total Score:"
        Me.LabelTotalScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTotalRoe
        '
        Me.LabelTotalRoe.AutoSize = True
        Me.LabelTotalRoe.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalRoe.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelTotalRoe.Location = New System.Drawing.Point(19, 128)
        Me.LabelTotalRoe.Name = "LabelTotalRoe"
        Me.LabelTotalRoe.Size = New System.Drawing.Size(60, 13)
        Me.LabelTotalRoe.TabIndex = 19
        Me.LabelTotalRoe.Text = "Total ROE:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel1.Controls.Add(Me.LabelRank)
        Me.Panel1.Controls.Add(Me.PictureBoxCurrentRankP)
        Me.Panel1.Controls.Add(Me.LabelPlayerName)
        Me.Panel1.Controls.Add(Me.LabelHonor)
        Me.Panel1.Location = New System.Drawing.Point(4, 37)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(319, 158)
        Me.Panel1.TabIndex = 32
        '
        'LabelRank
        '
        Me.LabelRank.BackColor = System.Drawing.Color.Transparent
        Me.LabelRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRank.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelRank.Location = New System.Drawing.Point(0, 103)
        Me.LabelRank.Name = "LabelRank"
        Me.LabelRank.Size = New System.Drawing.Size(319, 20)
        Me.LabelRank.TabIndex = 21
        Me.LabelRank.Text = "RANK"
        Me.LabelRank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxCurrentRankP
        '
        Me.PictureBoxCurrentRankP.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxCurrentRankP.Location = New System.Drawing.Point(134, 41)
        Me.PictureBoxCurrentRankP.Name = "PictureBoxCurrentRankP"
        Me.PictureBoxCurrentRankP.Size = New System.Drawing.Size(50, 50)
        Me.PictureBoxCurrentRankP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxCurrentRankP.TabIndex = 22
        Me.PictureBoxCurrentRankP.TabStop = False
        '
        'LabelPlayerName
        '
        Me.LabelPlayerName.BackColor = System.Drawing.Color.Transparent
        Me.LabelPlayerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPlayerName.ForeColor = System.Drawing.Color.Goldenrod
        Me.LabelPlayerName.Location = New System.Drawing.Point(0, 4)
        Me.LabelPlayerName.Name = "LabelPlayerName"
        Me.LabelPlayerName.Size = New System.Drawing.Size(319, 35)
        Me.LabelPlayerName.TabIndex = 23
        Me.LabelPlayerName.Text = "Player Name:"
        Me.LabelPlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHonor
        '
        Me.LabelHonor.BackColor = System.Drawing.Color.Transparent
        Me.LabelHonor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHonor.ForeColor = System.Drawing.Color.Lime
        Me.LabelHonor.Location = New System.Drawing.Point(0, 131)
        Me.LabelHonor.Name = "LabelHonor"
        Me.LabelHonor.Size = New System.Drawing.Size(319, 20)
        Me.LabelHonor.TabIndex = 12
        Me.LabelHonor.Text = "Honor:"
        Me.LabelHonor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.LinkLabelAA285officialSite)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.LinkLabelHelpKorean)
        Me.TabPage4.Controls.Add(Me.LinkLabelHelpHolland)
        Me.TabPage4.Controls.Add(Me.LinkLabeHelpGerman)
        Me.TabPage4.Controls.Add(Me.LinkLabelHelpSpanish)
        Me.TabPage4.Controls.Add(Me.LinkLabelHelpEnglish)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(776, 606)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Help"
        '
        'LinkLabelAA285officialSite
        '
        Me.LinkLabelAA285officialSite.AutoSize = True
        Me.LinkLabelAA285officialSite.Location = New System.Drawing.Point(152, 21)
        Me.LinkLabelAA285officialSite.Name = "LinkLabelAA285officialSite"
        Me.LinkLabelAA285officialSite.Size = New System.Drawing.Size(138, 13)
        Me.LinkLabelAA285officialSite.TabIndex = 12
        Me.LinkLabelAA285officialSite.TabStop = True
        Me.LinkLabelAA285officialSite.Text = "AA2.8.5 Browser official site"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LinkLabel82ndDallas)
        Me.GroupBox7.Controls.Add(Me.LinkLabelHOGsite)
        Me.GroupBox7.Controls.Add(Me.LinkLabelOldMissionEditorSite)
        Me.GroupBox7.Controls.Add(Me.LinkLabelOldforums2Site)
        Me.GroupBox7.Controls.Add(Me.LinkLabelVanokeSite)
        Me.GroupBox7.Controls.Add(Me.LinkLabelOldForumsSite)
        Me.GroupBox7.Controls.Add(Me.LinkLabeAACheatsSite)
        Me.GroupBox7.Controls.Add(Me.LinkLabelOASSite)
        Me.GroupBox7.Controls.Add(Me.LinkLabelChevySite)
        Me.GroupBox7.Location = New System.Drawing.Point(7, 162)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(638, 100)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Links of interest"
        '
        'LinkLabel82ndDallas
        '
        Me.LinkLabel82ndDallas.AutoSize = True
        Me.LinkLabel82ndDallas.Location = New System.Drawing.Point(101, 25)
        Me.LinkLabel82ndDallas.Name = "LinkLabel82ndDallas"
        Me.LinkLabel82ndDallas.Size = New System.Drawing.Size(109, 13)
        Me.LinkLabel82ndDallas.TabIndex = 10
        Me.LinkLabel82ndDallas.TabStop = True
        Me.LinkLabel82ndDallas.Text = "82nd 2.8.5 Dallas site"
        '
        'LinkLabelHOGsite
        '
        Me.LinkLabelHOGsite.AutoSize = True
        Me.LinkLabelHOGsite.Location = New System.Drawing.Point(6, 59)
        Me.LinkLabelHOGsite.Name = "LinkLabelHOGsite"
        Me.LinkLabelHOGsite.Size = New System.Drawing.Size(73, 13)
        Me.LinkLabelHOGsite.TabIndex = 9
        Me.LinkLabelHOGsite.TabStop = True
        Me.LinkLabelHOGsite.Text = "HOG clan site"
        '
        'LinkLabelOldMissionEditorSite
        '
        Me.LinkLabelOldMissionEditorSite.AutoSize = True
        Me.LinkLabelOldMissionEditorSite.Location = New System.Drawing.Point(254, 76)
        Me.LinkLabelOldMissionEditorSite.Name = "LinkLabelOldMissionEditorSite"
        Me.LinkLabelOldMissionEditorSite.Size = New System.Drawing.Size(140, 13)
        Me.LinkLabelOldMissionEditorSite.TabIndex = 7
        Me.LinkLabelOldMissionEditorSite.TabStop = True
        Me.LinkLabelOldMissionEditorSite.Text = "Old AA mission editor forums"
        '
        'LinkLabelOldforums2Site
        '
        Me.LinkLabelOldforums2Site.AutoSize = True
        Me.LinkLabelOldforums2Site.Location = New System.Drawing.Point(254, 59)
        Me.LinkLabelOldforums2Site.Name = "LinkLabelOldforums2Site"
        Me.LinkLabelOldforums2Site.Size = New System.Drawing.Size(115, 13)
        Me.LinkLabelOldforums2Site.TabIndex = 6
        Me.LinkLabelOldforums2Site.TabStop = True
        Me.LinkLabelOldforums2Site.Text = "Even older AA2 forums"
        '
        'LinkLabelVanokeSite
        '
        Me.LinkLabelVanokeSite.AutoSize = True
        Me.LinkLabelVanokeSite.Location = New System.Drawing.Point(6, 42)
        Me.LinkLabelVanokeSite.Name = "LinkLabelVanokeSite"
        Me.LinkLabelVanokeSite.Size = New System.Drawing.Size(63, 13)
        Me.LinkLabelVanokeSite.TabIndex = 5
        Me.LinkLabelVanokeSite.TabStop = True
        Me.LinkLabelVanokeSite.Text = "Corvid site"
        '
        'LinkLabelOldForumsSite
        '
        Me.LinkLabelOldForumsSite.AutoSize = True
        Me.LinkLabelOldForumsSite.Location = New System.Drawing.Point(254, 42)
        Me.LinkLabelOldForumsSite.Name = "LinkLabelOldForumsSite"
        Me.LinkLabelOldForumsSite.Size = New System.Drawing.Size(80, 13)
        Me.LinkLabelOldForumsSite.TabIndex = 4
        Me.LinkLabelOldForumsSite.TabStop = True
        Me.LinkLabelOldForumsSite.Text = "Old AA2 forums"
        '
        'LinkLabeAACheatsSite
        '
        Me.LinkLabeAACheatsSite.AutoSize = True
        Me.LinkLabeAACheatsSite.Location = New System.Drawing.Point(254, 25)
        Me.LinkLabeAACheatsSite.Name = "LinkLabeAACheatsSite"
        Me.LinkLabeAACheatsSite.Size = New System.Drawing.Size(56, 13)
        Me.LinkLabeAACheatsSite.TabIndex = 3
        Me.LinkLabeAACheatsSite.TabStop = True
        Me.LinkLabeAACheatsSite.Text = "AA cheats"
        '
        'LinkLabelOASSite
        '
        Me.LinkLabelOASSite.AutoSize = True
        Me.LinkLabelOASSite.Location = New System.Drawing.Point(6, 76)
        Me.LinkLabelOASSite.Name = "LinkLabelOASSite"
        Me.LinkLabelOASSite.Size = New System.Drawing.Size(71, 13)
        Me.LinkLabelOASSite.TabIndex = 2
        Me.LinkLabelOASSite.TabStop = True
        Me.LinkLabelOASSite.Text = "OAS clan site"
        '
        'LinkLabelChevySite
        '
        Me.LinkLabelChevySite.AutoSize = True
        Me.LinkLabelChevySite.Location = New System.Drawing.Point(6, 25)
        Me.LinkLabelChevySite.Name = "LinkLabelChevySite"
        Me.LinkLabelChevySite.Size = New System.Drawing.Size(65, 13)
        Me.LinkLabelChevySite.TabIndex = 0
        Me.LinkLabelChevySite.TabStop = True
        Me.LinkLabelChevySite.Text = "Ranger's site"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 291)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(521, 222)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SOLTANO says"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(17, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(453, 30)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "This software is provided ""as-is,"" without any express or implied warranty. In no" & _
            " event shall the  author be held liable for any damages arising from the use of " & _
            "this software."
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(17, 190)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(266, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Without more to say, see you on the battlefield. Soldier!"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 62)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(453, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "This software has been designed with the purpose of making easy to play America's " & _
            "Army 2.8.5"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(17, 131)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(284, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "I hope that all AA 2.8.5 players will find this software useful."
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(17, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(487, 30)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "I want to give special thanks to Ranger for allowing me to use his tracking system" & _
            ", also to thank Harbor for their suggestions and to Kestrel, Falcon and Marlow for" & _
            " the translations."
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 163)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(296, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "If you want to contact me, write me to: developer@mail.example"
        '
        'LinkLabelHelpKorean
        '
        Me.LinkLabelHelpKorean.AutoSize = True
        Me.LinkLabelHelpKorean.Location = New System.Drawing.Point(20, 113)
        Me.LinkLabelHelpKorean.Name = "LinkLabelHelpKorean"
        Me.LinkLabelHelpKorean.Size = New System.Drawing.Size(66, 13)
        Me.LinkLabelHelpKorean.TabIndex = 5
        Me.LinkLabelHelpKorean.TabStop = True
        Me.LinkLabelHelpKorean.Text = "Help Korean"
        '
        'LinkLabelHelpHolland
        '
        Me.LinkLabelHelpHolland.AutoSize = True
        Me.LinkLabelHelpHolland.Location = New System.Drawing.Point(20, 91)
        Me.LinkLabelHelpHolland.Name = "LinkLabelHelpHolland"
        Me.LinkLabelHelpHolland.Size = New System.Drawing.Size(61, 13)
        Me.LinkLabelHelpHolland.TabIndex = 4
        Me.LinkLabelHelpHolland.TabStop = True
        Me.LinkLabelHelpHolland.Text = "Help Dutch"
        '
        'LinkLabeHelpGerman
        '
        Me.LinkLabeHelpGerman.AutoSize = True
        Me.LinkLabeHelpGerman.Location = New System.Drawing.Point(20, 67)
        Me.LinkLabeHelpGerman.Name = "LinkLabeHelpGerman"
        Me.LinkLabeHelpGerman.Size = New System.Drawing.Size(71, 13)
        Me.LinkLabeHelpGerman.TabIndex = 3
        Me.LinkLabeHelpGerman.TabStop = True
        Me.LinkLabeHelpGerman.Text = "Hilfe Deutsch"
        '
        'LinkLabelHelpSpanish
        '
        Me.LinkLabelHelpSpanish.AutoSize = True
        Me.LinkLabelHelpSpanish.Location = New System.Drawing.Point(20, 44)
        Me.LinkLabelHelpSpanish.Name = "LinkLabelHelpSpanish"
        Me.LinkLabelHelpSpanish.Size = New System.Drawing.Size(78, 13)
        Me.LinkLabelHelpSpanish.TabIndex = 2
        Me.LinkLabelHelpSpanish.TabStop = True
        Me.LinkLabelHelpSpanish.Text = "Ayuda Español"
        '
        'LinkLabelHelpEnglish
        '
        Me.LinkLabelHelpEnglish.AutoSize = True
        Me.LinkLabelHelpEnglish.Location = New System.Drawing.Point(20, 21)
        Me.LinkLabelHelpEnglish.Name = "LinkLabelHelpEnglish"
        Me.LinkLabelHelpEnglish.Size = New System.Drawing.Size(66, 13)
        Me.LinkLabelHelpEnglish.TabIndex = 1
        Me.LinkLabelHelpEnglish.TabStop = True
        Me.LinkLabelHelpEnglish.Text = "Help English"
        '
        'OpenFileDialogExePath
        '
        Me.OpenFileDialogExePath.DefaultExt = "exe"
        Me.OpenFileDialogExePath.Filter = """exe Files (*.exe)|*.exe"
        '
        'TimerUpdateListviewServers
        '
        Me.TimerUpdateListviewServers.Interval = 1
        '
        'Timer3
        '
        Me.Timer3.Interval = 5000
        '
        'ImageListRank
        '
        Me.ImageListRank.ImageStream = CType(resources.GetObject("ImageListRank.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListRank.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListRank.Images.SetKeyName(0, "1.png")
        Me.ImageListRank.Images.SetKeyName(1, "2.png")
        Me.ImageListRank.Images.SetKeyName(2, "3.png")
        Me.ImageListRank.Images.SetKeyName(3, "4.png")
        Me.ImageListRank.Images.SetKeyName(4, "5.png")
        Me.ImageListRank.Images.SetKeyName(5, "6.png")
        Me.ImageListRank.Images.SetKeyName(6, "7.png")
        Me.ImageListRank.Images.SetKeyName(7, "8.png")
        Me.ImageListRank.Images.SetKeyName(8, "9.png")
        Me.ImageListRank.Images.SetKeyName(9, "10.png")
        Me.ImageListRank.Images.SetKeyName(10, "11.png")
        Me.ImageListRank.Images.SetKeyName(11, "12.png")
        Me.ImageListRank.Images.SetKeyName(12, "13.png")
        '
        'Timer4
        '
        Me.Timer4.Interval = 700
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 632)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 670)
        Me.Name = "Form1"
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AA BROWSER v1.5.0 - This tool will help you find servers and players to play AA " & _
            "2.8.5"
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel2.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.Panel7.ResumeLayout(false)
        Me.Panel7.PerformLayout
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.TabPage5.ResumeLayout(false)
        Me.TabPage5.PerformLayout
        Me.GroupBoxCreateServer.ResumeLayout(false)
        Me.GroupBoxCreateServer.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.GroupBoxScreenSettings.ResumeLayout(false)
        Me.GroupBoxScreenSettings.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.TabPage6.ResumeLayout(false)
        Me.TabPage6.PerformLayout
        Me.GroupBoxEditServer.ResumeLayout(false)
        Me.GroupBoxEditServer.PerformLayout
        Me.GroupBoxListFavorites.ResumeLayout(false)
        Me.GroupBoxListFavorites.PerformLayout
        Me.GroupBoxAddServerFavorites.ResumeLayout(false)
        Me.GroupBoxAddServerFavorites.PerformLayout
        Me.TabPage7.ResumeLayout(false)
        Me.Panel6.ResumeLayout(false)
        Me.Panel5.ResumeLayout(false)
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        CType(Me.PictureBoxNextRank,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.Panel1.ResumeLayout(false)
        CType(Me.PictureBoxCurrentRankP,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.ResumeLayout(false)

End Sub
End Class
