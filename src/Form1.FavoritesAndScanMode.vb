' Backs the help links, the switch between Internet and LAN server scans, and the favourites list.
' Both scan handlers reset the shared lists and player count, clear both list views, call
' Send_UDP_Request_To_server_list, disable ButtonRefresh and start Timer1. Favourites live as
' five-column rows in ListView_Servers_Favorites. After each add or remove, the handler deletes
' favorites.lst under the roaming application-data folder "aabrw" and writes every row back to it.
' Each line joins the row's five fields with "<-;->".
Imports System
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Threading.Thread


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Process.Start with a web address hands it to the shell, which opens it in the default
    ''' browser. If that fails, the exception's message appears in a critical message box instead of
    ''' reaching the form. The other help-link handlers below work the same way.
    ''' </summary>
    Private Sub LinkLabelHelpEnglish_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelpEnglish.LinkClicked
        Try
            Process.Start("https://help.example/serverbrowser/HelpENG.html")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabelHelpSpanish_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelpSpanish.LinkClicked
        Try
            Process.Start("https://help.example/serverbrowser/HelpESP.html")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabeHelpGerman_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabeHelpGerman.LinkClicked
        Try
            Process.Start("https://help.example/serverbrowser/HelpENG.html")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabelHelpHolland_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelpHolland.LinkClicked
        Try
            Process.Start("https://help.example/serverbrowser/HelpENG.html")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    Private Sub LinkLabelHelpKorean_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelpKorean.LinkClicked
        Try
            Process.Start("https://help.example/serverbrowser/HelpKOR.html")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub RadioButtonInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonInternet.CheckedChanged
        ' The first CheckedChanged this button ever raises only sets
        ' Radio_button_Internet_RunOnce, so no scan runs for it. Every later event scans whenever
        ' the button has just become checked.
        If Radio_button_Internet_RunOnce = False Then
            Radio_button_Internet_RunOnce = True
        Else
            ' CheckedChanged fires on both the check and the uncheck. Only the checked side scans,
            ' so one mode switch starts one scan.
            If RadioButtonInternet.Checked = True Then
                ' The three shared lists and the player count are emptied before the new request
                ' goes out, so results from the previous mode are not mixed with the new ones.
                List_Vars_to_cal_ping.Clear()
                List_Ping_Cal.Clear()
                List_Server_Info.Clear()
                NumPlayersFound = 0

                ' Each language code is tested on its own. If Language matches none of the six,
                ' the label keeps its old text.
                If Language = "ENG" Then
                    LabelNumPlayers.Text = "Players: 0"
                End If

                If Language = "ESP" Then
                    LabelNumPlayers.Text = "Jugadores: 0"
                End If

                If Language = "DUT" Then
                    LabelNumPlayers.Text = "Spelers: 0"
                End If

                If Language = "DEU" Then
                    LabelNumPlayers.Text = "Spieler: 0"
                End If

                If Language = "KOR" Then
                    LabelNumPlayers.Text = "플레이어: 0"
                End If

                If Language = "FRA" Then
                    LabelNumPlayers.Text = "Joueurs: 0"
                End If


                ' The view clearing and the reset of state both happen before
                ' Send_UDP_Request_To_server_list is called.
                ListViewServers.Items.Clear()
                ListViewPlayers.Items.Clear()

                Send_UDP_Request_To_server_list()

                ButtonRefresh.Enabled = False

                Timer1.Start()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Unlike the Internet handler, this one has no first-event flag, so every change that leaves
    ''' LAN checked starts a scan.
    ''' </summary>
    Private Sub RadioButtonLAN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonLAN.CheckedChanged
        If RadioButtonLAN.Checked = True Then
            List_Vars_to_cal_ping.Clear()
            List_Ping_Cal.Clear()
            List_Server_Info.Clear()
            NumPlayersFound = 0

            If Language = "ENG" Then
                ' NumPlayersFound was set to 0 just above, so this reads "Players: 0".
                LabelNumPlayers.Text = "Players: " & NumPlayersFound
                LabelNumservers.Text = "Servers: 0"
            End If

            If Language = "ESP" Then
                LabelNumPlayers.Text = "Jugadores: " & NumPlayersFound
                LabelNumservers.Text = "Servidores: 0"
            End If

            If Language = "DUT" Then
                LabelNumPlayers.Text = "Spelers: " & NumPlayersFound
                LabelNumservers.Text = "Servers: 0"
            End If

            If Language = "DEU" Then
                LabelNumPlayers.Text = "Spieler: " & NumPlayersFound
                LabelNumservers.Text = "Servers: 0"
            End If

            If Language = "KOR" Then
                LabelNumPlayers.Text = "플레이어: " & NumPlayersFound
                LabelNumservers.Text = "서버: 0"
            End If

            If Language = "FRA" Then
                LabelNumPlayers.Text = "Joueurs " & NumPlayersFound
                LabelNumservers.Text = "Serveurs: 0"
            End If

            ListViewServers.Items.Clear()
            ListViewPlayers.Items.Clear()

            Send_UDP_Request_To_server_list()

            ButtonRefresh.Enabled = False

            Timer1.Start()

        End If

    End Sub

    ''' <summary>
    ''' A server is added only when exactly one row is selected in ListViewServers. The name, IP and
    ''' port come from the Selected_server_Name, Selected_Server_IP and Selected_ServerGame_Port
    ''' fields, not from the selected row itself.
    ''' </summary>
    Private Sub LinkLabelAdd_to_Favorites_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAdd_to_Favorites.LinkClicked
        If ListViewServers.SelectedItems.Count = 1 Then

            Dim Add_server As Integer
            ' MessageBox.Show returns a DialogResult, kept here as an Integer and compared with
            ' DialogResult.Yes.
            Add_server = MessageBox.Show("You want to add this server to favorites?" & vbCrLf & vbCrLf & Me.Selected_server_Name, "Add server to favorites", MessageBoxButtons.YesNo)

            ' Any answer but Yes leaves the favourites unchanged.
            If Add_server = DialogResult.Yes Then

                ' Only a saved entry with the same IP counts as already present.
                Dim Search_item_in_list As ListViewItem = ListView_Servers_Favorites.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = Me.Selected_Server_IP)
                'does not exist
                If Search_item_in_list Is Nothing Then
                    Dim lvitm As New ListViewItem
                    ' Items.Add returns the row it creates with the IP as its text. The port, the
                    ' name and then two single-space fields follow as subitems 1 to 4.
                    lvitm = ListView_Servers_Favorites.Items.Add(Me.Selected_Server_IP)
                    lvitm.SubItems.Add(Me.Selected_ServerGame_Port)
                    lvitm.SubItems.Add(Me.Selected_server_Name)
                    lvitm.SubItems.Add(" ")
                    lvitm.SubItems.Add(" ")


                    Dim path As String
                    ' The folder is built under the user's roaming application data.
                    ' CreateDirectory below makes it if it is missing, so the writer can open the
                    ' file inside it.
                    path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\aabrw"


                    If Directory.Exists(path) = False Then
                        Directory.CreateDirectory(path)
                    End If

                    Try
                        ' The file is deleted first and then opened with append set. Because the
                        ' file no longer exists, the writer starts a new one, so the file ends up
                        ' holding exactly the current rows.
                        If File.Exists(path & "\favorites.lst") Then
                            My.Computer.FileSystem.DeleteFile(path & "\favorites.lst")
                        End If
                    Catch file_exception As Exception

                    End Try

                    Dim outFile As System.IO.StreamWriter
                    outFile = My.Computer.FileSystem.OpenTextFileWriter(path & "\favorites.lst", True)
                    'SAVE LIST

                    For mx = 0 To ListView_Servers_Favorites.Items.Count - 1
                        outFile.WriteLine(ListView_Servers_Favorites.Items(mx).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(1).Text & "<-;->" & _
                         ListView_Servers_Favorites.Items(mx).SubItems(2).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(3).Text & "<-;->" & _
                          ListView_Servers_Favorites.Items(mx).SubItems(4).Text)

                    Next

                    ' Closing the writer flushes the buffered lines to disk.
                    outFile.Close()

                Else
                    'if already exists in the list
                    Add_server = MessageBox.Show("Server IP is already added to favorites. Do you want to add this server anyway?" & vbCrLf & vbCrLf & Me.Selected_server_Name, "Add server to favorites", MessageBoxButtons.YesNo)

                    ' The two blank subitems keep the row at five columns, as Load_Favorite_List, the
                    ' other handlers and the save loop read it.
                    If Add_server = DialogResult.Yes Then
                        Dim lvitm As New ListViewItem
                        lvitm = ListView_Servers_Favorites.Items.Add(Me.Selected_Server_IP)
                        lvitm.SubItems.Add(Me.Selected_ServerGame_Port)
                        lvitm.SubItems.Add(Me.Selected_server_Name)
                        lvitm.SubItems.Add(" ")
                        lvitm.SubItems.Add(" ")

                        Dim path As String
                        path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\aabrw"


                        If Directory.Exists(path) = False Then
                            Directory.CreateDirectory(path)
                        End If

                        Try
                            If File.Exists(path & "\favorites.lst") Then
                                My.Computer.FileSystem.DeleteFile(path & "\favorites.lst")
                            End If
                        Catch file_exception As Exception

                        End Try

                        Dim outFile As System.IO.StreamWriter
                        outFile = My.Computer.FileSystem.OpenTextFileWriter(path & "\favorites.lst", True)
                        'SAVE LIST

                        For mx = 0 To ListView_Servers_Favorites.Items.Count - 1
                            ' Lines written here hold all five fields, so saved passwords are kept.
                            outFile.WriteLine(ListView_Servers_Favorites.Items(mx).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(1).Text & "<-;->" & _
                             ListView_Servers_Favorites.Items(mx).SubItems(2).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(3).Text & "<-;->" & _
                             ListView_Servers_Favorites.Items(mx).SubItems(4).Text)

                        Next

                        outFile.Close()
                    End If

                End If

                ' The tab switch runs after any Yes to the first question, even when the user then
                ' declines adding a duplicate.
                TabControl1.SelectedIndex = 4

            End If

        Else

            ' The no-selection message is shown only for the six known language codes. Any other
            ' value of Language shows nothing.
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
                MsgBox("Vous devez sélectionner un serveur dans la list", MsgBoxStyle.Critical, "Sélectionner un serveur")
            End If

        End If

    End Sub

    Private Sub Button_add_favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add_favorites.Click
        ' And evaluates all three tests. Text that is only spaces counts as filled, and nothing
        ' here checks the port's format or looks for a duplicate IP.
        If TextBox_IP_server_Favorites.Text <> "" And TextBox_Port_favorites.Text <> "" And TextBox_Server_name_favorites.Text <> "" Then
            Dim lvitm As New ListViewItem
            lvitm = ListView_Servers_Favorites.Items.Add(TextBox_IP_server_Favorites.Text)
            lvitm.SubItems.Add(TextBox_Port_favorites.Text)
            lvitm.SubItems.Add(TextBox_Server_name_favorites.Text)
            lvitm.SubItems.Add(" ")
            lvitm.SubItems.Add(" ")

            Dim path As String
            path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\aabrw"


            If Directory.Exists(path) = False Then
                Directory.CreateDirectory(path)
            End If

            Try
                If File.Exists(path & "\favorites.lst") Then
                    My.Computer.FileSystem.DeleteFile(path & "\favorites.lst")
                End If
            Catch file_exception As Exception

            End Try

            Dim outFile As System.IO.StreamWriter
            outFile = My.Computer.FileSystem.OpenTextFileWriter(path & "\favorites.lst", True)
            'SAVE LIST

            For mx = 0 To ListView_Servers_Favorites.Items.Count - 1
                outFile.WriteLine(ListView_Servers_Favorites.Items(mx).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(1).Text & "<-;->" & _
                ListView_Servers_Favorites.Items(mx).SubItems(2).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(3).Text & "<-;->" & _
                ListView_Servers_Favorites.Items(mx).SubItems(4).Text)

            Next

            outFile.Close()

            ' The boxes are cleared only after the file has been written. An exception while
            ' saving is not caught here, so the typed values remain.
            TextBox_IP_server_Favorites.Text = ""
            TextBox_Port_favorites.Text = ""
            TextBox_Server_name_favorites.Text = ""

        End If
    End Sub

    Private Sub Button_Delete_Favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete_Favorites.Click
        ' Any exception, from the dialog through the file rewrite, is caught and ignored, so the
        ' user sees no error message.
        Try
            If ListView_Servers_Favorites.SelectedItems.Count = 1 Then

                Dim Remove_server As Integer
                ' The prompt takes the server name from subitem 2 of the selected favourites row.
                Remove_server = MessageBox.Show("Are you sure to remove the server?" & vbCrLf & vbCrLf & Me.ListView_Servers_Favorites.SelectedItems(0).SubItems(2).Text, "Remove server", MessageBoxButtons.YesNo)

                If Remove_server = DialogResult.Yes Then
                    ' SelectedIndices(0) is the index of the one selected row, and it is removed
                    ' from the view before the file is rewritten from what remains.
                    ListView_Servers_Favorites.Items.RemoveAt(ListView_Servers_Favorites.SelectedIndices(0))

                    Dim path As String

                    path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\aabrw"

                    If Directory.Exists(path) = False Then
                        Directory.CreateDirectory(path)
                    End If

                    Try
                        If File.Exists(path & "\favorites.lst") Then
                            My.Computer.FileSystem.DeleteFile(path & "\favorites.lst")
                        End If
                    Catch file_exception As Exception

                    End Try

                    Dim outFile As System.IO.StreamWriter
                    ' After the removal, the same delete-and-append rewrite saves every row that
                    ' is left. If the list is now empty, the file is created with no lines.
                    outFile = My.Computer.FileSystem.OpenTextFileWriter(path & "\favorites.lst", True)
                    'SAVE LIST

                    For mx = 0 To ListView_Servers_Favorites.Items.Count - 1
                        ' Lines written after a removal hold all five fields, so the passwords saved
                        ' for the other servers are kept.
                        outFile.WriteLine(ListView_Servers_Favorites.Items(mx).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(1).Text & "<-;->" & _
                         ListView_Servers_Favorites.Items(mx).SubItems(2).Text & "<-;->" & ListView_Servers_Favorites.Items(mx).SubItems(3).Text & "<-;->" & _
                         ListView_Servers_Favorites.Items(mx).SubItems(4).Text)

                    Next

                    outFile.Close()

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
