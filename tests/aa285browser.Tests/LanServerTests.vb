Imports System.IO
Imports System.Reflection

Public Class LanServerTests

    ''' <summary>
    ''' Maps are listed by file name with extension from the game's Maps folder; the list's order is
    ''' not relied on, so it is sorted before comparing.
    ''' </summary>
    <Fact>
    Public Sub MapListShowsFileNamesWithoutTrainingMaps()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.Equal({"Bridge.aao", "Interdiction.aao", "Mountain_Pass.aao"}, form.ComboBoxMaps.Items.Cast(Of String).OrderBy(Function(m) m))
            Assert.Equal("Interdiction.aao", form.ComboBoxMaps.Text)
            ' An empty new map file is enough to be listed once the list is refreshed.
            File.WriteAllText(Path.Combine(Helpers.GameFolder, "Maps", "Desert.aao"), "")
            Helpers.Click(form, "ButtonUpdateMapList_Click")
            Assert.Equal(4, form.ComboBoxMaps.Items.Count)
            Helpers.CloseForm(form)
        End Using
    End Sub

    ''' <summary>
    ''' Launching a LAN server writes server.ini and RunServerM.bat beside the game file. Blank
    ''' password fields bring back default values, and Stop resets the controls. An empty game path
    ''' sends the user to the settings tab.
    ''' </summary>
    <Fact>
    Public Sub LaunchWritesServerIniAndTheBatchFile()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Dim system As String = Path.Combine(Helpers.GameFolder, "System")
            ' With no map listed nothing is written.
            form.ComboBoxMaps.Items.Clear()
            ' The refusal is a message box whose text the watcher records.
            Helpers.Click(form, "ButtonLaunch_Server_Click")
            Assert.Equal("Choose a Map", Helpers.Messages.Last())
            Assert.False(File.Exists(Path.Combine(system, "server.ini")))
            ' Refills the map list so the next launch has a map to pick.
            Helpers.Click(form, "ButtonUpdateMapList_Click")

            form.TextBoxServerName.Text = "My LAN"
            form.ComboBoxMaps.SelectedItem = "Bridge.aao"
            form.ComboBoxRoundPerMatch.SelectedItem = "5"
            form.ComboBoxRoundLenghtMinutes.SelectedItem = "15"
            form.TextBoxGamePass.Text = "pw"
            form.TextBoxPlayerAdminUsername.Text = "boss"
            form.TextBoxPassPlayerAdmin.Text = "pass"
            form.CheckBoxWeaponSlot.Checked = False
            form.CheckBoxCheats.Checked = True
            ' The batch file is for the Windows command interpreter, which Mono cannot start here: the
            ' launch runs up to that call.
            Assert.IsType(Of ComponentModel.Win32Exception)(Assert.Throws(Of TargetInvocationException)(
                Sub() Helpers.Click(form, "ButtonLaunch_Server_Click")).InnerException)
            ' Each section's keys are written in order with a blank line between sections; the
            ' admin is written as name,password and the round length in minutes as TimeLimit.
            Assert.Equal({"[Engine.AccessControl]", "GamePassword=pw", "PlayerAdmin=boss,pass", "",
                          "[Engine.GameReplicationInfo]", "ServerName=My LAN", "",
                          "[AGP_Gameplay.AGP_GameMultiPlayer]", "bMPCheatsEnabled=True", "",
                          "[AGP.AGP_GameInfo]", "bOpenAllWeaponClassSlots=False", "iDelayedRoundStartTimeSeconds=0", "",
                          "[Engine.GameInfo]", "TimeLimit=15", "GoreLevel=5", "",
                          "[AGP_Gameplay.AGP_GameDeathMatch]", "RoundsPerMatch=5"}, File.ReadAllLines(Path.Combine(system, "server.ini")))
            ' The batch file names the chosen map and points the server at server.log and
            ' server.ini.
            Assert.Equal({"@echo off", "Server.exe LAN Bridge.aao log=server.log ini=server.ini"}, File.ReadAllLines(Path.Combine(system, "RunServerM.bat")))

            ' Blank fields put the defaults back on the next launch.
            form.TextBoxGamePass.Text = ""
            form.TextBoxPassPlayerAdmin.Text = ""
            ' The launch still ends in the same exception, after the ini has been rewritten.
            Assert.Throws(Of TargetInvocationException)(Sub() Helpers.Click(form, "ButtonLaunch_Server_Click"))
            Dim ini = File.ReadAllLines(Path.Combine(system, "server.ini"))
            Assert.Contains("GamePassword=", ini)
            ' With the admin password blank the pair falls back to Admin,goarmy, even though the
            ' username box still holds boss.
            Assert.Contains("PlayerAdmin=Admin,goarmy", ini)

            ' Stopping resets the log box text and enables the launch controls again.
            Helpers.Click(form, "ButtonStopServer_Click")
            Assert.Equal("Server Status Log", form.TextBoxLogGameServer.Text)
            Assert.True(form.ButtonLaunch_Server.Enabled)
            Assert.True(form.GroupBoxCreateServer.Enabled)

            ' A game file named in other letter case is left as it is: the files go beside it.
            File.Move(Path.Combine(system, "ArmyOps.exe"), Path.Combine(system, "armyops.exe"))
            Dim game As String = File.ReadAllText(Path.Combine(system, "armyops.exe"))
            Helpers.SetField(form, "ArmyOpsexePath", system & "\armyops.exe")
            File.Delete(Path.Combine(system, "RunServerM.bat"))
            ' The batch file was deleted first, so its reappearance proves the launch wrote it
            ' next to the lowercase game file.
            Assert.Throws(Of TargetInvocationException)(Sub() Helpers.Click(form, "ButtonLaunch_Server_Click"))
            Assert.Equal(game, File.ReadAllText(Path.Combine(system, "armyops.exe")))
            Assert.True(File.Exists(Path.Combine(system, "RunServerM.bat")))

            ' With the path empty the launch is refused before any file is written, and the
            ' settings tab at index 3 is shown.
            Helpers.SetField(form, "ArmyOpsexePath", "")
            Helpers.Click(form, "ButtonLaunch_Server_Click")
            Assert.StartsWith("To continue you must configure the path to the ArmyOps.exe file", Helpers.Messages.Last())
            Assert.Equal(3, form.TabControl1.SelectedIndex)
            Helpers.CloseForm(form)
        End Using
    End Sub

End Class
