' Handles a click on the server list. It fills the detail area from the clicked row and from the
' matching entry in list_servers_extra_info, then sends one UDP datagram to the server's query
' port and times the first reply. That reply goes to Server_And_Player_Info.ProcessInfoReciveQR,
' and the players it yields are listed. The measured time is written back into the row and picks a
' green, yellow or red colour, applied as background or text colour depending on CheckBoxTheme. A
' second method lets the user pick the game executable and saves its path in the current user's
' registry hive.
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Linq
Imports System.Net.Mail
Imports System.Windows.Forms
Imports System.Math
Imports System.Net.IPAddress
Imports System.Diagnostics
Imports aa285browser.Server_And_Player_Info
Imports System.Windows.Forms.ListViewItem
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' The status label is cleared first, so tags from the previously clicked server never carry
    ''' over. The three link labels are only touched when a matching entry is found, so with no
    ''' match they keep their previous text and visibility.
    ''' </summary>
    Private Sub ListViewServers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewServers.Click
        LabelStatusAux.Text = ""
        ' Column 3 holds the server name, which is also copied into LabelServerName further down.
        Dim server_name_ = Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(3).Text
        Dim this_server As srv_extra_info

        For Each this_server In list_servers_extra_info
            ' Both names pass through CleanString before comparing, so the match depends on what
            ' that normalisation removes. Only the first matching entry is used because of the
            ' Exit For.
            If (CleanString(this_server.server_name) = CleanString(server_name_)) Then
                enlace_comm_channel1 = this_server.comchannel1
                enlace_comm_channel2 = this_server.comchannel2
                enlace_web_site = this_server.web_site
                ' A link is shown only when the stored value is neither empty nor the literal
                ' "none"; otherwise the label is hidden.
                If (enlace_comm_channel1 <> "none") And (enlace_comm_channel1 <> "") Then
                    Me.LinkLabelCommChannel_1.Text = enlace_comm_channel1
                    Me.LinkLabelCommChannel_1.Visible = True
                Else
                    Me.LinkLabelCommChannel_1.Visible = False
                End If
                If (enlace_comm_channel2 <> "none") And (enlace_comm_channel2 <> "") Then
                    Me.LinkLabelCommChannel_2.Text = enlace_comm_channel2
                    Me.LinkLabelCommChannel_2.Visible = True
                Else
                    Me.LinkLabelCommChannel_2.Visible = False
                End If
                If (enlace_web_site <> "none") And (enlace_web_site <> "") Then
                    Me.LinkLabelServerWebSite.Text = enlace_web_site
                    Me.LinkLabelServerWebSite.Visible = True
                Else
                    Me.LinkLabelServerWebSite.Visible = False

                End If

                Exit For
            End If
        Next


        ' Tags are appended in column order 9, 8, 10. For example, column 9 "Yes", a non-empty
        ' column 8 and column 10 "X" give "[PB]  [Map Identifier] [X]", with a double space from
        ' the two literals. Column 9 must be exactly "Yes", case included.
        If Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(9).Text = "Yes" Then
            Me.LabelStatusAux.Text = Me.LabelStatusAux.Text + "[PB] "
        End If

        If Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(8).Text <> "" Then
            Me.LabelStatusAux.Text = Me.LabelStatusAux.Text + " [Map Identifier] "
        End If

        If Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(10).Text <> "" Then
            Me.LabelStatusAux.Text = Me.LabelStatusAux.Text + "[" + Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(10).Text + "]"
        End If
        ' A non-empty status takes the map link's colour. An empty one keeps whatever ForeColor
        ' was set earlier, which may be the red from a previous password notice.
        If Me.LabelStatusAux.Text <> "" Then
            Me.LabelStatusAux.ForeColor = Me.LinkLabelMapDownload.LinkColor
        End If

        Me.LabelServerName.Text = Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(3).Text
        ' Column 4 becomes the map download link text, and the link is always made visible.
        Me.LinkLabelMapDownload.Text = Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(4).Text
        Me.LinkLabelMapDownload.Visible = True

        ' Rows whose image index is 0 get the password box enabled with its text kept. Two
        ' specific server names also replace the status line with a fixed red password notice,
        ' overwriting the tags built above.
        If Me.ListViewServers.SelectedItems.Count > 0 AndAlso Me.ListViewServers.SelectedItems.Item(0).ImageIndex = 0 Then
            Me.TextBoxGamePassword.Enabled = True
            If Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(3).Text = "[GFT] LAN/Coop Server" Then
                Me.LabelStatusAux.ForeColor = Color.Red
                Me.LabelStatusAux.Text = "For Game Password contact [GFT] clan (teamsite.example)"
            End If
            If Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).SubItems(3).Text = "KOOL's CAFE" Then
                Me.LabelStatusAux.ForeColor = Color.Red
                Me.LabelStatusAux.Text = "Game Password = private"
            End If
        Else
            ' Every other row, or a click that leaves no row selected, clears any password typed for
            ' a previous server. The box is enabled in both branches.
            Me.TextBoxGamePassword.Text = ""
            Me.TextBoxGamePassword.Enabled = True

        End If

        ' Declared outside the Try, so the Catch can let go of the fixed local port.
        Dim client_s_info As UdpClient = Nothing
        Try
            If Me.ListViewServers.SelectedItems.Count > 0 Then

                Me.Cursor = Cursors.WaitCursor
                Me.ListViewPlayers.Items.Clear()

                Dim ipPort As String = Me.ListViewServers.Items(Me.ListViewServers.FocusedItem.Index).Text

                Dim strSplit As String() = ipPort.Split(":"c)
                Dim ipaddress As String = strSplit(0)
                Dim port As Integer = strSplit(1)
                Dim Port_Game As Integer = strSplit(2)

                ' These two fields are set before any network traffic, so they reflect the clicked
                ' row even if the query that follows fails.
                Selected_Server_IP = ipaddress
                Selected_ServerGame_Port = Port_Game


                ' The socket binds a fixed local UDP port, so it must be closed on every path
                ' before the next click binds that port again; the success path closes it after
                ' parsing, the Catch on failure.
                client_s_info = New UdpClient(60698)
                Dim sendPlayerInfo As New IPEndPoint(System.Net.IPAddress.Parse(ipaddress), port)
                Dim receivedBytes As Byte()
                Dim playersNumber As Integer

                Dim playerQueryBytes As Byte() = New Byte() {&HFE, &HFD, &H0, _
                                   &H43, &H4F, &H52, &H59, &HFF, _
                                    &HFF, _
                                    &H0 _
                                }
                Dim receiveEndPoint As New IPEndPoint(System.Net.IPAddress.Any, UDP_Port)
                ' Receive gives up after 1000 ms without a datagram and throws a SocketException,
                ' which the Catch absorbs. An unresponsive server therefore leaves the player list
                ' empty.
                client_s_info.Client.ReceiveTimeout = 1000

                client_s_info.Send(sendbytes, sendbytes.Length, sendPlayerInfo)

                ' Timing starts from 0 after Send returns, so Ping_ covers only the wait for the
                ' first reply datagram, in milliseconds, even after a query that failed.
                stopWatch_.Restart()
                receivedBytes = client_s_info.Receive(endPointRecive)
                Ping_ = stopWatch_.ElapsedMilliseconds()
                stopWatch_.Reset()

                ' The parser returns the player count, and the loop below expects PlayerInfo to
                ' hold at least that many entries.
                playersNumber = Server_And_Player_Info.ProcessInfoReciveQR(receivedBytes)

                client_s_info.Close()

                ' The host name is read after the parse call, from
                ' Server_And_Player_Info.ServerInfo.
                Selected_server_Name = Server_And_Player_Info.ServerInfo.hostname

                Dim Index As Integer
                ' Adds one row per player, with eight sub-items in fixed order: honor_, score_,
                ' kia_, enemy_, roe_, goal_, leader_, ping_. With a count of 0 the body never
                ' runs, and the list stays empty from the Clear above.
                For Index = 0 To playersNumber - 1


                    ''here we can add data to players table.

                    Dim lstitem As New ListViewItem
                    lstitem = ListViewPlayers.Items.Add(Server_And_Player_Info.PlayerInfo(Index).player_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).honor_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).score_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).kia_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).enemy_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).roe_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).goal_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).leader_)
                    lstitem.SubItems.Add(Server_And_Player_Info.PlayerInfo(Index).ping_)

                Next

                ' The measured time overwrites the ping column (6) of the selected row.
                Me.ListViewServers.SelectedItems(0).SubItems(6).Text = Ping_.ToString()

                ' Thresholds are up to 150 ms green, above 150 up to 250 yellow, and above 250
                ' red; for example, 180 ms colours the row yellow. The row item and sub-items 1 to
                ' 10 are each set one by one, so a row with fewer sub-items throws into the Catch.
                If (Me.CheckBoxTheme.Checked = False) Then

                    If Ping_ <= 150 Then
                        Me.ListViewServers.SelectedItems(0).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(1).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(2).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(3).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(4).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(5).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(6).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(7).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(8).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(9).BackColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(10).BackColor = Color.FromArgb(72, 254, 19)
                    End If

                    If (Ping_ > 150) And (Ping_ <= 250) Then
                        Me.ListViewServers.SelectedItems(0).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(1).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(2).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(3).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(4).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(5).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(6).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(7).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(8).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(9).BackColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(10).BackColor = Color.Yellow
                    End If

                    If Ping_ > 250 Then
                        Me.ListViewServers.SelectedItems(0).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(1).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(2).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(3).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(4).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(5).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(6).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(7).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(8).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(9).BackColor = Color.FromArgb(255, 19, 41)
                        Me.ListViewServers.SelectedItems(0).SubItems(10).BackColor = Color.FromArgb(255, 19, 41)


                    End If
                End If


                ' The checked theme sets ForeColor only, with a different red from the background
                ' branch. Any BackColor left by an earlier unchecked pass stays as it was, and the
                ' reverse also holds.
                If (Me.CheckBoxTheme.Checked = True) Then

                    If Ping_ <= 150 Then
                        Me.ListViewServers.SelectedItems(0).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(1).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(2).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(3).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(4).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(5).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(6).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(7).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(8).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(9).ForeColor = Color.FromArgb(72, 254, 19)
                        Me.ListViewServers.SelectedItems(0).SubItems(10).ForeColor = Color.FromArgb(72, 254, 19)
                    End If

                    If (Ping_ > 150) And (Ping_ <= 250) Then
                        Me.ListViewServers.SelectedItems(0).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(1).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(2).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(3).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(4).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(5).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(6).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(7).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(8).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(9).ForeColor = Color.Yellow
                        Me.ListViewServers.SelectedItems(0).SubItems(10).ForeColor = Color.Yellow
                    End If

                    If Ping_ > 250 Then
                        Me.ListViewServers.SelectedItems(0).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(1).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(2).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(3).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(4).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(5).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(6).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(7).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(8).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(9).ForeColor = Color.FromArgb(251, 84, 43)
                        Me.ListViewServers.SelectedItems(0).SubItems(10).ForeColor = Color.FromArgb(251, 84, 43)

                    End If
                End If

                ' Ping_ is cleared once the colour is chosen; the timing block sets it afresh on
                ' the next query.
                Ping_ = 0

            End If

        Catch ex As Exception

            ' Any failure in the query is swallowed here. The only visible effect is an empty or
            ' unchanged player list. The socket is closed so the next query can bind the port.
            Me.Cursor = Cursors.Default
            If client_s_info IsNot Nothing Then client_s_info.Close()

        End Try

        ' Reached after both success and failure because the Catch swallows the exception, so the
        ' cursor always returns to the default here.
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Lets the user browse for the game executable, shows the chosen path and saves it as the
    ''' ExePath value under the current user's software key.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A cancelled dialog leaves the path box and the stored path as they are.
        If OpenFileDialogExePath.ShowDialog() <> DialogResult.OK Then Exit Sub
        TextBoxPathArmyOpsExe.Text = OpenFileDialogExePath.FileName
        ' CreateSubKey opens the key if it already exists, so picking again simply overwrites
        ' ExePath.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\aao285brow")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "ExePath", Me.TextBoxPathArmyOpsExe.Text)
    End Sub

End Class
