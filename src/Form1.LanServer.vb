' Configures, starts and stops a LAN game server and launches the game client, all from handlers
' on the main form. The launch handler checks for the game path and a chosen map, writes settings
' into server.ini beside ArmyOps.exe, writes RunServerM.bat with a Server.exe command line, and
' then runs that batch. It runs either hidden, with its output streamed line by line into the log
' box, or in a visible console window. It then saves the settings to the registry. The map list is
' read from the Maps folder next to the System folder, and the stop handler detaches the output
' reader and kills the tracked process and every process named Server.
Imports System.IO
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the setup, rewrites server.ini and the batch file, then starts the server and
    ''' locks the settings group until Stop is pressed.
    ''' </summary>
    Private Sub ButtonLaunch_Server_Click(sender As System.Object, e As System.EventArgs) Handles ButtonLaunch_Server.Click

        ' An empty path stops the launch and switches to the fourth tab; if Language matches none
        ' of the six codes, no message is shown but the tab still switches.
        If ArmyOpsexePath = "" Then
            If Language = "ENG" Then
                MsgBox("To continue you must configure the path to the ArmyOps.exe file located in the System folder of the game installation directory.", MsgBoxStyle.Critical, "lack of configuration")
            End If
            If Language = "ESP" Then
                MsgBox("Para continuar primero debes configurar la ruta al archivo ArmyOps.exe localizado en la carpeta System del directorio de instalacion del juego.", MsgBoxStyle.Critical, "lack of configuration")
            End If
            If Language = "DUT" Then
                MsgBox("Om verder te kunnen gaan, moet je hier de locatie naar de ArmyOps.exe invullen die je kunt vinden in de Systeem folder van je AA folder.", MsgBoxStyle.Critical, "lack of configuration")
            End If
            If Language = "DEU" Then
                MsgBox("Um weiter zu gehen, must du hier den Pfad zu ArmyOps.exe eingeben, die kannst du finden in die Systeem folder von deinen AA folder", MsgBoxStyle.Critical, "lack of configuration")
            End If
            If Language = "KOR" Then
                MsgBox("계속하려면 게임 설치 디렉터리의 Systems 폴더에 있는 ArmyOps.exe 파일의 경로를 설정해야합니다", MsgBoxStyle.Critical, "lack of configuration")
            End If
            If Language = "FRA" Then
                MsgBox("Pour continuer vous devez configurer le chemin d’accès du fichier ArmyOps.exe qui se trouve dans le dossier System du dossier d’installation du jeu.", MsgBoxStyle.Critical, "Erreur chemin d’accès")
            End If
            TabControl1.SelectedIndex = 3
            Exit Sub
        End If

        ' With no map listed (an empty or missing Maps folder) nothing is written.
        If ComboBoxMaps.SelectedItem Is Nothing Then
            ' The prompt reuses the map label's text with any trailing colons removed.
            MsgBox(Label11.Text.TrimEnd(":"c), MsgBoxStyle.Critical, "lack of configuration")
            Exit Sub
        End If

        ' Clears the log so the output of this run starts in an empty box.
        TextBoxLogGameServer.Text = ""

        ' For example, C:\Game\System\ArmyOps.exe (in any letter case) becomes C:\Game\System\server.ini.
        Dim IniFile As New InifileOps(Replace(ArmyOpsexePath, "ArmyOps.exe", "server.ini", Compare:=CompareMethod.Text))


        ' Both keys are first set to defaults so that values from an earlier launch are replaced
        ' even when the fields are now blank.
        IniFile.WriteValue("Engine.AccessControl", "GamePassword", "")
        IniFile.WriteValue("Engine.AccessControl", "PlayerAdmin", "Admin,goarmy")


        ' The admin entry is replaced only when both fields are filled; with a username but no
        ' password, the default entry written above stays.
        If TextBoxPlayerAdminUsername.Text <> "" And TextBoxPassPlayerAdmin.Text <> "" Then
            IniFile.WriteValue("Engine.AccessControl", "PlayerAdmin", TextBoxPlayerAdminUsername.Text & "," & TextBoxPassPlayerAdmin.Text)
        End If


        If TextBoxGamePass.Text <> "" Then
            IniFile.WriteValue("Engine.AccessControl", "GamePassword", TextBoxGamePass.Text)
        End If

        ' The server name is written even when the box is empty.
        IniFile.WriteValue("Engine.GameReplicationInfo", "ServerName", TextBoxServerName.Text)

        IniFile.WriteValue("AGP_Gameplay.AGP_GameMultiPlayer", "bMPCheatsEnabled", "False")

        If CheckBoxWeaponSlot.Checked = True Then
            IniFile.WriteValue("AGP.AGP_GameInfo", "bOpenAllWeaponClassSlots", "True")
        Else
            IniFile.WriteValue("AGP.AGP_GameInfo", "bOpenAllWeaponClassSlots", "False")
        End If


        If CheckBoxCheats.Checked = True Then
            IniFile.WriteValue("AGP_Gameplay.AGP_GameMultiPlayer", "bMPCheatsEnabled", "True")
        Else
            IniFile.WriteValue("AGP_Gameplay.AGP_GameMultiPlayer", "bMPCheatsEnabled", "False")
        End If

        IniFile.WriteValue("AGP.AGP_GameInfo", "iDelayedRoundStartTimeSeconds", "0")
        ' Both combo boxes need a selected item here, because SelectedItem.ToString fails on
        ' Nothing.
        IniFile.WriteValue("Engine.GameInfo", "TimeLimit", ComboBoxRoundLenghtMinutes.SelectedItem.ToString)
        IniFile.WriteValue("Engine.GameInfo", "GoreLevel", "5")
        IniFile.WriteValue("AGP_Gameplay.AGP_GameDeathMatch", "RoundsPerMatch", ComboBoxRoundPerMatch.SelectedItem.ToString)

        ' The map file name and the LAN mode become the arguments of the Server.exe line in
        ' RunServerM.bat.
        CreateServerBatFile(ComboBoxMaps.SelectedItem.ToString, "LAN")

        ' Leaves a short pause between writing the batch file and starting it.
        Thread.Sleep(100)

        ' The checkbox chooses between a visible console that the form does not track and a hidden
        ' process whose output fills the log box.
        If CheckBoxServerinCMD.Checked = True Then

            LaunchServerButtonHit = True
            RunAAOserver_In_CMD()
            server_in_cmd = True
            If Language = "ENG" Then
                TextBoxLogGameServer.Text = "The server is running in the cmd. You can close the browser and the server will still work"
            End If
            If Language = "ESP" Then
                TextBoxLogGameServer.Text = "El servidor esta ejecutandose en el cmd. Puedes cerrar el explorador y el servidor seguira funcionado"
            End If
            If Language = "DUT" Then
                TextBoxLogGameServer.Text = "The server is running in the cmd. You can close the browser and the server will still work"
            End If
            If Language = "DEU" Then
                TextBoxLogGameServer.Text = "The server is running in the cmd. You can close the browser and the server will still work"
            End If
            If Language = "KOR" Then
                TextBoxLogGameServer.Text = "서버가 명령 프롬프트(cmd)로 실행중입니다. 브라우저를 닫으실 수 있으며 서버는 계속 작동합니다."
            End If
            If Language = "FRA" Then
                TextBoxLogGameServer.Text = "Le serveur est démarré dans l’invite de commande (cmd). Vous pouvez fermer l’explorateur de jeu (AA Browser) et le serveur continuera de fonctionner."
            End If
        Else
            LaunchServerButtonHit = True
            ' Starts the batch through server_process, so the stop handler can later cancel its
            ' output reading and kill it.
            RunAAOserver()

        End If

        ' Only Stop stays usable while the server runs; the settings group cannot be edited until
        ' the stop handler enables it again.
        ButtonStopServer.Enabled = True
        ButtonLaunch_Server.Enabled = False
        GroupBoxCreateServer.Enabled = False

        ' Each setting is stored as a string under the current user's key; checkbox states are
        ' written as the text True or False.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "servername", TextBoxServerName.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "mapname", ComboBoxMaps.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RoundPerMatch", ComboBoxRoundPerMatch.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RoundLenght", ComboBoxRoundLenghtMinutes.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "GameServerPass", TextBoxGamePass.Text)
        If CheckBoxWeaponSlot.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "OpenWeaponSlot", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "OpenWeaponSlot", "False")
        End If
        If CheckBoxCheats.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "EnableCheats", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "EnableCheats", "False")
        End If
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "PlayerAdminUser", TextBoxPlayerAdminUsername.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "PlayerAdminPass", TextBoxPassPlayerAdmin.Text)
        If CheckBoxServerinCMD.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RunServerInCMD", "True")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RunServerInCMD", "False")
        End If

    End Sub

    ''' <summary>
    ''' Recreates RunServerM.bat next to ArmyOps.exe with a two-line script that starts Server.exe
    ''' for the given map and mode.
    ''' </summary>
    Private Sub CreateServerBatFile(ByVal map As String, ByVal type As String)

        Try
            ' Any failure to delete, for example when no old file exists yet, is ignored so that
            ' writing can go ahead.
            My.Computer.FileSystem.DeleteFile(Replace(ArmyOpsexePath, "ArmyOps.exe", "RunServerM.bat", Compare:=CompareMethod.Text))
        Catch ex As Exception

        End Try

        Try
            Thread.Sleep(100)

            Dim bshfile As StreamWriter
            ' The writer opens in append mode, so the file holds only the two new lines when the
            ' delete above worked; if an old file remained, the lines are added after its content.
            bshfile = My.Computer.FileSystem.OpenTextFileWriter(Replace(ArmyOpsexePath, "ArmyOps.exe", "RunServerM.bat", Compare:=CompareMethod.Text), True, System.Text.Encoding.ASCII)
            bshfile.WriteLine("@echo off")
            ' For example, type LAN and map Foo.aao give the line Server.exe LAN Foo.aao
            ' log=server.log ini=server.ini, which is resolved against the System folder set as
            ' the working directory.
            bshfile.WriteLine("Server.exe " & type & " " & map & " log=server.log ini=server.ini")
            bshfile.Close()

        Catch ex As Exception
            ' A write error is only shown; the caller still goes on to start the batch.
            MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Runs the batch file without a window and routes each line it prints to
    ''' ServerProcess_OutputDataReceived.
    ''' </summary>
    Private Sub RunAAOserver()

        server_process.StartInfo.FileName = Replace(ArmyOpsexePath, "ArmyOps.exe", "RunServerM.bat", Compare:=CompareMethod.Text)
        ' Removing the backslash and exe name leaves the folder, for example C:\Game\System.
        server_process.StartInfo.WorkingDirectory = Replace(ArmyOpsexePath, "\ArmyOps.exe", "", Compare:=CompareMethod.Text)
        ' Standard output can only be redirected when the shell is not used to start the process.
        server_process.StartInfo.UseShellExecute = False
        server_process.StartInfo.RedirectStandardOutput = True
        server_process.StartInfo.CreateNoWindow = True
        AddHandler server_process.OutputDataReceived, AddressOf ServerProcess_OutputDataReceived
        server_process.Start()
        ' Asynchronous reading starts here; from now on each output line raises OutputDataReceived
        ' on a background thread.
        server_process.BeginOutputReadLine()
    End Sub

    Private Sub RunAAOserver_In_CMD()
        ' This process is a local, not the field server_process, so the stop handler cannot cancel
        ' or kill it through that field. Only the kill-by-name loop reaches a server started this way.
        Dim p As New Process

        p.StartInfo.FileName = Replace(ArmyOpsexePath, "ArmyOps.exe", "RunServerM.bat", Compare:=CompareMethod.Text)
        p.StartInfo.WorkingDirectory = Replace(ArmyOpsexePath, "\ArmyOps.exe", "", Compare:=CompareMethod.Text)
        ' The shell starts the batch in its own console, where its output stays instead of going
        ' to the log box.
        p.StartInfo.UseShellExecute = True
        p.StartInfo.CreateNoWindow = False
        p.Start()
    End Sub


    ''' <summary>
    ''' Matches UpdateTextBox so that the method can be passed to Invoke.
    ''' </summary>
    Public Delegate Sub UpdateTextBoxDelegate(ByVal Tex As String)

    Public Sub ServerProcess_OutputDataReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)

        ' When the output stream closes, e.Data is Nothing, so only a line break is appended.
        UpdateTextBox(e.Data)

    End Sub

    ''' <summary>
    ''' Appends one line to the log box and moves the call onto the UI thread first when needed.
    ''' </summary>
    Private Sub UpdateTextBox(ByVal Tex As String)
        Dim args As Object()

        ' Output events arrive on a background thread, and controls may only be changed on the
        ' thread that created them; Invoke blocks until the UI thread has run the call.
        If Me.InvokeRequired Then
            Dim d As New UpdateTextBoxDelegate(AddressOf UpdateTextBox)
            args = New Object() {Tex}
            Me.Invoke(d, args)
        Else
            Me.TextBoxLogGameServer.AppendText(Tex & Environment.NewLine)
        End If
    End Sub

    ''' <summary>
    ''' Fills the map combo box with the files found in the Maps folder, leaving out a fixed set of
    ''' names.
    ''' </summary>
    Private Sub loadComboboxMaps()
        Try

            If ArmyOpsexePath <> "" Then

                Dim mapName As String

                ' For example, C:\Game\System\ArmyOps.exe gives the folder C:\Game\Maps.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(Replace(ArmyOpsexePath, "System\ArmyOps.exe", "Maps", Compare:=CompareMethod.Text))
                    ' Keeps only the file name after the last slash; when there is no slash,
                    ' LastIndexOfAny returns -1 and the whole string is kept.
                    mapName = foundFile.Substring(foundFile.LastIndexOfAny({"\"c, "/"c}) + 1)

                    ' A file is listed only when its name differs from every name below, so files
                    ' named exactly like these never appear in the combo box.
                    If mapName <> "Weapons_Fam.aao" And mapName <> "Live_Jump.aao" And mapName <> "camp_mackall.aao" And mapName <> "BRM_Range.aao" And mapName <> "Eagle_Tower.aao" And mapName <> "EandE.aao" And mapName <> "Entry.aao" And mapName <> "Entry2.aao" And mapName <> "Autoplay.aao" And mapName <> "JavelinTraining.aao" And mapName <> "Jump_Tower.aao" And mapName <> "Leavenworth.aao" And mapName <> "M24_Range.aao" And mapName <> "M82_Range.aao" And mapName <> "Medic_Field.aao" And mapName <> "Medic_Training1.aao" And mapName <> "Medic_Training2.aao" And mapName <> "Medic_Training3.aao" And mapName <> "Recruiting_Station.aao" And mapName <> "Vehicle_Training_Driver.aao" And mapName <> "Vehicle_Training_Gunner.aao" And mapName <> "ShootHouse.aao" AndAlso mapName <> "weapons_fam_aad.aao" And mapName <> "live_jump_aad.aao" And mapName <> "camp_mackall_aad.aao" And mapName <> "brm_range_aad.aao" And mapName <> "eagle_tower_aad.aao" And mapName <> "eande_aad.aao" And mapName <> "entry_aad.aao" And mapName <> "entry2_aad.aao" And mapName <> "autoplay_aad.aao" And mapName <> "javelintraining_aad.aao" And mapName <> "jump_tower_aad.aao" And mapName <> "leavenworth_aad.aao" And mapName <> "m24_range_aad.aao" And mapName <> "m82_range_aad.aao" And mapName <> "medic_field_aad.aao" And mapName <> "medic_training1_aad.aao" And mapName <> "medic_training2_aad.aao" And mapName <> "medic_training3_aad.aao" And mapName <> "recruiting_station_aad.aao" And mapName <> "vehicle_training_driver_aad.aao" And mapName <> "vehicle_training_gunner_aad.aao" And mapName <> "shoothouse_aad.aao" Then
                        ComboBoxMaps.Items.Add(mapName)
                    End If

                Next

            End If

            ' With no maps this throws and is caught, which leaves no item selected, and the
            ' launch handler then refuses to start.
            ComboBoxMaps.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts the game client unless a process named ArmyOps is already running.
    ''' </summary>
    Private Sub ButtonRunGame_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRunGame.Click

        If ArmyOpsexePath = "" Then
            MsgBox("To continue you must configure the path to the ArmyOps.exe file located in the System folder of the game installation directory.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            TabControl1.SelectedIndex = 3
            Exit Sub
        End If

        Try

            Dim TargetProcessHandle As Process()

            ' Process names are looked up without the .exe extension.
            TargetProcessHandle = Process.GetProcessesByName("ArmyOps")
            If TargetProcessHandle.Length > 0 Then


                If Language = "ENG" Then
                    MsgBox("ArmyOps.exe is already Running", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If
                If Language = "ESP" Then
                    MsgBox("ArmyOps.exe ya se esta ejecutando", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If
                If Language = "DUT" Then
                    MsgBox(" ArmyOps.exe is al aktief", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If
                If Language = "DEU" Then
                    MsgBox(" ArmyOps.exe is schon aktiv", MsgBoxStyle.Critical, "ArmyOps.exe running")
                End If
            Else

                If CheckBoxAllowAdjustResolution.Checked = True Then
                    ' Calls setIniScreenResolutions first, and only when the checkbox is ticked.
                    setIniScreenResolutions()
                End If

                ' Starts the executable at the configured path.
                Process.Start(ArmyOpsexePath)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ArmyOps.exe running")

        End Try

    End Sub

    ''' <summary>
    ''' Ends the running server by every route the form has and puts the buttons and settings back
    ''' into their pre-launch state.
    ''' </summary>
    Private Sub ButtonStopServer_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStopServer.Click


        Try
            ' Throws when asynchronous reading was never started, for example after a console
            ' launch; the Catch block lets the steps below still run.
            server_process.CancelOutputRead()
            RemoveHandler server_process.OutputDataReceived, AddressOf ServerProcess_OutputDataReceived
        Catch ex As Exception

        End Try

        Try

            ' Errors are ignored, for example when no process was started or it has already
            ' exited.
            server_process.Kill()
        Catch ex As Exception

        End Try


        Try
            ' This kills every process named Server, including one started in a console.
            For Each p As Process In Process.GetProcessesByName("Server")
                p.Kill()
            Next

        Catch ex As Exception

        End Try

        ' Replaces the collected output with the placeholder text.
        TextBoxLogGameServer.Text = "Server Status Log"

        ' Reverses the enabling done at launch, so the settings can be edited and the server
        ' started again.
        GroupBoxCreateServer.Enabled = True
        ButtonStopServer.Enabled = False
        ButtonLaunch_Server.Enabled = True
    End Sub

End Class
