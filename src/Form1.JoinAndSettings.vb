' Joins a game server and saves launcher settings for the main form. Joining checks the stored
' game path and refuses while a process named ArmyOps exists. It then validates the server
' selection and user name, writes the name to the registry and the game's User.ini, and starts the
' game with a connect string built from the selected server and the password boxes. The settings
' button stores the path and UDP port and updates ArmyOpsexePath, which the join handler reads.
' Timer1 counts down until the refresh button can be used again.
Imports System.ComponentModel '-- para validar puerto UDP
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
 
 
 ''' <summary>
 ''' The button stays disabled for the whole handler, so a second click cannot start a parallel
 ''' join. It is re-enabled at the end, or just before the early exit when the game is already
 ''' running. Every message is picked by its own If on Language. A code other than ENG, ESP, DUT,
 ''' DEU, KOR or FRA shows no message, but the handler still takes the same path.
 ''' </summary>
 Private Sub ButtonJoinServer_Click(sender As Object, e As EventArgs) Handles ButtonJoinServer.Click
 ButtonJoinServer.Enabled = False
 
 '-- antes de iniciar el juego comprueba que la ruta al archivo ArmyOps.exe este definida
       If ArmyOpsexePath = "" Then
       
       If Language = "ENG" Then
       MsgBox("To continue you must configure the path to the ArmyOps.exe file located in the System folder of the game installation directory.", vbCritical, "ArmyOps.exe running")
       End If
       
       If Language = "ESP" Then
       MsgBox("Para continuar primero debes configurar la ruta al archivo ArmyOps.exe localizado en la carpeta System del directorio de instalacion del juego.", vbCritical, "ArmyOps.exe running")
       End If
       
       If Language = "DUT" Then
       MsgBox("Om verder te kunnen gaan, moet je hier de locatie naar de ArmyOps.exe invullen die je kunt vinden in de Systeem folder van je AA folder.", vbCritical, "ArmyOps.exe running")
       End If
       
       If Language = "DEU" Then
       MsgBox("Um weiter zu gehen, must du hier den Pfad zu ArmyOps.exe eingeben, die kannst du finden in die Systeem folder von deinen AA folder.", vbCritical, "ArmyOps.exe running")
       End If
       
       If Language = "KOR" Then
       MsgBox("계속하려면 게임 설치 디렉터리의 Systems 폴더에 있는 ArmyOps.exe 파일의 경로를 설정해야합니다", vbCritical, "ArmyOps.exe running")
       End If
       
       If Language = "FRA" Then
       MsgBox("Pour continuer vous devez configurer le chemin d’accès du fichier ArmyOps.exe qui se trouve dans le dossier System du dossier d’installation du jeu.", vbCritical, "ArmyOps.exe en cours d’exécution")
       End If
       
       ' With no game path set, the handler switches to the tab at index 3. It skips every later
       ' step, including the saved-name update, and only re-enables the button.
       TabControl1.SelectedIndex = 3
       
       Else
       
       '-- busca si existe el proceso ArmyOps.exe
        Try
        ' The lookup is by process name without the .exe suffix, so any running process named
        ' ArmyOps counts, wherever it was started from. An exception here is swallowed, and the
        ' join goes on as if no such process were running.
        Dim instancia() As Process = Process.GetProcessesByName("ArmyOps")
            If instancia.Length > 0 Then
            
            If Language = "ENG" Then
            MsgBox("ArmyOps.exe is already Running", vbCritical, "ArmyOps.exe running")
            End If
            
            If Language = "ESP" Then
            MsgBox("ArmyOps.exe ya se esta ejecutando", vbCritical, "ArmyOps.exe running")
            End If
            
            If Language = "DUT" Then
            MsgBox("ArmyOps.exe is al aktief", vbCritical, "ArmyOps.exe running")
            End If
            
            If Language = "DEU" Then
            MsgBox("ArmyOps.exe is schon aktiv", vbCritical, "ArmyOps.exe running")
            End If 
            
            If Language = "KOR" Then
            MsgBox("ArmyOps.exe 가 이미 실행중입니다", vbCritical, "ArmyOps.exe running")
            End If
            
            If Language = "FRA" Then
            MsgBox("ArmyOps.exe est déjà en cours d'exécution", vbCritical, "ArmyOps.exe en cours d’exécution")
            End If
            
            ButtonJoinServer.Enabled = True
            Exit Sub
            End If
        Catch ex As Exception
        End Try
        'Fin de obtención de proceso ArmyOps.exe
       
       
        '-- si existe algun server seleccionado
        If ListViewServers.SelectedItems.Count = 1 Then
            If ComboBoxUserName.Text = "" Then
                
                If Language = "ENG" Then
                MsgBox("Username is empty", vbCritical, "Empty Username")
                End If
                
                If Language = "ESP" Then
                MsgBox("Nombre de usuario en Blanco", vbCritical, "Empty Username")
                End If
                
                If Language = "DUT" Then
                MsgBox("Geen Spelernaam", vbCritical, "Geen Spelernaam")
                End If
                
                If Language = "DEU" Then
                MsgBox("Keine  Spielername", vbCritical, "Empty Username")
                End If
                
                If Language = "KOR" Then
                MsgBox("아이디가 비어있습니다", vbCritical, "Empty Username")
                End If
                
                If Language = "FRA" Then
                MsgBox("Nom d’utilisateur vide", vbCritical, "Vider Nom d’utilisateur")
                End If
                
                ' An empty name stops the launch here, but the button is still re-enabled at the
                ' end of the handler.
                ComboBoxUserName.Focus()
            Else
                ' The name is stored as LastUsername before the launch is tried, so it is kept
                ' even if writing User.ini or starting the game fails.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "LastUsername", ComboBoxUserName.Text)
                
                ' Resolution settings are written before User.ini is edited and before the game
                ' starts, so the game reads them on launch. A game folder that is gone, or a game
                ' that cannot be started, is reported, and the join goes on to the end.
                Try
                If CheckBoxAllowAdjustResolution.Checked = True Then
                Call setIniScreenResolutions()
                End If

                '-- Actualizando fichero de configuracion
                Dim ReplaceEdit As New InifileOps(Replace(ArmyOpsexePath, "ArmyOps.exe", "User.ini", Compare:=CompareMethod.Text))
                ' The settings file is found by swapping the file name, in any letter case. For
                ' example, C:\Game\System\ArmyOps.exe becomes C:\Game\System\User.ini.
                ReplaceEdit.WriteValue("AGP.HumanController", "sSavedUserName", ComboBoxUserName.Text)
                ' The saved password entry gets a fixed value from this code rather than anything
                ' the user typed. The next line makes the game keep the saved name and password.
                ReplaceEdit.WriteValue("AGP.HumanController", "sSavedUserPassword", "SAVED_USER_PASSWORD_PLACEHOLDER")
                ReplaceEdit.WriteValue("AGP.HumanController", "bDontRememberUsernameAndPassword", "False")
                ReplaceEdit.WriteValue("AGP.HumanController", "LANPlayerName", ComboBoxUserName.Text)
                
                ' Four branches come from two tests: whether a player-admin password is typed and
                ' whether TrackPlayerStats is set. Each branch has two forms, with or without the
                ' game password, giving eight launch commands. Options are appended in the order
                ' AdminPassword, PApassword, Password, and each starts with "?".
                If TextBoxPlayerAdminPassword.Text = "" Then
                          
                          If TrackPlayerStats = False Then
                              
                              If TextBoxGamePassword.Text = "" Then
                              Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & " -nohomedir")
                              Else
                              Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?Password=" & TextBoxGamePassword.Text & " -nohomedir")
                              End If
                              
                          Else
                              '-- desencripta contraseña admin
                              Dim pass_admin As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)

                              '-- descifra la contraseña
                              Dim pass_cipher As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                              
                              If TextBoxGamePassword.Text = "" Then
                              ' The decrypted admin password goes into the connect string as plain
                              ' text, right after the user name.
                              Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?AdminPassword=" & pass_cipher.DecryptData(pass_admin) & " -nohomedir")
                              Else
                              Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?AdminPassword=" & pass_cipher.DecryptData(pass_admin) & "?Password=" & TextBoxGamePassword.Text & " -nohomedir")
                              End If
                              
                          End If
                          
                Else
                
                          
                            If TrackPlayerStats = False Then
                            
                             If TextBoxGamePassword.Text = "" Then
                             ' When only a player-admin password is typed, for example "pa1", the
                             ' argument ends "?UserName=Bob?PApassword=pa1 -nohomedir".
                             Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?PApassword=" & TextBoxPlayerAdminPassword.Text & " -nohomedir")
                             Else
                             Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?PApassword=" & TextBoxPlayerAdminPassword.Text & "?Password=" & TextBoxGamePassword.Text & " -nohomedir")
                             End If
                             

                            Else
                                '-- desencripta contraseña admin
                                Dim pass_admin As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)

                                '-- descifra la contraseña
                                Dim pass_cipher As New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER")
                                
                                If TextBoxGamePassword.Text = "" Then
                                Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?AdminPassword=" & pass_cipher.DecryptData(pass_admin) & "?PApassword=" & TextBoxPlayerAdminPassword.Text & " -nohomedir")
                                Else
                                Process.Start(ArmyOpsexePath, Selected_Server_IP & ":" & Selected_ServerGame_Port.ToString & "?UserName=" & ComboBoxUserName.Text & "?AdminPassword=" & pass_cipher.DecryptData(pass_admin) & "?PApassword=" & TextBoxPlayerAdminPassword.Text & "?Password=" & TextBoxGamePassword.Text & " -nohomedir")
                                End If
                                
                            End If

                End If
                Catch ex As Exception
                ' A failure in the resolution step, the User.ini writes or the process start is
                ' shown with the exception's own message. The handler then carries on to the
                ' name-list update below.
                MsgBox(ex.Message, vbCritical, "ArmyOps.exe running")
                End Try

            End If
        Else
        If Language = "ENG" Then
        MsgBox("You need to select a server from the list", vbCritical, "Select a Server")
        End If
        
        If Language = "ESP" Then
        MsgBox("Necesitas seleccionar un servidor de la lista", vbCritical, "Selecciona un servidor")
        End If
        
        If Language = "DUT" Then
        MsgBox("Je moet een server uit de lijst kiezen", vbCritical, "Select a Server")
        End If
        
        If Language = "DEU" Then
        MsgBox("Du must ein  server von der Liste wählen", vbCritical, "Select a Server")
        End If
        
        If Language = "KOR" Then
        MsgBox("리스트에 있는 서버를 선택해야합니다.", vbCritical, "Select a Server")
        End If
        
        If Language = "FRA" Then
        MsgBox("Vous devez sélectionner un serveur de la liste", vbCritical, "Selectionner un serveur")
        End If
        
        End If
        'Fin de seleccion de servidor

        If ComboBoxUserName.Text = "" Then
        Else '-- si el usario ya existe en la lista no es agregado
            ' This block runs whenever the game path is set, even if no server was selected or the
            ' launch failed. So any non-empty name typed here is remembered, and a name already in
            ' Username_list is not added again.
            If (Not Username_list.Contains(ComboBoxUserName.Text)) Then
                '-- agrega user si es que no existe
                Username_list.Add(ComboBoxUserName.Text)
                ' The file is deleted first, so opening it for append then writes it from scratch.
                ' The result holds exactly the current list, one name per line in list order.
                If (File.Exists(UsersFilePath)) Then
                    File.Delete(UsersFilePath)
                End If

                Dim writer As StreamWriter
                writer = My.Computer.FileSystem.
                OpenTextFileWriter(UsersFilePath, True)

                For j As Integer = 0 To Username_list.Count - 1
                    writer.WriteLine(Username_list.Item(j))
                Next

                writer.Close()
            End If
            'Fin actualizacion lista usuarios
        End If

      End If
      
        ButtonJoinServer.Enabled = True
    End Sub
    
    ''' <summary>
    ''' Each tick shows the remaining count and then lowers it by one. When the count reaches 0, the
    ''' button is re-enabled, the timer stops, and the localized label replaces "(0 s)". The
    ''' decrement at the end still runs after the reset to 5, so the count is left at 4 when the
    ''' timer stops.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ButtonRefresh.Text = "(" + refresbuttcont.ToString + " s)"
        
        If refresbuttcont = 0 Then
            refresbuttcont = 5
            ButtonRefresh.Enabled = True
            Timer1.Stop()
            
            If Language = "ENG" Then
            ButtonRefresh.Text = "Refresh"
            End If
            
            If Language = "ESP" Then
            ButtonRefresh.Text = "Refrescar"
            End If
            
            If Language = "DUT" Then
            ButtonRefresh.Text = "Verversen"
            End If
            
            If Language = "DEU" Then
            ButtonRefresh.Text = "aktualisieren"
            End If
            
            If Language = "KOR" Then
            ButtonRefresh.Text = "새로고침"
            End If
            
            If Language = "FRA" Then
            ButtonRefresh.Text = "Recharger"
            End If
            
        End If

        refresbuttcont = refresbuttcont - 1
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sitio As String = "http://community.example/"
        System.Diagnostics.Process.Start(sitio)
    End Sub

    ''' <summary>
    ''' The chosen file is rebuilt from its folder and file name and shown in the path box. It is
    ''' not stored until the settings button is pressed.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        ' A cancelled dialog leaves the text box unchanged.
        If OpenFileDialogExePath.ShowDialog() <> DialogResult.OK Then Exit Sub 'Dialogo archivo ejecutable juego
        Dim ExePath As String = OpenFileDialogExePath.FileName 'Asigna ruta seleccionada
        If ExePath <> "" Then
            TextBoxPathArmyOpsExe.Text = Path.GetDirectoryName(ExePath) & "\" & Path.GetFileName(ExePath)
        End If
    End Sub

    ''' <summary>
    ''' Any text that IsNumeric accepts passes, such as "1.5", and other text is replaced with
    ''' 60688. e.Cancel is never set, so only the Focus call keeps the user in the box. The red
    ''' background shows only while the modal message box is open, because it is set back to white
    ''' right after.
    ''' </summary>
    Private Sub TextBox_UDP_Port_Validating(sender As Object, e As CancelEventArgs) Handles TextBox_UDP_Port.Validating
        If Not IsNumeric(TextBox_UDP_Port.Text) Then
        TextBox_UDP_Port.BackColor = Color.Red
        MsgBox("""Port"" Should Be Numeric Only , Enter Again", MsgBoxStyle.Critical, Nothing)
        TextBox_UDP_Port.Text = "60688"
        TextBox_UDP_Port.BackColor = Color.White
        TextBox_UDP_Port.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved only when both boxes are non-empty; otherwise nothing is stored and no
    ''' message is shown. Updating ArmyOpsexePath in memory lets the next join pass its first check
    ''' without a restart.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        If Not TextBoxPathArmyOpsExe.Text = "" And Not TextBox_UDP_Port.Text = "" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ExePath", TextBoxPathArmyOpsExe.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UDP_Port", TextBox_UDP_Port.Text)
            ArmyOpsexePath = TextBoxPathArmyOpsExe.Text
            ' The map list is emptied before loadComboboxMaps runs with the new path, and
            ' Interdiction.aao is then set as the shown map.
            ComboBoxMaps.Items.Clear()
            Call loadComboboxMaps()
            ComboBoxMaps.Text = "Interdiction.aao"
            
            If Language = "ENG" Then
            MsgBox("Settings Saved", vbInformation)
            End If
            
            If Language = "ESP" Then
            MsgBox("Ajustes Guardados", vbInformation)
            End If
            
            If Language = "DUT" Then
            MsgBox("Veranderingen opgeslagen", vbInformation)
            End If
            
            If Language = "DEU" Then
            MsgBox("änderungen gespeichert", vbInformation)
            End If
            
            If Language = "KOR" Then
            MsgBox("설정 저장됨", vbInformation)
            End If
            
            If Language = "FRA" Then
            MsgBox("Paramètres sauvegardés", vbInformation)
            End If
            
        End If
    End Sub

    ''' <summary>
    ''' Focus moves to the server list whenever the pointer leaves the name box. Typing then goes to
    ''' the list until the box is clicked again.
    ''' </summary>
    Private Sub ComboBoxUserName_MouseLeave(sender As Object, e As EventArgs) Handles ComboBoxUserName.MouseLeave
        ListViewServers.Focus()
    End Sub

    ''' <summary>
    ''' Focus moves to the server list before the join button is clicked, so the name box loses
    ''' focus first.
    ''' </summary>
    Private Sub ButtonJoinServer_MouseEnter(sender As Object, e As EventArgs) Handles ButtonJoinServer.MouseEnter
        ListViewServers.Focus()
    End Sub
    
    ''' <summary>
    ''' Setting Text below raises this handler again. The new text has no spaces, so the second call
    ''' does nothing and there is no loop.
    ''' </summary>
    Private Sub ComboBoxUserName_TextChanged(sender As Object, e As EventArgs) Handles ComboBoxUserName.TextChanged
        '-- limita el usuario para no contener espacios
        If ComboBoxUserName.Text.Contains(" ") Then
            MsgBox("blank spaces are not allowed!!!", vbExclamation)
            ' Every space is dropped and the rest of the name is kept. For example, pasted "Bo b"
            ' becomes "Bob", with one message box.
            ComboBoxUserName.Text = ComboBoxUserName.Text.Replace(" ", "")
            ComboBoxUserName.Focus()
        End If
        
    End Sub
End Class
