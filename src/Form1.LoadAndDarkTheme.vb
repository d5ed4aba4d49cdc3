' Form1_Load reads per-user settings from one registry key under HKEY_CURRENT_USER. It writes
' defaults for some missing values and loads the settings into the game-screen, server-creation,
' username, language and theme controls. Along the way it fills class fields that other members
' rely on (ArmyOpsexePath, UDP_Port, Language, UsersFilePath, Username_list and the encrypted_*
' strings). It then hides or disables start-up controls and, last of all, applies DarkTheme or
' NormalTheme according to the theme checkbox. Because the theme is applied last, its colours
' replace any colour set earlier in the load, such as LabelObancredito1's.
Imports System.Threading
Imports System.IO
Imports System.Security.Cryptography
Imports Gecko
Imports Gecko.Events

Imports System.Net



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the certificate hook, the version check, the screen-settings block and the map loading
    ''' are wrapped in Try, so a failure there does not stop the load; the other registry reads and
    ''' control updates are not guarded.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any exception from subscribing to the certificate validity event is swallowed, so
        ' loading continues without the handler.
        Try
            AddHandler Gecko.CertOverrideService.GetService().ValidityOverride, AddressOf CertOverrideService_ValidityOverride
        Catch ex As Exception
        End Try

        Try
            ' GetValue returns Nothing when the key or value is absent, and VB string comparison
            ' treats Nothing like "", so a first run fails this test and takes the Else branch.
            Dim oldversion As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "ver", Nothing)
            If oldversion = "1.6.0" Then
                ' Manual keeps the restored location where the window is centred only after Load.
                Me.StartPosition = FormStartPosition.Manual
                ' Location and Size come from My.Settings, so the window reopens where and how
                ' large it was when those settings were last saved.
                Me.Location = My.Settings.MainFormLocation
                Me.Size = My.Settings.MainFormSize

            Else


                Dim tmp As String

                ' The version is recorded before the folder is deleted, so the cleanup runs once
                ' per version change. If Delete throws, for example because the folder does not
                ' exist, the Catch below swallows it, the sleep is skipped and the cleanup is not
                ' retried.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ver", "1.6.0")
                tmp = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\aa285browser"


                ' Passing True deletes the folder together with all of its files and subfolders.
                System.IO.Directory.Delete(tmp, True)

                ' Pauses the UI thread for one second before the load continues.
                Thread.Sleep(1000)
            End If
        Catch ex As Exception

        End Try

        '/////////////////////////Para que el server browser sea compatible con win XP ( no anda si descargas framework net 4.6 en winXP)
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12


        ' Registry values land in these strings. A missing value arrives as Nothing, which
        ' compares equal to "" below, and that is how "not set yet" is detected throughout the
        ' method.
        Dim allowadjres As String = ""
        Dim automapdownload As String = ""
        Dim ScreenMode As String = ""
        Dim WindowResolutionConfig As String = ""
        Dim FullScreenResConfig As String = ""
        Dim FullScreenResolution() As String
        Dim FullWidth As Integer
        Dim FullHeight As Integer
        Try
            '///////////////////////////GAME SCREEN SETTINGS////////////////////////////////////
            Dim FulscrenRes As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "FullScreen", Nothing)
            ' On first run the full-screen size defaults to the primary screen's bounds and is
            ' stored as "WIDTHxHEIGHT", e.g. a 1920 by 1080 screen gives "1920x1080".
            If FulscrenRes = "" Then
                FullWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
                FullHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "FullScreen", FullWidth.ToString + "x" + FullHeight.ToString)


            End If
            WindowResolutionConfig = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "WindowResolution", Nothing)
            ' A missing window resolution defaults to "1024x768" in the same WIDTHxHEIGHT format.
            If WindowResolutionConfig = "" Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "WindowResolution", "1024x768")
            End If
            ScreenMode = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "ScreenMode", Nothing)
            ' A missing screen mode defaults to "windowed".
            If ScreenMode = "" Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ScreenMode", "windowed")
            End If

            ' The value is read back after the default may have been written, so the split
            ' normally sees a stored string. Splitting on "x" gives {width, height}, e.g.
            ' "1024x768" becomes "1024" and "768". A value without an "x" makes index 1 fail, and
            ' the Catch at the end of this block then skips the remaining screen settings.
            FullScreenResConfig = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "FullScreen", Nothing)
            FullScreenResolution = FullScreenResConfig.Split("x")
            TextBoxFullScreenWidth.Text = FullScreenResolution(0)
            TextBoxFullScreenHeight.Text = FullScreenResolution(1)

            WindowResolutionConfig = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "WindowResolution", Nothing)
            ' The same array is reused for the window resolution, parsed the same way as the
            ' full-screen one.
            FullScreenResolution = WindowResolutionConfig.Split("x")
            TextBoxWindowWidth.Text = FullScreenResolution(0)
            TextBoxWindowHeight.Text = FullScreenResolution(1)

            ScreenMode = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "ScreenMode", Nothing)
            ' Any mode other than "windowed" or "fullscreen" leaves both radio buttons in their
            ' designer state.
            If ScreenMode = "windowed" Then
                RadioButtonScreenWindowed.Checked = True
            End If
            If ScreenMode = "fullscreen" Then
                RadioButtonFullScreen.Checked = True
            End If
            allowadjres = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "AllowAdjustRes", Nothing)
            ' A missing AllowAdjustRes only ticks the checkbox; this branch does not change the
            ' Enabled state of the resolution controls.
            If allowadjres = "" Then
                CheckBoxAllowAdjustResolution.Checked = True
            Else
                ' "True" and "False" tick or clear the checkbox and enable or disable every
                ' resolution control together; any other stored text changes nothing.
                If allowadjres = "True" Then
                    CheckBoxAllowAdjustResolution.Checked = True
                    RadioButtonFullScreen.Enabled = True
                    RadioButtonScreenWindowed.Enabled = True
                    TextBoxFullScreenHeight.Enabled = True
                    TextBoxFullScreenWidth.Enabled = True
                    TextBoxWindowHeight.Enabled = True
                    TextBoxWindowWidth.Enabled = True
                    ButtonSaveGameScreenSettings.Enabled = True
                End If
                If allowadjres = "False" Then
                    CheckBoxAllowAdjustResolution.Checked = False
                    RadioButtonFullScreen.Enabled = False
                    RadioButtonScreenWindowed.Enabled = False
                    TextBoxFullScreenHeight.Enabled = False
                    TextBoxFullScreenWidth.Enabled = False
                    TextBoxWindowHeight.Enabled = False
                    TextBoxWindowWidth.Enabled = False
                    ButtonSaveGameScreenSettings.Enabled = False
                End If
            End If
            automapdownload = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "AutoMapDownload", Nothing)
            ' Same three-way pattern as AllowAdjustRes: missing means unchecked, "True"/"False"
            ' set the box, anything else leaves it as it is.
            If automapdownload = "" Then
                CheckBoxAutoDownloadMaps.Checked = False
            Else
                If automapdownload = "True" Then
                    CheckBoxAutoDownloadMaps.Checked = True
                End If
                If automapdownload = "False" Then
                    CheckBoxAutoDownloadMaps.Checked = False
                End If
            End If

        Catch eeeee As Exception
            ' The error is shown to the user, the rest of the screen-settings block is skipped,
            ' and loading carries on with the server settings.
            MsgBox(eeeee.Message, MsgBoxStyle.Critical)
        End Try
        '////////////////////////////CREAR SERVIDOR/////////////////////////////
        Dim servername As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "servername", Nothing)
        Dim mapname As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "mapname", Nothing)
        Dim RoundPerMatch As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RoundPerMatch", Nothing)
        Dim roundlenght As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RoundLenght", Nothing)
        Dim gameserverpass As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "GameServerPass", Nothing)
        Dim WeaponSlot As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "OpenWeaponSlot", Nothing)
        Dim ActivateCheats As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "EnableCheats", Nothing)
        Dim PlayerAdminUser As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "PlayerAdminUser", Nothing)
        Dim PlayerAdminPass As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "PlayerAdminPass", Nothing)
        Dim runserverinCmd As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RunServerInCMD", Nothing)
        ' ArmyOpsexePath is a class field, so the path found or stored here is available to the
        ' rest of the form.
        ArmyOpsexePath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "ExePath", Nothing)


        UDP_Port = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UDP_Port", Nothing)

        Language = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "Language", Nothing)
        ' With no stored path, the code looks for the executable first in the current directory
        ' and then in its System subfolder. If both exist, the System one wins because it is
        ' checked second and overwrites the first. A path that is found is saved, so later loads
        ' skip the search.
        If ArmyOpsexePath = "" Then
            If System.IO.File.Exists("ArmyOps.exe") Then
                Dim strPath As String
                strPath = Environment.CurrentDirectory
                ArmyOpsexePath = strPath & "\ArmyOps.exe"
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ExePath", ArmyOpsexePath)
                TextBoxPathArmyOpsExe.Text = ArmyOpsexePath
            End If
            '/////////////////////////////////PARA EL COMPILADO////////////////////////////////////////
            If System.IO.File.Exists(Environment.CurrentDirectory + "\System\ArmyOps.exe") Then
                Dim Path As String
                Path = Environment.CurrentDirectory
                ArmyOpsexePath = Path & "\System\ArmyOps.exe"
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ExePath", ArmyOpsexePath)
                TextBoxPathArmyOpsExe.Text = ArmyOpsexePath
            End If

        Else
            TextBoxPathArmyOpsExe.Text = ArmyOpsexePath

        End If
        If servername = "" Then
            ' The default server name is only shown in the text box; it is not written to the
            ' registry here.
            TextBoxServerName.Text = "Local/Practice Server"
        Else
            TextBoxServerName.Text = servername
        End If

        If mapname = "" Then
            ' The map default is held until the map list has been loaded, and then applied to
            ' ComboBoxMaps further down.
            mapname = "Interdiction.aao"
        End If
        ' The combo boxes receive text rather than a selected index, so the defaults of 3 rounds
        ' and 10 minutes show even if they are not list items.
        If RoundPerMatch = "" Then
            ComboBoxRoundPerMatch.Text = "3"
        Else
            ComboBoxRoundPerMatch.Text = RoundPerMatch

        End If
        If roundlenght = "" Then
            ComboBoxRoundLenghtMinutes.Text = "10"
        Else
            ComboBoxRoundLenghtMinutes.Text = roundlenght
        End If
        If gameserverpass = "" Then
            TextBoxGamePass.Text = ""
        Else
            TextBoxGamePass.Text = gameserverpass
        End If
        ' The open weapon slot defaults to checked and cheats default to unchecked; both follow
        ' the same "True"/"False"/other pattern as the screen settings.
        If WeaponSlot = "" Then
            CheckBoxWeaponSlot.Checked = True
        Else
            If WeaponSlot = "True" Then
                CheckBoxWeaponSlot.Checked = True
            End If
            If WeaponSlot = "False" Then
                CheckBoxWeaponSlot.Checked = False
            End If
        End If
        If ActivateCheats = "" Then
            CheckBoxCheats.Checked = False
        Else
            If ActivateCheats = "True" Then
                CheckBoxCheats.Checked = True
            End If
            If ActivateCheats = "False" Then
                CheckBoxCheats.Checked = False
            End If
        End If
        If PlayerAdminUser = "" Then
            TextBoxPlayerAdminUsername.Text = ""
        Else
            TextBoxPlayerAdminUsername.Text = PlayerAdminUser
        End If

        If PlayerAdminPass = "" Then
            TextBoxPassPlayerAdmin.Text = ""
        Else
            TextBoxPassPlayerAdmin.Text = PlayerAdminPass

        End If
        ' Running the server in a console window defaults to off.
        If runserverinCmd = "" Then
            CheckBoxServerinCMD.Checked = False
        Else
            If runserverinCmd = "True" Then
                CheckBoxServerinCMD.Checked = True
            End If
            If runserverinCmd = "False" Then
                CheckBoxServerinCMD.Checked = False
            End If
        End If
        ' When the stored port compares equal to 0, the default 60688 is saved as a string, shown,
        ' and put into the UDP_Port field.
        If UDP_Port = 0 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UDP_Port", "60688")
            TextBox_UDP_Port.Text = "60688"
            UDP_Port = 60688

        Else
            TextBox_UDP_Port.Text = UDP_Port
        End If

        ' A missing language is saved as "ENG" and the first combo entry is selected. Otherwise
        ' the stored text is put straight into the combo box.
        If Language = "" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "Language", "ENG")
            Language = "ENG"
            ComboBoxChooseLanguage.SelectedIndex = 0
        Else
            ComboBoxChooseLanguage.Text = Language

        End If

        ' Runs after Language and the language combo have been resolved, so it works from the
        ' final language choice.
        ChangeLanguaje()

        ' The last username is shown as combo text, whether or not it appears in the list loaded
        ' next.
        ComboBoxUserName.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "LastUsername", Nothing)

        ' users.uaa is looked up in the current directory. Each non-blank line is added to both
        ' the combo items and Username_list, keeping the two in the same order; duplicate lines
        ' are not filtered out.
        UsersFilePath = String.Format("{0}\users.uaa", Environment.CurrentDirectory)
        If System.IO.File.Exists(UsersFilePath) = True Then
            Dim contents() As String = System.IO.File.ReadAllLines(UsersFilePath)
            For line As Integer = 0 To contents.Length - 1
                If contents(line) <> String.Empty Then
                    ComboBoxUserName.Items.Add(contents(line))
                    Username_list.Add(contents(line))
                End If
            Next
        End If


        ' The green set here is the same RGB value DarkTheme later uses for link and status
        ' colours.
        PanelGreen.BackColor = Color.FromArgb(72, 254, 19)
        PanelYellow.BackColor = Color.Yellow
        PanelRed.BackColor = Color.FromArgb(255, 19, 41)
        ' If loading the map list throws, the error is ignored and the stored or default map name
        ' is not applied.
        Try
            loadComboboxMaps()
            ComboBoxMaps.Text = mapname
        Catch eee As Exception
        End Try
        ButtonStopServer.Enabled = False
        txtFormatted.Visible = False
        Button1.Visible = False
        ButtonRunGame.Visible = False
        Load_Favorite_List()
        GroupBoxEditServer.Visible = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = False
        ButtonAccount.Visible = False
        ButtonBorraNombreUsuario.Visible = False
        ' TabPage7 is taken out of the tab control, but the page object still exists, which is why
        ' DarkTheme can still set its colour.
        TabControl1.TabPages.Remove(TabPage7)
        Dim RememberMe As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", Nothing)
        If RememberMe = "" Then
        Else
            ' A non-empty value is converted from String to Boolean by VB. When it is true and a
            ' player name is stored, that name is shown and the username combo and both join
            ' buttons are disabled.
            If RememberMe Then
                Dim UserName As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPlayerName", Nothing)
                If UserName = "" Then
                    ComboBoxUserName.Text = ""

                Else
                    ComboBoxUserName.Text = UserName
                    ComboBoxUserName.Enabled = False
                    ButtonJoinServer.Enabled = False
                    Button_Join_server_favorites.Enabled = False
                End If

            End If

        End If
        ' Runs after the remember-me branch, so the username combo ends up enabled in every case.
        ComboBoxUserName.Enabled = True
        ButtonAccount.Enabled = False
        ButtonBorraNombreUsuario.Enabled = False
        LabelServerName.Text = ""
        LinkLabelMapDownload.Visible = False

        LinkLabelCommChannel_1.Visible = False
        LinkLabelCommChannel_2.Visible = False
        LinkLabelServerWebSite.Visible = False


        LabelStatusAux.Text = ""


        ShowInTaskbar = True
        ' These fields hold the strings exactly as written; this method does not decode them.
        encrypted_login_url = "c/jPgNCndr+KSJ/kkS0VNAFi0dYy3E10E5migogSX0MCOgm06fo/xp5HDuk3gZYOlkuZyyWWjhlEVo1FfqnAu84DtVe1s8CeuWZqYoPZYhUZN+81WB5ss7dnDfM859Qh4kK/EDoqwwmsZNwYDyVBGQ=="
        encrypted_update_stats_url = "c/jPgNCndr+KSJ/kkS0VNAFi0dYy3E10E5migogSX0MCOgm06fo/xp5HDuk3gZYOlkuZyyWWjhlEVo1FfqnAu84DtVe1s8CeuWZqYoPZYhUZN+81WB5ss26dI6BKuMQNYaAVsA4mAD04Fj07w3Yt+D583KMgZgo1SBOwzx4SNqc="
        encrypted_player_details_url = "c/jPgNCndr+KSJ/kkS0VNAFi0dYy3E10E5migogSX0MCOgm06fo/xp5HDuk3gZYOlkuZyyWWjhlEVo1FfqnAu84DtVe1s8Ce39r7fRBXmLgEhaV1Ie3YXGpme3uUKZFHSjrVPlnD1HsrSqfUwzBnNgALKzldGFQh"

        ' Copies the map-download link's current colour; DarkTheme replaces it with green when the
        ' dark theme is chosen.
        LabelObancredito1.ForeColor = LinkLabelMapDownload.LinkColor

        ' This local String named DarkTheme hides the DarkTheme method inside this Sub, so the
        ' method has to be called as Me.DarkTheme(). A missing value defaults to the dark theme
        ' and is saved as "True".
        Dim DarkTheme As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "DarkTheme", Nothing)
        If DarkTheme = "" Then
            CheckBoxTheme.Checked = True
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "DarkTheme", "True")
            DarkTheme = "True"
        Else
            If DarkTheme = "True" Then
                CheckBoxTheme.Checked = True
            End If
            If DarkTheme = "False" Then
                CheckBoxTheme.Checked = False
            End If
        End If
        ' The choice is made from the checkbox, not from the string. A stored value other than
        ' "True"/"False" therefore keeps the checkbox's designer state and picks the theme from
        ' that.
        If CheckBoxTheme.Checked = True Then
            Me.DarkTheme()
        Else
            Me.NormalTheme()
        End If

    End Sub

    ''' <summary>
    ''' Applies a fixed dark palette: RGB 30,30,30 for the form, lists and some containers, 51,51,51
    ''' for tab pages, 14,99,156 for buttons, green 72,254,19 for links and status labels, and white
    ''' text on group boxes. It only sets control properties and writes nothing to the registry.
    ''' </summary>
    Private Sub DarkTheme()

        ' Grid lines are switched off on the three list views.
        ListViewServers.GridLines = False
        ListViewPlayers.GridLines = False
        ListView_Servers_Favorites.GridLines = False

        Me.BackColor = Color.FromArgb(30, 30, 30)
        ' In WinForms, child controls that have no colours of their own inherit the form's
        ' BackColor and ForeColor, so this sets the base for every control not coloured explicitly
        ' below.
        Me.ForeColor = Color.FromArgb(255, 255, 255)
        TabPage1.BackColor = Color.FromArgb(51, 51, 51)
        TabPage2.BackColor = Color.FromArgb(51, 51, 51)
        TabPage3.BackColor = Color.FromArgb(51, 51, 51)
        TabPage4.BackColor = Color.FromArgb(51, 51, 51)
        TabPage5.BackColor = Color.FromArgb(51, 51, 51)
        TabPage6.BackColor = Color.FromArgb(51, 51, 51)
        TabPage7.BackColor = Color.FromArgb(51, 51, 51)

        ' ListViewServers gets only a background colour here, while the players and favourites
        ' lists also get white text.
        ListViewServers.BackColor = Color.FromArgb(30, 30, 30)
        ListViewPlayers.BackColor = Color.FromArgb(30, 30, 30)
        ListViewPlayers.ForeColor = Color.FromArgb(255, 255, 255)
        ListView_Servers_Favorites.BackColor = Color.FromArgb(30, 30, 30)
        ListView_Servers_Favorites.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBox1.BackColor = Color.FromArgb(30, 30, 30)
        Panel7.BackColor = Color.FromArgb(30, 30, 30)
        ' Every action button gets the same blue background; their text colours are not set here.
        ButtonRefresh.BackColor = Color.FromArgb(14, 99, 156)
        ButtonJoinServer.BackColor = Color.FromArgb(14, 99, 156)
        Button2.BackColor = Color.FromArgb(14, 99, 156)
        ButtonSaveGameScreenSettings.BackColor = Color.FromArgb(14, 99, 156)
        Button3.BackColor = Color.FromArgb(14, 99, 156)
        ButtonShoutBox.BackColor = Color.FromArgb(14, 99, 156)
        ButtonEvents.BackColor = Color.FromArgb(14, 99, 156)
        ButtonLaunch_Server.BackColor = Color.FromArgb(14, 99, 156)
        ButtonStopServer.BackColor = Color.FromArgb(14, 99, 156)
        Button_Join_server_favorites.BackColor = Color.FromArgb(14, 99, 156)
        Button_Delete_Favorites.BackColor = Color.FromArgb(14, 99, 156)
        Button_add_favorites.BackColor = Color.FromArgb(14, 99, 156)
        ButtonSaveEdit.BackColor = Color.FromArgb(14, 99, 156)

        ' All link labels use the same green as PanelGreen in Form1_Load.
        LinkLabel1.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelAdd_to_Favorites.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelMapDownload.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelCommChannel_1.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelCommChannel_2.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelServerWebSite.LinkColor = Color.FromArgb(72, 254, 19)

        LinkLabelHelpEnglish.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabeHelpGerman.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelHelpHolland.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelHelpKorean.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelHelpSpanish.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelAA285officialSite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelChevySite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelVanokeSite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelOASSite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelHOGsite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabel82ndDallas.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabeAACheatsSite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelOldForumsSite.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelOldforums2Site.LinkColor = Color.FromArgb(72, 254, 19)
        LinkLabelOldMissionEditorSite.LinkColor = Color.FromArgb(72, 254, 19)


        ' Replaces the colour Form1_Load copied from the map-download link and colours the status
        ' label green as well.
        LabelObancredito1.ForeColor = Color.FromArgb(72, 254, 19)
        LabelStatusAux.ForeColor = Color.FromArgb(72, 254, 19)
        ' The group boxes get white text explicitly.
        GroupBoxCreateServer.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBox6.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBoxScreenSettings.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBoxListFavorites.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBoxAddServerFavorites.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBoxEditServer.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBox5.ForeColor = Color.FromArgb(255, 255, 255)
        GroupBox7.ForeColor = Color.FromArgb(255, 255, 255)


    End Sub

End Class
