Imports System.ComponentModel
Imports System.IO

Public Class GameTests

    ''' <summary>
    ''' Launches are read back from this log in the copied game's System folder, one line per
    ''' launch; the second join below waits for a second line, so launches append rather than
    ''' overwrite.
    ''' </summary>
    Private Shared Function GameLog() As String
        Return Path.Combine(Helpers.GameFolder, "System", "ArmyOps.log")
    End Function

    ''' <summary>
    ''' Reads an ini from the copied game's System folder as whole lines, so the checks below match
    ''' complete key=value lines with Assert.Contains.
    ''' </summary>
    Private Shared Function IniLines(ByVal name As String) As String()
        Return File.ReadAllLines(Path.Combine(Helpers.GameFolder, "System", name))
    End Function

    <Fact>
    Public Sub JoinServerEditsTheIniFilesAndStartsTheGame()
        Helpers.ResetState()
        ' Both resources end with this block, but the form is closed explicitly inside it so its
        ' UDP listener lets go of the port before the service stops and before the next test
        ' starts.
        Using service = StandIns.Start(), form As New aa285browser.Form1()
            ' ShowWithList waits for exactly four rows; every later step depends on a row from
            ' that list being selected.
            Assert.True(Helpers.ShowWithList(form))
            Helpers.SelectServer(form, "Bridge Crossing Night")
            form.ComboBoxUserName.Text = "Bob"
            form.TextBoxGamePassword.Text = "secret"
            Helpers.Click(form, "ButtonJoinServer_Click")
            ' The game starts without blocking the click, so the log is polled with the message
            ' loop pumping for up to five seconds instead of being read at once.
            Assert.True(Helpers.Pump(Function() File.Exists(GameLog()), 5000))
            ' The expected line is the selected row's address and port, then ?UserName= and
            ' ?Password= from the boxes, then -nohomedir; comparing the whole array also proves it
            ' is the only launch so far.
            Assert.Equal({"127.0.0.3:1717?UserName=Bob?Password=secret -nohomedir"}, File.ReadAllLines(GameLog()))
            ' The typed name is expected as both the saved name and the LAN name, with remembering
            ' switched on.
            Dim user = IniLines("User.ini")
            Assert.Contains("sSavedUserName=Bob", user)
            Assert.Contains("LANPlayerName=Bob", user)
            Assert.Contains("bDontRememberUsernameAndPassword=False", user)
            Assert.Contains("bAlwaysMouseLook=True", user)
            ' After ResetState no screen settings are stored, and the test expects windowed mode
            ' at 1024 by 768.
            Dim game = IniLines("ArmyOps.ini")
            Assert.Contains("WindowedViewportX=1024", game)
            Assert.Contains("WindowedViewportY=768", game)
            Assert.Contains("StartupFullscreen=False", game)
            Assert.Contains("FullscreenViewportX=1024", game)
            ' GetValue returns Nothing when the key is missing, so this also proves the registry
            ' key was created by the join.
            Assert.Equal("Bob", Helpers.GetValue("LastUsername"))

            form.TextBoxPlayerAdminPassword.Text = "admin"
            form.TextBoxGamePassword.Text = ""
            Helpers.Click(form, "ButtonJoinServer_Click")
            ' Waits until exactly two lines exist, so the second launch must append one line to
            ' the log.
            Assert.True(Helpers.Pump(Function() File.ReadAllLines(GameLog()).Length = 2, 5000))
            ' With the game password blank the Password option is left out and PApassword carries
            ' the admin password instead.
            Assert.Equal("127.0.0.3:1717?UserName=Bob?PApassword=admin -nohomedir", File.ReadAllLines(GameLog())(1))
            ' Two joins with the same name still leave a single entry in users.uaa, so a name
            ' already listed is not appended again.
            Assert.Equal({"Bob"}, File.ReadAllLines(Path.Combine(Helpers.GameFolder, "users.uaa")))
            ' The watcher records the text of every message box it answers, so an empty list means
            ' neither join raised one.
            Assert.Empty(Helpers.Messages)
            Helpers.CloseForm(form)
        End Using
    End Sub

    ''' <summary>
    ''' Checks the guards that stop a join before anything is launched: a space in the name, no
    ''' selected server, an empty name and an empty game path each end with a message.
    ''' </summary>
    <Fact>
    Public Sub JoinServerChecksPathNameAndSelection()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Helpers.Messages.Clear()
            form.ComboBoxUserName.Text = "Bo b"
            ' Setting the text triggers the name check at once: the space is removed and the
            ' warning box is answered by the watcher.
            Assert.Equal("Bob", form.ComboBoxUserName.Text)
            Assert.Contains("blank spaces are not allowed!!!", Helpers.Messages)
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.Contains("You need to select a server from the list", Helpers.Messages)
            ' A selected hand-added row is enough to pass the selection check, so the next guard
            ' is the one reached.
            form.ListViewServers.Items.Add("127.0.0.3:7778:1716").Selected = True
            form.ComboBoxUserName.Text = ""
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.Contains("Username is empty", Helpers.Messages)
            ' Clearing the private path field bypasses the settings tab; the join must then refuse
            ' and switch to the settings tab at index 3.
            Helpers.SetField(form, "ArmyOpsexePath", "")
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.StartsWith("To continue you must configure the path to the ArmyOps.exe file", Helpers.Messages.Last())
            Assert.Equal(3, form.TabControl1.SelectedIndex)
            ' None of the refused joins started the game.
            Assert.False(File.Exists(GameLog()))

            ' A game file named in other letter case: User.ini is edited, not the game file.
            Dim system As String = Path.Combine(Helpers.GameFolder, "System")
            ' The file is renamed rather than copied, so only the lowercase name exists; its
            ' content is saved to prove the join leaves the game file untouched.
            File.Move(Path.Combine(system, "ArmyOps.exe"), Path.Combine(system, "armyops.exe"))
            Dim game As String = File.ReadAllText(Path.Combine(system, "armyops.exe"))
            Helpers.SetField(form, "ArmyOpsexePath", system & "\armyops.exe")
            form.ComboBoxUserName.Text = "Bob"
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.True(Helpers.Pump(Function() File.Exists(GameLog()), 5000))
            Assert.Contains("sSavedUserName=Bob", IniLines("User.ini"))
            ' The game file is unchanged after the join, while User.ini was edited.
            Assert.Equal(game, File.ReadAllText(Path.Combine(system, "armyops.exe")))
            ' A game file that is gone is reported, and the Join button works again.
            File.Delete(Path.Combine(system, "armyops.exe"))
            ' Cleared so that exactly one message from the next click can be counted.
            Helpers.Messages.Clear()
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.Single(Helpers.Messages)
            ' After the failed launch the Join button is enabled again, so the user can retry.
            Assert.True(form.ButtonJoinServer.Enabled)
            Helpers.CloseForm(form)
        End Using
    End Sub

    ''' <summary>
    ''' Favourites are stored one per line in favorites.lst, with fields joined by &lt;-;-&gt;. The
    ''' test adds, re-adds, validates the input boxes, edits, deletes and joins from favourites. It
    ''' then checks that a fresh form reloads the same entries from the file.
    ''' </summary>
    <Fact>
    Public Sub FavouritesAreKeptInFavoritesLst()
        Helpers.ResetState()
        Dim favorites As String = Path.Combine(Helpers.AppDataFolder, "favorites.lst")
        Using service = StandIns.Start(), form As New aa285browser.Form1()
            Assert.True(Helpers.ShowWithList(form))
            Helpers.SelectServer(form, "Bridge Crossing Public")
            ' The answer is queued before the call because the watcher answers the confirmation
            ' box from the queue on its next tick.
            Helpers.Answers.Enqueue(DialogResult.Yes)
            Helpers.CallPrivate(form, "LinkLabelAdd_to_Favorites_LinkClicked", form, Nothing)
            ' Each line holds the address, port and name, then two more fields; the fourth is the
            ' game password (see the edit below), and blank fields are saved as a single space.
            Assert.Equal({"127.0.0.3<-;->1716<-;->Bridge Crossing Public<-;-> <-;-> "}, File.ReadAllLines(favorites))
            ' With two Yes answers queued, the repeat add ends with the already-added warning and
            ' the file still gains a second, duplicate line.
            Helpers.Answers.Enqueue(DialogResult.Yes)
            Helpers.Answers.Enqueue(DialogResult.Yes)
            Helpers.CallPrivate(form, "LinkLabelAdd_to_Favorites_LinkClicked", form, Nothing)
            Assert.StartsWith("Server IP is already added to favorites.", Helpers.Messages.Last())
            Assert.Equal(2, File.ReadAllLines(favorites).Length)

            ' 300 is out of range for an IPv4 part, so validation replaces the whole text with
            ' 127.0.0.1.
            form.TextBox_IP_server_Favorites.Text = "300.1.1.1"
            Helpers.CallPrivate(form, "TextBox_IP_server_Favorites_Validating", form, New CancelEventArgs())
            Assert.Equal("127.0.0.1", form.TextBox_IP_server_Favorites.Text)
            form.TextBox_Port_favorites.Text = "port"
            ' Non-numeric port text falls back to 1716 once the box is validated.
            Helpers.CallPrivate(form, "TextBox_Port_favorites_Validated", form, EventArgs.Empty)
            Assert.Equal("1716", form.TextBox_Port_favorites.Text)
            form.TextBox_IP_server_Favorites.Text = "127.0.0.9"
            form.TextBox_Port_favorites.Text = "7777"
            form.TextBox_Server_name_favorites.Text = "Hand Made"
            Helpers.Click(form, "Button_add_favorites_Click")
            Assert.Equal("127.0.0.9<-;->7777<-;->Hand Made<-;-> <-;-> ", File.ReadAllLines(favorites)(2))

            ' The list follows file order, so index 2 is the hand-made entry.
            Dim handMade = form.ListView_Servers_Favorites.Items(2)
            handMade.Selected = True
            handMade.Focused = True
            ' Ticking the box shows the edit group; clicking the focused row then fills the edit
            ' boxes from it.
            form.CheckBoxEditServer.Checked = True
            Assert.True(form.GroupBoxEditServer.Visible)
            Helpers.Click(form, "ListView_Servers_Favorites_Click")
            Assert.Equal("Hand Made", form.TextBoxServerNameEdit.Text)
            form.TextBoxServerNameEdit.Text = ""
            ' A blank name is refused with a message rather than saved.
            Helpers.Click(form, "ButtonSaveEdit_Click")
            Assert.Equal("Empty fields. Check the server name, ip address and port.", Helpers.Messages.Last())
            form.TextBoxServerNameEdit.Text = "Edited"
            form.TextBoxGamePassEdit.Text = "pw"
            Helpers.Click(form, "ButtonSaveEdit_Click")
            ' The edit rewrites the same third line in place with the new name and game password.
            Assert.Equal("127.0.0.9<-;->7777<-;->Edited<-;->pw<-;-> ", File.ReadAllLines(favorites)(2))

            ' Row 1 is the duplicate of the first favourite; the expected file shows only that
            ' line removed, not every line with the same address.
            Dim duplicate = form.ListView_Servers_Favorites.Items(1)
            duplicate.Selected = True
            Helpers.Answers.Enqueue(DialogResult.Yes)
            Helpers.Click(form, "Button_Delete_Favorites_Click")
            Assert.Equal({"127.0.0.3<-;->1716<-;->Bridge Crossing Public<-;-> <-;-> ", "127.0.0.9<-;->7777<-;->Edited<-;->pw<-;-> "}, File.ReadAllLines(favorites))

            ' After the delete the edited entry has moved up to index 1.
            Dim edited = form.ListView_Servers_Favorites.Items(1)
            edited.Selected = True
            edited.Focused = True
            Helpers.Click(form, "ListView_Servers_Favorites_Click")
            form.ComboBoxUserName.Text = "Bob"
            ' A join from favourites uses the stored address, port and game password rather than
            ' the main list.
            Helpers.Click(form, "Button_Join_server_favorites_Click")
            Assert.True(Helpers.Pump(Function() File.Exists(GameLog()), 5000))
            Assert.Equal({"127.0.0.9:7777?UserName=Bob?Password=pw -nohomedir"}, File.ReadAllLines(GameLog()))
            Helpers.CloseForm(form)
        End Using
        ' A new form reads favorites.lst at start; SubItems(2) is the name column.
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.Equal({"Bridge Crossing Public", "Edited"}, form.ListView_Servers_Favorites.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
            Helpers.CloseForm(form)
        End Using
    End Sub

    ''' <summary>
    ''' WriteValue creates a missing file and matches sections and keys regardless of letter case
    ''' and spaces around the equals sign. A value is replaced in place, and a new key goes at the
    ''' end of its section, before the blank line. A missing section is appended after a blank line.
    ''' </summary>
    <Fact>
    Public Sub IniWriteReplacesAddsAndKeepsLines()
        Dim ini As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        Dim edit As New aa285browser.InifileOps(ini)
        ' The file does not exist yet, so the section and key are written from scratch with no
        ' leading blank line.
        edit.WriteValue("Engine.GameInfo", "TimeLimit", "10")
        Assert.Equal({"[Engine.GameInfo]", "TimeLimit=10"}, File.ReadAllLines(ini))
        ' Worked case: "timelimit = 5" matches TimeLimit and becomes TimeLimit=20; MaxPlayers
        ' lands after GoreLevel, ahead of the blank line; the comment and [Other] are kept as they
        ' were.
        File.WriteAllLines(ini, {"; comment", "[Engine.GameInfo]", "timelimit = 5", "GoreLevel=2", "", "[Other]", "Key=Value"})
        edit.WriteValue("Engine.GameInfo", "TimeLimit", "20")
        ' The section name in other letter case still matches [Engine.GameInfo] instead of adding
        ' a second section.
        edit.WriteValue("engine.gameinfo", "MaxPlayers", "16")
        ' A section not in the file is added at the end after a blank line, and a value holding an
        ' equals sign is written as is.
        edit.WriteValue("New.Section", "Name", "A=B")
        Assert.Equal({"; comment", "[Engine.GameInfo]", "TimeLimit=20", "GoreLevel=2", "MaxPlayers=16", "", "[Other]", "Key=Value", "", "[New.Section]", "Name=A=B"}, File.ReadAllLines(ini))
        File.Delete(ini)
    End Sub

    ''' <summary>
    ''' Settings tab round trip: values typed and saved go to the registry, and the map list follows
    ''' the chosen game folder. A second form restores the size, location and screen mode of the
    ''' first.
    ''' </summary>
    <Fact>
    Public Sub SettingsTabSavesAndTheNextStartRestores()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            ' The default path derives from the current directory that ResetState set; slashes are
            ' normalised so the check holds where paths use forward slashes.
            Assert.Equal(Path.Combine(Helpers.GameFolder, "System").Replace("/", "\") & "\ArmyOps.exe", form.TextBoxPathArmyOpsExe.Text.Replace("/", "\"))
            form.TextBox_UDP_Port.Text = "port"
            Helpers.CallPrivate(form, "TextBox_UDP_Port_Validating", form, New CancelEventArgs())
            ' Text that is not a port is reset to 60688 by validation.
            Assert.Equal("60688", form.TextBox_UDP_Port.Text)
            form.TextBox_UDP_Port.Text = "60700"
            ' The path picked with the dialog, in a game folder that holds another map.
            Directory.CreateDirectory(Path.Combine(Helpers.GameFolder, "Other", "Maps"))
            File.Create(Path.Combine(Helpers.GameFolder, "Other", "Maps", "Hospital.aao")).Dispose()
            Directory.CreateDirectory(Path.Combine(Helpers.GameFolder, "Other", "System"))
            File.Create(Path.Combine(Helpers.GameFolder, "Other", "System", "ArmyOps.exe")).Dispose()
            ' The dialog's FileName is preset, and the watcher clicks Open on it.
            form.OpenFileDialogExePath.FileName = Path.Combine(Helpers.GameFolder, "Other", "System", "ArmyOps.exe")
            Helpers.Click(form, "Button3_Click_1")
            ' A cancelled dialog keeps the path in the box.
            form.OpenFileDialogExePath.FileName = Path.Combine(Helpers.GameFolder, "Gone", "System", "ArmyOps.exe")
            Helpers.Answers.Enqueue(DialogResult.Cancel)
            Helpers.Click(form, "Button3_Click_1")
            ' Button3_Click_1 opens the path dialog and Button2_Click_1 saves; after the cancelled
            ' dialog the maps come from the Other folder alone, so only Hospital.aao is listed.
            Helpers.Click(form, "Button2_Click_1")
            Assert.Equal("Settings Saved", Helpers.Messages.Last())
            Assert.Equal("60700", Helpers.GetValue("UDP_Port"))
            Assert.Equal({"Hospital.aao"}, form.ComboBoxMaps.Items.Cast(Of String))

            ' Unticking stores False at once, without a save click, and disables the size boxes.
            form.CheckBoxAllowAdjustResolution.Checked = False
            Assert.Equal("False", Helpers.GetValue("AllowAdjustRes"))
            Assert.False(form.TextBoxWindowWidth.Enabled)
            form.CheckBoxAllowAdjustResolution.Checked = True
            form.TextBoxFullScreenWidth.Text = "1280"
            form.TextBoxFullScreenHeight.Text = "1024"
            ' Checking the radio button stores the mode and the full-screen size straight away, as
            ' width x height.
            form.RadioButtonFullScreen.Checked = True
            Assert.Equal("fullscreen", Helpers.GetValue("ScreenMode"))
            Assert.Equal("1280x1024", Helpers.GetValue("FullScreen"))
            form.TextBoxWindowWidth.Text = "640"
            form.TextBoxWindowHeight.Text = "480"
            ' The window size is stored only when the save button is clicked.
            Helpers.Click(form, "ButtonSaveGameScreenSettings_Click")
            Assert.Equal("640x480", Helpers.GetValue("WindowResolution"))

            ' Moved and resized before closing so that the next form can be checked for restoring
            ' both.
            form.Location = New Point(40, 50)
            form.Size = New Size(900, 700)
            Helpers.CloseForm(form)
        End Using
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.Equal(New Size(900, 700), form.Size)
            ' The location is also kept in the application settings, not only applied to the form.
            Assert.Equal(New Point(40, 50), aa285browser.My.MySettings.Default.MainFormLocation)
            Assert.Equal(New Point(40, 50), form.Location)
            Assert.True(form.RadioButtonFullScreen.Checked)
            Assert.Equal("640", form.TextBoxWindowWidth.Text)
            Helpers.CloseForm(form)
        End Using
    End Sub

End Class
