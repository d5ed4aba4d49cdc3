' Launches the game against a server picked from the favorites list, and stores launcher options
' under the current user's registry key so they can be read back later. Joining depends on shared
' form state that the checks use in turn: the game path, the Language code, TrackPlayerStats, the
' selected row and the username box. When resolution adjustment is enabled, the game's ini file is
' written before launch. The remaining handlers check the favorites address and port boxes, save
' screen, theme and map-download choices, and open web pages. A one-shot timer finishes startup by
' enabling the join buttons and running the version check.
Imports System
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System.Security.Cryptography
Imports System.IO
Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order and each failure stops the join: the game path must be set, no game
    ''' process may already be running, exactly one favorite must be selected, and the username must
    ''' not be empty. Only then is the game started with a connect string built from the selected
    ''' row.
    ''' </summary>
    Private Sub Button_Join_server_favorites_Click(sender As System.Object, e As System.EventArgs) Handles Button_Join_server_favorites.Click

        ' An empty path cancels the join. The message below depends on Language, and only the six
        ' exact codes show one, so any other value returns silently. Either way, the tab at index
        ' 3 is selected first.
        If ArmyOpsexePath = "" Then

            If Language = "ENG" Then
                MsgBox("To continue you must configure the path to the ArmyOps.exe file located in the System folder of the game installation directory.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If

            If Language = "ESP" Then
                MsgBox("Para continuar primero debes configurar la ruta al archivo ArmyOps.exe localizado en la carpeta System del directorio de instalacion del juego.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If

            If Language = "DUT" Then
                MsgBox("Om verder te kunnen gaan, moet je hier de locatie naar de ArmyOps.exe invullen die je kunt vinden in de Systeem folder van je AA folder.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If

            If Language = "DEU" Then

                MsgBox("Um weiter zu gehen, must du hier den Pfad zu ArmyOps.exe eingeben, die kannst du finden in die Systeem folder von deinen AA folder.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If

            If Language = "KOR" Then
                MsgBox("계속하려면 게임 설치 디렉터리의 Systems 폴더에 있는 ArmyOps.exe 파일의 경로를 설정해야합니다", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If

            If Language = "FRA" Then
                MsgBox("Pour continuer vous devez configurer le chemin d’accès du fichier ArmyOps.exe qui se trouve dans le dossier System du dossier d’installation du jeu. ", MsgBoxStyle.Critical, "ArmyOps.exe en cours d’exécution")
            End If

            TabControl1.SelectedIndex = 3

            Return

        End If

        '------------------------------
        Try

            ' GetProcessesByName matches the process name without its ".exe", so any running
            ' instance blocks a second launch. An exception from the query is swallowed, and the
            ' join then goes on as if no game were running.
            Dim AreadyExists As Process()

            AreadyExists = Process.GetProcessesByName("ArmyOps")

            If AreadyExists.Length > 0 Then

                If Language = "ENG" Then
                    MsgBox("ArmyOps.exe is already Running", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If

                If Language = "ESP" Then
                    MsgBox("ArmyOps.exe ya se esta ejecutando", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If

                If Language = "DUT" Then
                    MsgBox("ArmyOps.exe is al aktief", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If

                If Language = "DEU" Then

                    MsgBox("ArmyOps.exe is schon aktiv", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If

                If Language = "KOR" Then
                    MsgBox("ArmyOps.exe 가 이미 실행중입니다", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If

                If Language = "FRA" Then
                    MsgBox("ArmyOps.exe est déjà en cours d'exécution", MsgBoxStyle.Critical, "ArmyOps.exe en cours d’exécution")
                End If

                Return

            End If

        Catch ex As Exception

        End Try
        '-----------------------------

        If ListView_Servers_Favorites.SelectedItems.Count = 1 Then
            ' Reached only when exactly one row is selected. Zero or several selected rows fall
            ' through to the "select a server" message at the end.
            If ComboBoxUserName.Text = "" Then

                If Language = "ENG" Then
                    MsgBox("Username is empty", MsgBoxStyle.Critical, "Empty Username")
                End If

                If Language = "ESP" Then
                    MsgBox("Nombre de usuario en Blanco", MsgBoxStyle.Critical, "Empty Username")
                End If

                If Language = "DUT" Then
                    MsgBox("Geen Spelernaam", MsgBoxStyle.Critical, "Geen Spelernaam")
                End If

                If Language = "DEU" Then
                    MsgBox("Keine  Spielername", MsgBoxStyle.Critical, "Empty Username")
                End If
                If Language = "KOR" Then
                    MsgBox("아이디가 비어있습니다", MsgBoxStyle.Critical, "Empty Username")
                End If
                If Language = "FRA" Then
                    MsgBox("Nom de joueur vide", MsgBoxStyle.Critical, "Vider Nom de joueur")
                End If
                ' An empty username sends the user to the first tab with the name box focused, and
                ' nothing is launched.
                TabControl1.SelectedIndex = 0
                ComboBoxUserName.Focus()
            Else

                ' The username is saved before launch, so it is kept even if writing the ini or
                ' starting the game fails below.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "LastUsername", ComboBoxUserName.Text)


                'can set resolution here if set
                ' A game folder that is gone, or a game that cannot be started, is reported.
                Try
                ' The ini is written before Process.Start so the game reads the new resolution
                ' when it starts. An error while writing lands in the same Catch, which shows its
                ' message and skips the launch.
                If CheckBoxAllowAdjustResolution.Checked Then
                    setIniScreenResolutions()
                End If

                'AA 3.0 supports adminpassword as a launch param to enter as an admin
                If TextBoxPlayerAdminPassword2.Text = "" Then

                    If TrackPlayerStats = False Then

                        If TextBoxGamePassword2.Text = "" Then

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + " -nohomedir")

                        Else

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?Password=" + TextBoxGamePassword2.Text + " -nohomedir")

                        End If

                    Else

                        Dim pass_admin As String

                        ' When stats tracking is on, the stored UserPass value is decrypted with
                        ' Simple3Des at each launch and passed as AdminPassword. The player-admin
                        ' and game passwords come straight from their text boxes.
                        pass_admin = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)

                        Dim pass_cipher As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")

                        If TextBoxGamePassword2.Text = "" Then

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?AdminPassword=" + pass_cipher.DecryptData(pass_admin) + " -nohomedir")

                        Else

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?AdminPassword=" + pass_cipher.DecryptData(pass_admin) + "?Password=" + TextBoxGamePassword2.Text + " -nohomedir")

                        End If

                    End If


                Else

                    If TrackPlayerStats = False Then

                        If TextBoxGamePassword2.Text = "" Then

                            ' This branch is the same as the one above, except that the
                            ' player-admin password comes after the username as PApassword.
                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?PApassword=" + TextBoxPlayerAdminPassword2.Text + " -nohomedir")

                        Else

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?PApassword=" + TextBoxPlayerAdminPassword2.Text + "?Password=" + TextBoxGamePassword2.Text + " -nohomedir")

                        End If


                    Else

                        Dim pass_admin As String

                        pass_admin = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)

                        Dim pass_cipher As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")

                        If TextBoxGamePassword2.Text = "" Then

                            ' With both admin values present, AdminPassword goes before
                            ' PApassword, and the game password, if any, goes last.
                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?AdminPassword=" + pass_cipher.DecryptData(pass_admin) + "?PApassword=" + TextBoxPlayerAdminPassword2.Text + " -nohomedir")

                        Else

                            Process.Start(ArmyOpsexePath, ListView_Servers_Favorites.SelectedItems.Item(0).Text + ":" + ListView_Servers_Favorites.SelectedItems.Item(0).SubItems(1).Text + "?UserName=" + ComboBoxUserName.Text + "?AdminPassword=" + pass_cipher.DecryptData(pass_admin) + "?PApassword=" + TextBoxPlayerAdminPassword2.Text + "?Password=" + TextBoxGamePassword2.Text + " -nohomedir")

                        End If

                    End If

                End If
                Catch ex As Exception
                    ' For example, a game path that no longer exists is reported here with the
                    ' exception text. No launch happens.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ArmyOps.exe running")
                End Try

            End If

        Else

            ' Shown when the selection count is not exactly one. An unrecognised Language code
            ' shows nothing.
            If Language = "ENG" Then
                MsgBox("You need to select a server from the list", MsgBoxStyle.Critical, "Select a Server")
            End If

            If Language = "ESP" Then
                MsgBox("Necesitas seleccionar un servidor de la lista", MsgBoxStyle.Critical, "Selecciona un servidor")
            End If

            If Language = "DUT" Then
                MsgBox("Je moet een server uit de lijst kiezen", MsgBoxStyle.Critical, "Select a Server")
            End If

            If Language = "DEU" Then

                MsgBox("Du must ein  server von der Liste wählen", MsgBoxStyle.Critical, "Select a Server")
            End If

            If Language = "KOR" Then
                MsgBox("리스트에 있는 서버를 선택해야합니다.", MsgBoxStyle.Critical, "Select a Server")
            End If

            If Language = "FRA" Then
                MsgBox("Vous devez sélectionner un serveur de la liste", MsgBoxStyle.Critical, "Sélectionner un serveur")
            End If

        End If

    End Sub

    ''' <summary>
    ''' On an address that will not parse, the box is reset to the loopback address instead of
    ''' setting e.Cancel, so focus can still leave it. IPAddress.TryParse accepts IPv4 and IPv6 text
    ''' but not host names.
    ''' </summary>
    Private Sub TextBox_IP_server_Favorites_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox_IP_server_Favorites.Validating
        Dim ip As String = TextBox_IP_server_Favorites.Text
        Dim address As IPAddress = Nothing
        If Not IPAddress.TryParse(ip, address) Then
            TextBox_IP_server_Favorites.BackColor = Color.Red
            MsgBox("""IP server"" Is not Valid , Enter Again", MsgBoxStyle.Critical)
            TextBox_IP_server_Favorites.Text = "127.0.0.1"
            TextBox_IP_server_Favorites.BackColor = Color.White
            TextBox_IP_server_Favorites.Focus()

        End If


    End Sub

    ''' <summary>
    ''' This runs in Validated, after validation has already succeeded, so it corrects the text
    ''' rather than blocking focus. VB's IsNumeric also accepts values such as "1716.5" or "-1".
    ''' Anything it rejects is replaced with 1716.
    ''' </summary>
    Private Sub TextBox_Port_favorites_Validated(sender As Object, e As System.EventArgs) Handles TextBox_Port_favorites.Validated
        If Not IsNumeric(TextBox_Port_favorites.Text) Then

            TextBox_Port_favorites.BackColor = Color.Red
            MsgBox("""Port"" Should Be Numeric Only , Enter Again", MsgBoxStyle.Critical)
            TextBox_Port_favorites.Text = "1716"
            TextBox_Port_favorites.BackColor = Color.White
            TextBox_Port_favorites.Focus()

        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being cleared as well as the one being set. Only the
    ''' newly checked button writes, so ScreenMode ends up naming the selected mode. Sizes are
    ''' stored as "WxH", for example "1024x768" from width 1024 and height 768.
    ''' </summary>
    Private Sub RadioButtonFullScreen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonFullScreen.CheckedChanged

        If RadioButtonFullScreen.Checked Then

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "FullScreen", TextBoxFullScreenWidth.Text + "x" + TextBoxFullScreenHeight.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ScreenMode", "fullscreen")

        End If

    End Sub

    Private Sub RadioButtonScreenWindowed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonScreenWindowed.CheckedChanged

        If RadioButtonScreenWindowed.Checked Then

            ' The same pattern as fullscreen: only the windowed size and "windowed" mode are
            ' written while this button is checked.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "WindowResolution", TextBoxWindowWidth.Text + "x" + TextBoxWindowHeight.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ScreenMode", "windowed")

        End If

    End Sub

    ''' <summary>
    ''' Saves both sizes at once and leaves ScreenMode unchanged. These registry values do not reach
    ''' the game until setIniScreenResolutions runs at join time.
    ''' </summary>
    Private Sub ButtonSaveGameScreenSettings_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSaveGameScreenSettings.Click

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "FullScreen", TextBoxFullScreenWidth.Text + "x" + TextBoxFullScreenHeight.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "WindowResolution", TextBoxWindowWidth.Text + "x" + TextBoxWindowHeight.Text)

    End Sub


    Private Sub setIniScreenResolutions()
        ' The ini path is made by replacing every "ArmyOps.exe" in the path, in any letter case.
        ' For example, C:\Game\System\ArmyOps.exe becomes C:\Game\System\ArmyOps.ini.
        Dim inyec As New InifileOps(Replace(ArmyOpsexePath, "ArmyOps.exe", "ArmyOps.ini", Compare:=CompareMethod.Text))

        ' Only the keys for the selected mode are written, and each branch also sets
        ' StartupFullscreen. If neither button is checked, the ini is left untouched. The box text
        ' is written as is, without checking that it is a number.
        If RadioButtonScreenWindowed.Checked Then

            inyec.WriteValue("WinDrv.WindowsClient", "WindowedViewportX", TextBoxWindowWidth.Text)
            inyec.WriteValue("WinDrv.WindowsClient", "WindowedViewportY", TextBoxWindowHeight.Text)
            inyec.WriteValue("WinDrv.WindowsClient", "StartupFullscreen", "False")

        End If

        If RadioButtonFullScreen.Checked Then

            inyec.WriteValue("WinDrv.WindowsClient", "FullscreenViewportX", TextBoxFullScreenWidth.Text)
            inyec.WriteValue("WinDrv.WindowsClient", "FullscreenViewportY", TextBoxFullScreenHeight.Text)
            inyec.WriteValue("WinDrv.WindowsClient", "StartupFullscreen", "True")

        End If

    End Sub

    ''' <summary>
    ''' Stores the choice as "True" or "False" and enables or disables every screen control
    ''' together. Disabled controls keep their values. At join time, this box's Checked state alone
    ''' decides whether the ini is written.
    ''' </summary>
    Private Sub CheckBoxAllowAdjustResolution_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAllowAdjustResolution.CheckedChanged

        If CheckBoxAllowAdjustResolution.Checked Then

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "AllowAdjustRes", "True")

            RadioButtonFullScreen.Enabled = True
            RadioButtonScreenWindowed.Enabled = True
            TextBoxFullScreenHeight.Enabled = True
            TextBoxFullScreenWidth.Enabled = True
            TextBoxWindowHeight.Enabled = True
            TextBoxWindowWidth.Enabled = True
            ButtonSaveGameScreenSettings.Enabled = True

        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "AllowAdjustRes", "False")

            RadioButtonFullScreen.Enabled = False
            RadioButtonScreenWindowed.Enabled = False
            TextBoxFullScreenHeight.Enabled = False
            TextBoxFullScreenWidth.Enabled = False
            TextBoxWindowHeight.Enabled = False
            TextBoxWindowWidth.Enabled = False
            ButtonSaveGameScreenSettings.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Stores the choice as the text "True" or "False" under DarkTheme, which Form1_Load reads, and
    ''' repaints the window with the matching theme.
    ''' </summary>
    Private Sub CheckBoxTheme_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxTheme.CheckedChanged

        If CheckBoxTheme.Checked Then

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "DarkTheme", "True")
            DarkTheme()

        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "DarkTheme", "False")
            NormalTheme()

        End If

    End Sub

    ''' <summary>
    ''' Stores the choice as the text "True" or "False" under AutoMapDownload, which Form1_Load reads.
    ''' </summary>
    Private Sub CheckBoxAutoDownloadMaps_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAutoDownloadMaps.CheckedChanged

        If CheckBoxAutoDownloadMaps.Checked Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "AutoMapDownload", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "AutoMapDownload", "False")
        End If

    End Sub

    ''' <summary>
    ''' Each link handler hands an address to the shell, so it opens in the system's default browser
    ''' rather than the embedded one.
    ''' </summary>
    Private Sub LinkLabelChevySite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelChevySite.LinkClicked

        System.Diagnostics.Process.Start("http://community-hub.example/")

    End Sub

    ''' <summary>
    ''' Unlike the handlers around it, this one has no Handles clause, so it runs only if it is
    ''' attached to an event elsewhere.
    ''' </summary>
    Private Sub LinkLabelGFTSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start("https://fallen-ones.net/americas_army.php")

    End Sub

    Private Sub LinkLabelOASSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOASSite.LinkClicked

        System.Diagnostics.Process.Start("http://oasclan.com/forum/forum.php")

    End Sub

    Private Sub LinkLabelVanokeSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelVanokeSite.LinkClicked

        System.Diagnostics.Process.Start("https://battle-community.example/")

    End Sub


    Private Sub LinkLabeAACheatsSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabeAACheatsSite.LinkClicked

        System.Diagnostics.Process.Start("https://gamefaqs.gamespot.com/pc/561551-americas-army/cheats")

    End Sub


    Private Sub LinkLabelOldForumsSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOldForumsSite.LinkClicked

        System.Diagnostics.Process.Start("http://archive2.forum.americasarmy.com/viewforum.php?f=27")

    End Sub


    Private Sub LinkLabelOldforums2Site_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOldforums2Site.LinkClicked

        System.Diagnostics.Process.Start("http://archive1.forum.americasarmy.com/index.php?c=31")

    End Sub


    Private Sub LinkLabelOldMissionEditorSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOldMissionEditorSite.LinkClicked

        System.Diagnostics.Process.Start("http://archive2.forum.americasarmy.com/viewforum.php?f=49")

    End Sub


    Private Sub LinkLabelHOGsite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHOGsite.LinkClicked

        System.Diagnostics.Process.Start("https://www.gametracker.com/clan/www.hogsclan.net/")
    End Sub


    Private Sub LinkLabel82ndDallas_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel82ndDallas.LinkClicked

        System.Diagnostics.Process.Start("http://82nd.us/modules/news/")


    End Sub



    ''' <summary>
    ''' These two buttons load pages in the embedded browser instead of starting an external one.
    ''' </summary>
    Private Sub ButtonEvents_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEvents.Click

        GeckoWebBrowser1.Navigate("http://community-hub.example/SB_events.php")

    End Sub


    Private Sub ButtonShoutBox_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShoutBox.Click

        GeckoWebBrowser1.Navigate("https://group-shoutbox.example")

    End Sub


    ''' <summary>
    ''' Stopping the timer first makes the tick run once. The join, account and name-clearing
    ''' buttons are enabled only here, so no join can start before this tick.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        Timer3.Stop()
        ' The preference is set before Navigate so that it applies to this page load.
        Gecko.GeckoPreferences.User("network.http.pipelining") = True 'so advertisments load
        GeckoWebBrowser1.Navigate("https://group-shoutbox.example")

        ButtonAccount.Enabled = True
        ButtonJoinServer.Enabled = True
        Button_Join_server_favorites.Enabled = True
        ButtonBorraNombreUsuario.Enabled = True

        If notify_new_version = "1" Then

            If current_aaobrow_version <> "" Then

                ' The version text has its dots removed and is converted to an integer, then
                ' compared with 160. For example, "1.6.1" becomes "161", which is greater than
                ' 160, so the update dialog is shown. notify_new_version is compared with the text
                ' "1", not a number.
                Dim num As Integer = Replace(current_aaobrow_version, ".", "")

                If num > 160 Then

                    Dim UpdateBrow As New Update_msgbox

                    UpdateBrow.AAbrow_ver = current_aaobrow_version
                    ' The dialog takes the language from the combo box text, not from the Language
                    ' field.
                    UpdateBrow.Language = ComboBoxChooseLanguage.Text

                    UpdateBrow.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here by hand.
                    UpdateBrow.Dispose()

                End If

            End If


        End If


        ' The same version comparison as above. When forced closure is set to 1 and the version is
        ' greater than 160, the user is warned and the main form is closed.
        If force_outdated_browser_closure = 1 Then

            If current_aaobrow_version <> "" Then

                Dim num As Integer = Replace(current_aaobrow_version, ".", "")

                If num > 160 Then
                    MsgBox("This version of the AA Browser is outdated and will stop working." & vbNewLine & vbNewLine & "Update to the most current version " + current_aaobrow_version, MsgBoxStyle.Exclamation)
                    Me.Close()
                End If

            End If

        End If

    End Sub

    Private Sub LinkLabelAA285officialSite_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAA285officialSite.LinkClicked


        ' This handler catches a failure to open the page and shows it. The other link handlers
        ' have no Try, so their exceptions go unhandled.
        Try
            System.Diagnostics.Process.Start("https://browser-home.example/")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

End Class
