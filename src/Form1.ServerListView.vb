' Partial Form1 code that fills the server list view from Server_Info records, colours each row by
' its ping and keeps the player and server count labels current. Rows come in two ways: a timer
' drains the Cola_Server_info queue one record per tick and re-sorts by ping, while
' update_Listview_servers rebuilds the whole list from List_Server_Info. D_ListViewServer adds a
' shorter seven-column row from loose values, skipping addresses already listed. NumPlayersFound,
' Language and the column order are shared by all these paths. Column-header clicks sort through
' ListViewItemComparer and mark the active header with a "> " or "< " prefix.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one record off Cola_Server_info, appends it as an eleven-column row, colours it by
    ''' ping and updates the count labels; calling it on an empty queue does nothing.
    ''' </summary>
    Private Sub update_Listview_servers2()
        Try


            ' The guard keeps Dequeue from throwing on an empty queue, so the method can be called
            ' freely.
            If Me.Cola_Server_info.Count > 0 Then

                Dim TipoJUEGO As String = ""


                Dim Record As New ListViewItem
                ' The record is removed before anything is drawn, so if a later step throws, the
                ' empty Catch drops this record for good.
                Dim Srvr_inf As Server_Info = Cola_Server_info.Dequeue

                ' Any coop value other than "0" counts as COOP, including an empty string.
                If Srvr_inf.coop = "0" Then TipoJUEGO = "PvP" Else TipoJUEGO = "COOP"

                ' A password flag other than "0" adds the row with image index 0 from the list
                ' view's image list; "0" adds it with no image.
                If Srvr_inf.Password = "0" Then Record = ListViewServers.Items.Add(Srvr_inf.IP_Port) Else Record = ListViewServers.Items.Add(Srvr_inf.IP_Port, 0)


                ' Column order fixed here: 0 address, 1 game type, 2 cheats, 3 host, 4 map, 5
                ' players, 6 ping, 7 map file, 8 map MD5, 9 punkbuster, 10 tool; the colour loops
                ' and sort_by_ping_value index these positions.
                Record.SubItems.Add(TipoJUEGO)
                If Srvr_inf.Cheats = "0" Then Record.SubItems.Add("X") Else Record.SubItems.Add("YES")

                Record.SubItems.Add(Srvr_inf.hostnme)
                Record.SubItems.Add(Srvr_inf.mapname)

                ' An empty server still shows "0/max", but its players cell gets InactiveCaption
                ' as its fore colour.
                If Srvr_inf.numplayers <> "0" Then Record.SubItems.Add(Srvr_inf.numplayers & "/" & Srvr_inf.maxplayers) Else Record.SubItems.Add(Srvr_inf.numplayers & "/" & Srvr_inf.maxplayers).ForeColor = System.Drawing.SystemColors.InactiveCaption

                ' In a one-line If, every statement after Else belongs to the Else branch, so
                ' per-cell styles are switched on only for a non-zero ping; with ping 0 the row
                ' keeps its item style and all cells draw with the colours of cell 0.
                If Srvr_inf.PingC = 0 Then Record.SubItems.Add("X") Else Record.SubItems.Add(Srvr_inf.PingC) : Record.UseItemStyleForSubItems = False

                If Srvr_inf.map_file_name <> "" Then Record.SubItems.Add(Srvr_inf.map_file_name) Else Record.SubItems.Add("")
                If Srvr_inf.map_md5 <> "" Then Record.SubItems.Add(Srvr_inf.map_md5) Else Record.SubItems.Add("")
                ' "0" shows No, "1" shows Yes, and any other value is shown as received.
                If Srvr_inf.punkbuster = "0" Then Record.SubItems.Add("No") Else If Srvr_inf.punkbuster = "1" Then Record.SubItems.Add("Yes") Else Record.SubItems.Add(Srvr_inf.punkbuster)
                If Srvr_inf.Tool <> "" Then Record.SubItems.Add(Srvr_inf.Tool) Else Record.SubItems.Add("")

                ' Without the theme the ping is shown as background colour: 120 gives green, 200
                ' gives yellow, 300 gives red.
                If Me.CheckBoxTheme.Checked = False Then

                    If Srvr_inf.PingC <= 150 Then
                        Record.SubItems(0).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(1).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(2).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(3).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(4).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(5).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(6).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(7).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(8).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(9).BackColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(10).BackColor = Color.FromArgb(72, 254, 19)
                    End If
                    If Srvr_inf.PingC > 150 And Srvr_inf.PingC <= 250 Then
                        Record.SubItems(0).BackColor = Color.Yellow
                        Record.SubItems(1).BackColor = Color.Yellow
                        Record.SubItems(2).BackColor = Color.Yellow
                        Record.SubItems(3).BackColor = Color.Yellow
                        Record.SubItems(4).BackColor = Color.Yellow
                        Record.SubItems(5).BackColor = Color.Yellow
                        Record.SubItems(6).BackColor = Color.Yellow
                        Record.SubItems(7).BackColor = Color.Yellow
                        Record.SubItems(8).BackColor = Color.Yellow
                        Record.SubItems(9).BackColor = Color.Yellow
                        Record.SubItems(10).BackColor = Color.Yellow

                    End If
                    If Srvr_inf.PingC > 250 Then
                        Record.SubItems(0).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(1).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(2).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(3).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(4).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(5).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(6).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(7).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(8).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(9).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(10).BackColor = Color.FromArgb(255, 19, 41)

                    End If
                    ' Ping 0 already matched the "<= 150" green block above; this later block
                    ' overwrites it with red, so a missing ping reads as a bad one.
                    If Srvr_inf.PingC = 0 Then
                        Record.SubItems(0).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(1).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(2).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(3).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(4).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(5).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(6).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(7).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(8).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(9).BackColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(10).BackColor = Color.FromArgb(255, 19, 41)
                    End If
                End If

                ' With the theme on, the same ping bands colour the text, not the background.
                If Me.CheckBoxTheme.Checked Then
                    If Srvr_inf.PingC <= 150 Then
                        Record.SubItems(0).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(1).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(2).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(3).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(4).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(5).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(6).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(7).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(8).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(9).ForeColor = Color.FromArgb(72, 254, 19)
                        Record.SubItems(10).ForeColor = Color.FromArgb(72, 254, 19)

                        'sin jugadores
                        If Srvr_inf.numplayers = "0" Then Record.SubItems(5).ForeColor = Color.FromArgb(255, 255, 255)

                    End If
                    If Srvr_inf.PingC > 150 And Srvr_inf.PingC <= 250 Then
                        Record.SubItems(0).ForeColor = Color.Yellow
                        Record.SubItems(1).ForeColor = Color.Yellow
                        Record.SubItems(2).ForeColor = Color.Yellow
                        Record.SubItems(3).ForeColor = Color.Yellow
                        Record.SubItems(4).ForeColor = Color.Yellow
                        Record.SubItems(5).ForeColor = Color.Yellow
                        Record.SubItems(6).ForeColor = Color.Yellow
                        Record.SubItems(7).ForeColor = Color.Yellow
                        Record.SubItems(8).ForeColor = Color.Yellow
                        Record.SubItems(9).ForeColor = Color.Yellow
                        Record.SubItems(10).ForeColor = Color.Yellow
                        'sin jugadores
                        If Srvr_inf.numplayers = "0" Then Record.SubItems(5).ForeColor = Color.FromArgb(255, 255, 255)
                    End If
                    ' Above 250 the themed text uses a lighter red than the one used for ping 0
                    ' below.
                    If Srvr_inf.PingC > 250 Then
                        Record.SubItems(0).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(1).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(2).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(3).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(4).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(5).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(6).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(7).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(8).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(9).ForeColor = Color.FromArgb(251, 84, 43)
                        Record.SubItems(10).ForeColor = Color.FromArgb(251, 84, 43)
                        'sin jugadores
                        If Srvr_inf.numplayers = "0" Then Record.SubItems(5).ForeColor = Color.FromArgb(255, 255, 255)
                    End If
                    ' As in the background branch, ping 0 first takes the green text and is then
                    ' recoloured red here; the players cell goes back to white if the server is
                    ' empty.
                    If Srvr_inf.PingC = 0 Then
                        Record.SubItems(0).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(1).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(2).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(3).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(4).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(5).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(6).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(7).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(8).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(9).ForeColor = Color.FromArgb(255, 19, 41)
                        Record.SubItems(10).ForeColor = Color.FromArgb(255, 19, 41)
                        'sin jugadores
                        If Srvr_inf.numplayers = "0" Then Record.SubItems(5).ForeColor = Color.FromArgb(255, 255, 255)
                    End If
                End If


                ' CInt throws on a non-numeric player count; the row is already in the list by
                ' then, but the empty Catch skips this total and the label update.
                NumPlayersFound = NumPlayersFound + CInt(Srvr_inf.numplayers)

                ' The language code picks the label wording; a code not listed here leaves both
                ' labels as they were.
                If Language = "ENG" Then LabelNumPlayers.Text = "Players: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "ESP" Then LabelNumPlayers.Text = "Jugadores: " & NumPlayersFound : LabelNumservers.Text = "Servidores: " & Me.ListViewServers.Items.Count
                If Language = "DUT" Then LabelNumPlayers.Text = "Spelers: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "DEU" Then LabelNumPlayers.Text = "Spieler: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "KOR" Then LabelNumPlayers.Text = "플레이어: " & NumPlayersFound : LabelNumservers.Text = "서버: " & Me.ListViewServers.Items.Count
                If Language = "FRA" Then LabelNumPlayers.Text = "Joueurs: " & NumPlayersFound : LabelNumservers.Text = "Serveurs: " & Me.ListViewServers.Items.Count
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the list from List_Server_Info: it clears the rows, resets the player total and
    ''' re-adds every record with background colours only, whatever the theme checkbox says.
    ''' </summary>
    Private Sub update_Listview_servers()
        Try
            ' The assignment takes the reference to List_Server_Info, so the loop walks that list
            ' itself.
            Dim list_Server_Info2 As New List(Of Server_Info)
            list_Server_Info2 = Me.List_Server_Info

            ' The total is reset here because the list is cleared; the add-one path only ever adds
            ' to it.
            NumPlayersFound = 0

            Me.ListViewServers.Items.Clear()
            Dim TipoJUEGO As String = ""

            ' One variable is reused for every row; each Items.Add call returns the new row it
            ' points to.
            Dim Record As New ListViewItem

            For Each s As Server_Info In list_Server_Info2

                If s.coop = "0" Then TipoJUEGO = "PvP" Else TipoJUEGO = "COOP"

                If s.Password = "0" Then Record = ListViewServers.Items.Add(s.IP_Port) Else Record = ListViewServers.Items.Add(s.IP_Port, 0)


                Record.SubItems.Add(TipoJUEGO)
                If s.Cheats = "0" Then Record.SubItems.Add("X") Else Record.SubItems.Add("YES")

                Record.SubItems.Add(s.hostnme)
                Record.SubItems.Add(s.mapname)

                If s.numplayers <> "0" Then Record.SubItems.Add(s.numplayers & "/" & s.maxplayers) Else Record.SubItems.Add(s.numplayers & "/" & s.maxplayers).ForeColor = System.Drawing.SystemColors.InactiveCaption

                ' As in the queued path, per-cell styles turn on only for a non-zero ping.
                If s.PingC = 0 Then Record.SubItems.Add("X") Else Record.SubItems.Add(s.PingC) : Record.UseItemStyleForSubItems = False

                If s.map_file_name <> "" Then Record.SubItems.Add(s.map_file_name) Else Record.SubItems.Add("")
                If s.map_md5 <> "" Then Record.SubItems.Add(s.map_md5) Else Record.SubItems.Add("")
                If s.punkbuster = "0" Then Record.SubItems.Add("No") Else If s.punkbuster = "1" Then Record.SubItems.Add("Yes") Else Record.SubItems.Add(s.punkbuster)
                If s.Tool <> "" Then Record.SubItems.Add(s.Tool) Else Record.SubItems.Add("")
                ' Only background colours are set here, with the same bands: up to 150 green, over
                ' 150 to 250 yellow, over 250 red.
                If s.PingC <= 150 Then
                    Record.SubItems(0).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(1).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(2).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(3).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(4).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(5).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(6).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(7).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(8).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(9).BackColor = Color.FromArgb(72, 254, 19)
                    Record.SubItems(10).BackColor = Color.FromArgb(72, 254, 19)
                End If
                If s.PingC > 150 And s.PingC <= 250 Then
                    Record.SubItems(0).BackColor = Color.Yellow
                    Record.SubItems(1).BackColor = Color.Yellow
                    Record.SubItems(2).BackColor = Color.Yellow
                    Record.SubItems(3).BackColor = Color.Yellow
                    Record.SubItems(4).BackColor = Color.Yellow
                    Record.SubItems(5).BackColor = Color.Yellow
                    Record.SubItems(6).BackColor = Color.Yellow
                    Record.SubItems(7).BackColor = Color.Yellow
                    Record.SubItems(8).BackColor = Color.Yellow
                    Record.SubItems(9).BackColor = Color.Yellow
                    Record.SubItems(10).BackColor = Color.Yellow
                End If
                If s.PingC > 250 Then
                    Record.SubItems(0).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(1).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(2).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(3).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(4).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(5).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(6).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(7).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(8).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(9).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(10).BackColor = Color.FromArgb(255, 19, 41)

                End If
                ' Ping 0 first matched the green block and is overwritten with red here.
                If s.PingC = 0 Then
                    Record.SubItems(0).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(1).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(2).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(3).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(4).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(5).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(6).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(7).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(8).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(9).BackColor = Color.FromArgb(255, 19, 41)
                    Record.SubItems(10).BackColor = Color.FromArgb(255, 19, 41)

                End If


                ' A non-numeric count throws into the empty Catch and ends the loop, so the rows
                ' after it are not added.
                NumPlayersFound = NumPlayersFound + CInt(s.numplayers)

                ' The labels are rewritten on every pass, so once the loop ends they hold the full
                ' totals and row count.
                If Language = "ENG" Then LabelNumPlayers.Text = "Players: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "ESP" Then LabelNumPlayers.Text = "Jugadores: " & NumPlayersFound : LabelNumservers.Text = "Servidores: " & Me.ListViewServers.Items.Count
                If Language = "DUT" Then LabelNumPlayers.Text = "Spelers: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "DEU" Then LabelNumPlayers.Text = "Spieler: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
                If Language = "KOR" Then LabelNumPlayers.Text = "플레이어: " & NumPlayersFound : LabelNumservers.Text = "서버: " & Me.ListViewServers.Items.Count
                If Language = "FRA" Then LabelNumPlayers.Text = "Joueurs: " & NumPlayersFound : LabelNumservers.Text = "Serveurs: " & Me.ListViewServers.Items.Count

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each tick adds at most one queued server, so the list fills step by step and the UI stays
    ''' responsive between records.
    ''' </summary>
    Private Sub TimerUpdateListviewServers_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUpdateListviewServers.Tick
        ' The list is re-sorted by ping after each addition, so new rows land in ping order and do
        ' not pile up at the end.
        If Me.Cola_Server_info.Count > 0 Then update_Listview_servers2() : sort_by_ping_value()


        ' The flag makes the column resize and refresh run on the first tick only.
        If ResizeListviewServer_RunOnce = False Then
            ResizeListviewServer_RunOnce = True
            ResizeListviewservers()
            Me.ListViewServers.Refresh()
        End If

    End Sub
    Private Sub D_textbox(ByVal texto As String)
        ' Sets the user-name combo box text to the given string.
        ComboBoxUserName.Text = texto
    End Sub
    ''' <summary>
    ''' Adds a seven-column row (address to ping) from separate values and colours the whole row by
    ''' ping; the map file, MD5, punkbuster and tool columns stay empty.
    ''' </summary>
    Private Sub D_ListViewServer(ByVal gamepass As String, ByVal Type As String, ByVal hostname1 As String, ByVal map1 As String, ByVal numplayer1 As String, ByVal maxplayer1 As String, ByVal ping1 As Long, ByVal IP1 As String, ByVal cheats1 As String)
        If ListViewServers.FindItemWithText(IP1) Is Nothing Then

            Dim GameType As String = ""

            If Type = "0" Then GameType = "PvP" Else GameType = "COOP"


            Dim Record As New ListViewItem
            ' Same password rule as the other paths: any value other than "0" adds image index 0.
            If gamepass = "0" Then Record = ListViewServers.Items.Add(IP1) Else Record = ListViewServers.Items.Add(IP1, 0)


            Record.SubItems.Add(GameType)
            If cheats1 = "0" Then Record.SubItems.Add("X") Else Record.SubItems.Add("YES")

            Record.SubItems.Add(hostname1)
            Record.SubItems.Add(map1)
            ' No check for an empty server here; the count always shows plainly.
            Record.SubItems.Add(numplayer1 & "/" & maxplayer1)

            If ping1 = 0 Then Record.SubItems.Add("X") Else Record.SubItems.Add(ping1)

            ' The colour is set on the row, and per-cell styles are left at their default, so the
            ' colour fills the whole row.
            If ping1 <= 150 Then Record.BackColor = Color.FromArgb(72, 254, 19)
            If ping1 > 150 And ping1 <= 250 Then Record.BackColor = Color.Yellow
            If ping1 > 250 Then Record.BackColor = Color.FromArgb(255, 19, 41)
            ' Ping 0 is first given green by the "<= 150" test and ends up red because this line
            ' runs last.
            If ping1 = 0 Then Record.BackColor = Color.FromArgb(255, 19, 41)

            ' A non-numeric player count throws here; this method has no Try, so the exception
            ' goes back to the caller.
            NumPlayersFound = NumPlayersFound + CInt(numplayer1)

        End If

        ' These labels are refreshed even when the address was already listed, but only for
        ' English and Spanish.
        If Language = "ENG" Then LabelNumPlayers.Text = "Players: " & NumPlayersFound : LabelNumservers.Text = "Servers: " & Me.ListViewServers.Items.Count
        If Language = "ESP" Then LabelNumPlayers.Text = "Jugadores: " & NumPlayersFound : LabelNumservers.Text = "Servidores: " & Me.ListViewServers.Items.Count
    End Sub
    ''' <summary>
    ''' Sorts by the clicked column; clicking the same column again flips the order, and clicking
    ''' another column starts ascending.
    ''' </summary>
    Private Sub ListViewServers_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewServers.ColumnClick
        Dim new_sorting_column As ColumnHeader = _
 Me.ListViewServers.Columns(e.Column)

        Dim sort_order As System.Windows.Forms.SortOrder
        ' No sorted column yet means the first click sorts ascending and no old prefix has to be
        ' removed.
        If Me.m_SortingColumn Is Nothing Then
            sort_order = Windows.Forms.SortOrder.Ascending
        Else
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' The direction is read from the header's own prefix: "> Ping" becomes descending,
                ' "< Ping" goes back to ascending.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = Windows.Forms.SortOrder.Descending
                Else
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If
            Else
                sort_order = Windows.Forms.SortOrder.Ascending
            End If
            ' Removes the two-character prefix from the old header, which relies on every header
            ' stored in m_SortingColumn carrying one.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)

        End If

        m_SortingColumn = new_sorting_column

        ' Example: the first click on "Ping" gives "> Ping", the second gives "< Ping", the third
        ' "> Ping" again.
        If sort_order = Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' A new comparer is set on each click, so it always carries the current column index and
        ' direction.
        Me.ListViewServers.ListViewItemSorter = New _
            ListViewItemComparer(e.Column, sort_order)

        Me.ListViewServers.Sort()

        ' Selecting the first row, scrolling it into view, then deselecting it brings the list to
        ' the top without leaving a selection.
        If Me.ListViewServers.Items.Count > 0 Then
            Me.ListViewServers.Items(0).Selected = True
            Me.ListViewServers.Items(0).EnsureVisible()
            Me.ListViewServers.Items(0).Selected = False
        End If

    End Sub
    ''' <summary>
    ''' Sorts ascending on the ping column after each queued addition; it does not touch
    ''' m_SortingColumn or any header text.
    ''' </summary>
    Private Sub sort_by_ping_value()
        ' Index 6 is the ping column in the column order used when rows are added.
        Dim new_sorting_column As ColumnHeader =
        Me.ListViewServers.Columns(6)

        Dim sort_order As System.Windows.Forms.SortOrder
        sort_order = SortOrder.Ascending

        ' This replaces any sorter from a header click, but that header keeps its "> " or "< "
        ' mark.
        Me.ListViewServers.ListViewItemSorter = New _
         ListViewItemComparer(6, sort_order)

        Me.ListViewServers.Sort()

        ' Same top-scroll step as in the header-click sort, and it needs at least one row.
        If Me.ListViewServers.Items.Count > 0 Then
            Me.ListViewServers.Items(0).Selected = True
            Me.ListViewServers.Items(0).EnsureVisible()
            Me.ListViewServers.Items(0).Selected = False
        End If
    End Sub
End Class
