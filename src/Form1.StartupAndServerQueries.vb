' Drives the form's startup and its live server list. After the form is shown, a one-shot timer
' fetches the server addresses, falling back to a backup file in the roaming application-data
' folder when none arrive. UDP query probes, each tagged with a four-digit ID, are then sent to
' every address. A background thread blocks on the same UdpClient, parses each null-separated
' reply, matches its echoed ID against recorded send times to estimate ping, and enqueues a server
' record on Cola_Server_info. The senders and the listener share stopWatch1 and
' List_Vars_to_cal_ping. The file also holds the default colour theme, favorites loading and
' column fitting for the server list.
Imports System.Collections
Imports System.Collections.Concurrent
Imports System.IO
Imports System.IO.Path
Imports System.Threading

Imports Gecko
Imports Gecko.DOM

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the form and its controls to the system default colours and turns grid lines on in
    ''' the three list views. The link labels and two plain labels all get the same blue, RGB 47,
    ''' 114, 192.
    ''' </summary>
    Private Sub NormalTheme()
        Me.BackColor = Control.DefaultBackColor
        Me.ForeColor = Control.DefaultForeColor

        ListViewServers.GridLines = True
        ListViewPlayers.GridLines = True
        ListView_Servers_Favorites.GridLines = True

        TabPage1.BackColor = Control.DefaultBackColor
        TabPage2.BackColor = Control.DefaultBackColor
        TabPage3.BackColor = Control.DefaultBackColor
        TabPage4.BackColor = Control.DefaultBackColor
        TabPage5.BackColor = Control.DefaultBackColor
        TabPage6.BackColor = Control.DefaultBackColor
        TabPage7.BackColor = Control.DefaultBackColor

        ListViewServers.BackColor = Control.DefaultBackColor
        ListViewPlayers.BackColor = Control.DefaultBackColor
        ListViewPlayers.ForeColor = Control.DefaultForeColor

        ListView_Servers_Favorites.BackColor = Control.DefaultBackColor
        ListView_Servers_Favorites.ForeColor = Control.DefaultForeColor

        GroupBox1.BackColor = Control.DefaultBackColor

        Panel7.BackColor = Control.DefaultBackColor

        ButtonRefresh.BackColor = Control.DefaultBackColor
        ' UseVisualStyleBackColor is set back to True after the colour reset; otherwise the button
        ' keeps drawing the flat BackColor instead of the themed face.
        ButtonRefresh.UseVisualStyleBackColor = True

        ButtonJoinServer.BackColor = Control.DefaultBackColor
        ButtonJoinServer.UseVisualStyleBackColor = True

        Button2.BackColor = Control.DefaultBackColor
        Button2.UseVisualStyleBackColor = True

        ButtonSaveGameScreenSettings.BackColor = Control.DefaultBackColor
        ButtonSaveGameScreenSettings.UseVisualStyleBackColor = True

        Button3.BackColor = Control.DefaultBackColor
        Button3.UseVisualStyleBackColor = True

        ButtonShoutBox.BackColor = Control.DefaultBackColor
        ButtonShoutBox.UseVisualStyleBackColor = True

        ButtonEvents.BackColor = Control.DefaultBackColor
        ButtonEvents.UseVisualStyleBackColor = True

        ButtonLaunch_Server.BackColor = Control.DefaultBackColor
        ButtonLaunch_Server.UseVisualStyleBackColor = True

        ButtonStopServer.BackColor = Control.DefaultBackColor
        ButtonStopServer.UseVisualStyleBackColor = True

        Button_Join_server_favorites.BackColor = Control.DefaultBackColor
        Button_Join_server_favorites.UseVisualStyleBackColor = True
        Button_Delete_Favorites.BackColor = Control.DefaultBackColor
        Button_Delete_Favorites.UseVisualStyleBackColor = True
        Button_add_favorites.BackColor = Control.DefaultBackColor
        Button_add_favorites.UseVisualStyleBackColor = True

        ButtonSaveEdit.BackColor = Control.DefaultBackColor
        ButtonSaveEdit.UseVisualStyleBackColor = True

        LinkLabel1.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelAdd_to_Favorites.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelMapDownload.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelCommChannel_1.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelCommChannel_2.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelServerWebSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelHelpEnglish.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabeHelpGerman.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelHelpHolland.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelHelpKorean.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelHelpSpanish.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelAA285officialSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelChevySite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelVanokeSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelOASSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelHOGsite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabel82ndDallas.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabeAACheatsSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelOldForumsSite.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelOldforums2Site.LinkColor = Color.FromArgb(47, 114, 192)
        LinkLabelOldMissionEditorSite.LinkColor = Color.FromArgb(47, 114, 192)

        LabelObancredito1.ForeColor = Color.FromArgb(47, 114, 192)

        LabelStatusAux.ForeColor = Color.FromArgb(47, 114, 192)

        GroupBoxCreateServer.ForeColor = Control.DefaultForeColor
        GroupBoxScreenSettings.ForeColor = Control.DefaultForeColor
        GroupBoxListFavorites.ForeColor = Control.DefaultForeColor
        GroupBoxAddServerFavorites.ForeColor = Control.DefaultForeColor
        GroupBoxEditServer.ForeColor = Control.DefaultForeColor

        GroupBox5.ForeColor = Control.DefaultForeColor
        GroupBox7.ForeColor = Control.DefaultForeColor

    End Sub
    ''' <summary>
    ''' Fills the favorites list view from favorites.lst in the aabrw folder under roaming
    ''' application data, one row per line. A missing file leaves the list unchanged. Any exception
    ''' ends loading silently, so rows added before a bad line stay.
    ''' </summary>
    Private Sub Load_Favorite_List()
        Try
            Dim filedestinopath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\aabrw\favorites.lst"
            If System.IO.File.Exists(filedestinopath) Then
                Dim String_server_from_file() As String = System.IO.File.ReadAllLines(filedestinopath)
                Dim l1 As New ListViewItem
                Dim str() As String
                Dim i As Integer
                For i = 0 To String_server_from_file.Length - 1
                    ' Fields are separated by the literal "<-;->" and the first three are
                    ' required. Lines with more than three fields supply columns four and five.
                    ' Shorter lines get single-space placeholders so every row has five columns;
                    ' for example "a<-;->b<-;->c" becomes a, b, c, " ", " ".
                    str = Split(String_server_from_file(i), "<-;->")
                    l1 = ListView_Servers_Favorites.Items.Add(str(0))
                    l1.SubItems.Add(str(1))
                    l1.SubItems.Add(str(2))
                    If str.Length > 3 Then
                        l1.SubItems.Add(str(3))
                        l1.SubItems.Add(str(4))
                    Else
                        l1.SubItems.Add(" ")
                        l1.SubItems.Add(" ")
                    End If

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refits columns at once when the window is maximized, or when it is normal and no drag is in
    ''' progress. During a drag the refit waits for ResizeEnd, so columns are not recomputed for
    ''' every intermediate size.
    ''' </summary>
    Private Sub Form1_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            ResizeListviewservers()
        End If

        If Me.WindowState = FormWindowState.Normal And Is_resizing = False Then
            ResizeListviewservers()
        End If
    End Sub

    ''' <summary>
    ''' Marks a drag in progress so SizeChanged skips refits until ResizeEnd.
    ''' </summary>
    Private Sub Form1_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        Is_resizing = True
    End Sub

    ''' <summary>
    ''' Runs the same column-fitting steps as ResizeListviewservers, but also when the list has no
    ''' items. Errors, such as having fewer than eight columns, are swallowed.
    ''' </summary>
    Private Sub Form1_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Try
            Dim ColumWidth_Orig As Integer
            Dim colHeaders As ListView.ColumnHeaderCollection
            Dim i As Integer

            ' Cleared first so that later SizeChanged events in the normal state refit again.
            Is_resizing = False

            ListViewServers.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            colHeaders = ListViewServers.Columns
            For i = 0 To colHeaders.Count - 1
                ColumWidth_Orig = TextRenderer.MeasureText(colHeaders(i).Text, ListViewServers.Font).Width + 10
                If ColumWidth_Orig > colHeaders(i).Width Then
                    colHeaders(i).Width = ColumWidth_Orig
                End If
            Next
            Dim TotalListviewwidth As Integer
            TotalListviewwidth = colHeaders(0).Width + colHeaders(1).Width + colHeaders(2).Width + _
                                 colHeaders(3).Width + colHeaders(4).Width + colHeaders(5).Width + _
                                 colHeaders(6).Width + colHeaders(7).Width

            If ListViewServers.ClientSize.Width > TotalListviewwidth Then
                Dim dif As Integer
                dif = ListViewServers.ClientSize.Width - TotalListviewwidth
                ColumnHeaderMapFileName.Width = ColumnHeaderMapFileName.Width + dif
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fits the ListViewServers columns. Each column is sized to its content and then widened to at
    ''' least its header text width plus 10 pixels, so headers are not clipped. Any spare client
    ''' width goes to the map file name column so the columns fill the view. Does nothing while the
    ''' list is empty.
    ''' </summary>
    Private Sub ResizeListviewservers()
        If ListViewServers.Items.Count = 0 Then
        Else

            Dim q As System.Drawing.Size
            Dim ColumWidth_Orig As Integer

            Dim colHeaders As ListView.ColumnHeaderCollection

            Dim i As Integer

            ListViewServers.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)

            colHeaders = ListViewServers.Columns
            For i = 0 To colHeaders.Count - 1
                q = TextRenderer.MeasureText(colHeaders(i).Text, ListViewServers.Font)
                ColumWidth_Orig = q.Width + 10
                If ColumWidth_Orig > colHeaders(i).Width Then
                    colHeaders(i).Width = ColumWidth_Orig
                End If
            Next

            ' Only the first eight columns count toward the total, so the list needs at least
            ' eight columns. Example: a client width of 900 and a column total of 820 give the map
            ' file name column 80 extra pixels; a total of 900 or more changes nothing.
            Dim TotalListviewwidth As Integer
            TotalListviewwidth = colHeaders(0).Width + colHeaders(1).Width + colHeaders(2).Width + _
                                 colHeaders(3).Width + colHeaders(4).Width + colHeaders(5).Width + _
                                 colHeaders(6).Width + colHeaders(7).Width

            q = ListViewServers.ClientSize
            If q.Width > TotalListviewwidth Then
                Dim dif As Integer
                dif = ListViewServers.ClientSize.Width - TotalListviewwidth
                ColumnHeaderMapFileName.Width = ColumnHeaderMapFileName.Width + dif
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts Timer2 so the blocking list fetch in its Tick handler runs after the form is visible.
    ''' Also shows WaitForm, which that handler closes once the fetch ends.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Timer2.Start()
        TimerUpdateListviewServers.Start()
        WaitForm.Show()

    End Sub

    ''' <summary>
    ''' Runs the startup sequence: fetch addresses, fall back to the backup when none arrived, save
    ''' a fresh backup, then open the UDP socket, start the listener thread and send the probes.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Stopped first so the sequence runs only once.
        Timer2.Stop()
        GetServerIP_From_RentezoPlace()
        GetServerlistInfos()
        WaitForm.Close()
        ' The message is chosen by Language. A value outside the six codes shows no message, but
        ' the backup still loads.
        If list_IP_servers.Count = 0 Then
            If Language = "ENG" Then MsgBox("The list of servers could not be obtained. The backup list will be loaded", MsgBoxStyle.Critical)
            If Language = "ESP" Then MsgBox("No se pudo obtener la lista de servidores. Se cargara la lista de Respaldo", MsgBoxStyle.Critical)
            If Language = "DUT" Then MsgBox(" De lijst met servers kon niet geladen worden, de vorige lijst wordt geladen", MsgBoxStyle.Critical)
            If Language = "DEU" Then MsgBox("Die Liste der Server konnte nicht abgerufen werden, die Backup-Liste wird geladen", MsgBoxStyle.Critical)
            If Language = "KOR" Then MsgBox("서버 목록을 가져올 수 없습니다. 백업 목록이 로딩될것입니다.", MsgBoxStyle.Critical)
            If Language = "FRA" Then MsgBox("Impossible d’obtenir la liste des serveurs. La liste de sauvegarde sera rechargée.", MsgBoxStyle.Critical)
            GetServerListfromBackup()
        End If
        ' After a backup load the count is also above zero, so the backup file is rewritten with
        ' its own contents.
        If list_IP_servers.Count > 0 Then createBackUpserverList()

        ' The listener thread starts before any probe is sent, and both use this one client bound
        ' to UDP_Port. Each Receive fills endPointRecive with the sender's address and port.
        QR_UDP_Client = New System.Net.Sockets.UdpClient(UDP_Port)
        endPointRecive = New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
        Newhilo = New Thread(AddressOf UDPListener_and_ListviewServerUpdate)
        Newhilo.Start()

        Send_UDP_Request_To_server_list()

        Timer3.Start()

    End Sub

    ''' <summary>
    ''' Rewrites srvlist.bkp in the aabrw folder with list_IP_servers, one address per line,
    ''' creating the folder first if needed.
    ''' </summary>
    Private Sub createBackUpserverList()
        Dim Ruta As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\aabrw"
        If Not (System.IO.Directory.Exists(Ruta)) Then
            System.IO.Directory.CreateDirectory(Ruta)
        End If

        ' Deletion errors are ignored. Because the writer then opens in append mode, a file that
        ' could not be deleted keeps its old lines and gets the new ones added after them.
        Try
            If System.IO.File.Exists(Ruta & "\srvlist.bkp") Then
                My.Computer.FileSystem.DeleteFile(Ruta & "\srvlist.bkp")
            End If
        Catch ex As Exception

        End Try

        Dim myStreamWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Ruta & "\srvlist.bkp", True)
        Dim i As Integer
        For i = 0 To list_IP_servers.Count - 1
            myStreamWriter.WriteLine(list_IP_servers.Item(i))
        Next
        myStreamWriter.Close()
    End Sub

    ''' <summary>
    ''' Appends every line of srvlist.bkp to list_IP_servers without removing duplicates. Repeated
    ''' addresses matter to the send step, which probes a range of ports for them. A missing file
    ''' leaves the list as it is.
    ''' </summary>
    Private Sub GetServerListfromBackup()
        Dim filedestinopath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\aabrw\srvlist.bkp"
        If System.IO.File.Exists(filedestinopath) Then
            Dim String_server_from_file() As String = System.IO.File.ReadAllLines(filedestinopath)
            Dim i As Integer
            For i = 0 To String_server_from_file.Length - 1
                list_IP_servers.Add(String_server_from_file(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sends one query datagram per target and records its send time for ping matching. Every probe
    ''' writes a four-digit ASCII ID into bytes 3 to 6 of the shared sendbytes buffer; the rest of
    ''' the buffer goes out unchanged. The ID and the stopwatch reading are added to
    ''' List_Vars_to_cal_ping, which the listener thread scans to match replies. Any error ends
    ''' sending silently.
    ''' </summary>
    Private Sub Send_UDP_Request_To_server_list()
        Try
            Dim UDP_Bytes_send As String
            ' The counter restarts, so the first probe of this round gets ID 0001.
            ID_Ping_code = 0


            Dim list1 As New List(Of String)
            Dim list2 As New List(Of String)


            ' Groups identical address strings. An address seen once goes to list1. One seen
            ' several times goes to list2 as the address, a comma and its count, so an address
            ' listed three times ends in ",3".
            Dim results = list_IP_servers.GroupBy(Function(x) x)


            For Each s In results
                If s.Count = 1 Then
                    list1.Add(s(0))
                End If
                If s.Count > 1 Then
                    list2.Add(s(0) + "," + CStr(s.Count))
                End If
            Next


            ' Stopwatch.Start does not reset a running stopwatch, so send and receive times stay
            ' on the one clock that the listener thread reads.
            stopWatch1.Start()
            If RadioButtonInternet.Checked = True Then
                Dim i, j As Integer
                Dim arr() As String
                Dim Num_of_servers As String
                Dim Ip_of_servers As String
                ' Addresses listed more than once are probed on consecutive ports counting up from
                ' 7778, one port per j, so several servers sharing one address can each answer.
                For i = 1 To list2.Count
                    arr = list2.Item(i - 1).Split(",")
                    Num_of_servers = arr(1)
                    Ip_of_servers = arr(0)
                    For j = 0 To Num_of_servers
                        ID_Ping_code = ID_Ping_code + 1
                        ' Format pads to four digits, so ID 7 becomes "0007"; its four ASCII bytes
                        ' replace bytes 3 to 6 of the packet.
                        UDP_Bytes_send = Format(ID_Ping_code, "0000")

                        Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                        sendbytes(3) = Bytes_ID_ping(0)
                        sendbytes(4) = Bytes_ID_ping(1)
                        sendbytes(5) = Bytes_ID_ping(2)
                        sendbytes(6) = Bytes_ID_ping(3)

                        QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(Ip_of_servers), 7778 + j))
                        Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                        Vars_to_cal_ping.ID = UDP_Bytes_send
                        List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                        Thread.Sleep(1)
                    Next
                Next
                ' Addresses listed once get a single probe on port 7778, with a pause of about a
                ' millisecond between sends as above.
                For j = 0 To list1.Count - 1
                    ID_Ping_code = ID_Ping_code + 1
                    UDP_Bytes_send = Format(ID_Ping_code, "0000")

                    Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                    sendbytes(3) = Bytes_ID_ping(0)
                    sendbytes(4) = Bytes_ID_ping(1)
                    sendbytes(5) = Bytes_ID_ping(2)
                    sendbytes(6) = Bytes_ID_ping(3)

                    QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(list1.Item(j)), 7778))
                    Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                    Vars_to_cal_ping.ID = UDP_Bytes_send
                    List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                    Thread.Sleep(1)

                Next
            End If

            ' LAN mode ignores the address list and broadcasts to the 16 ports 7778 through 7793,
            ' with no pause between sends.
            If RadioButtonLAN.Checked = True Then


                Dim i As Integer
                For i = 0 To 15

                    ID_Ping_code = ID_Ping_code + 1
                    UDP_Bytes_send = Format(ID_Ping_code, "0000")

                    Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                    sendbytes(3) = Bytes_ID_ping(0)
                    sendbytes(4) = Bytes_ID_ping(1)
                    sendbytes(5) = Bytes_ID_ping(2)
                    sendbytes(6) = Bytes_ID_ping(3)

                    QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Broadcast, 7778 + i))
                    Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                    Vars_to_cal_ping.ID = UDP_Bytes_send
                    List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                Next i
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Alternative sender with the same packet and bookkeeping scheme. Addresses listed once are
    ''' probed on port 7778. Each address listed more than once is probed on the 21 ports 7778
    ''' through 7798, whatever its count. LAN mode matches the first sender.
    ''' </summary>
    Private Sub Send_UDP_Request_To_server_list2()
        Try
            Dim UDP_Bytes_send As String
            ID_Ping_code = 0


            Dim result = From s In list_IP_servers
                     Group By s Into G = Group
                     Where G.Count > 1
                     Select s

            ' result2 starts as every distinct address. Removing the repeated ones leaves those
            ' that appear exactly once; for example, the list A, B, B gives result B and result2
            ' A.
            Dim result2 As IList(Of String) = list_IP_servers.Distinct().ToList()


            Dim i, j As Integer
            For i = 0 To result.Count - 1
                result2.Remove(result(i))
            Next

            stopWatch1.Start()
            If RadioButtonInternet.Checked = True Then

                For j = 0 To result2.Count - 1

                    ID_Ping_code = ID_Ping_code + 1
                    UDP_Bytes_send = Format(ID_Ping_code, "0000")

                    Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                    sendbytes(3) = Bytes_ID_ping(0)
                    sendbytes(4) = Bytes_ID_ping(1)
                    sendbytes(5) = Bytes_ID_ping(2)
                    sendbytes(6) = Bytes_ID_ping(3)

                    QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(result2(j)), 7778))

                    Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                    Vars_to_cal_ping.ID = UDP_Bytes_send
                    List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                    Thread.Sleep(1)
                Next

                For i = 1 To result.Count

                    For j = 0 To 20
                        ID_Ping_code = ID_Ping_code + 1
                        UDP_Bytes_send = Format(ID_Ping_code, "0000")

                        Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                        sendbytes(3) = Bytes_ID_ping(0)
                        sendbytes(4) = Bytes_ID_ping(1)
                        sendbytes(5) = Bytes_ID_ping(2)
                        sendbytes(6) = Bytes_ID_ping(3)

                        QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Parse(result(i - 1)), 7778 + j))

                        Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                        Vars_to_cal_ping.ID = UDP_Bytes_send
                        List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                        Thread.Sleep(1)
                    Next
                Next
            End If

            If RadioButtonLAN.Checked = True Then


                For i = 0 To 15

                    ID_Ping_code = ID_Ping_code + 1
                    UDP_Bytes_send = Format(ID_Ping_code, "0000")

                    Dim Bytes_ID_ping() As Byte = System.Text.Encoding.ASCII.GetBytes(UDP_Bytes_send)

                    sendbytes(3) = Bytes_ID_ping(0)
                    sendbytes(4) = Bytes_ID_ping(1)
                    sendbytes(5) = Bytes_ID_ping(2)
                    sendbytes(6) = Bytes_ID_ping(3)

                    QR_UDP_Client.Send(sendbytes, sendbytes.Length, New System.Net.IPEndPoint(System.Net.IPAddress.Broadcast, 7778 + i))
                    Vars_to_cal_ping.timesend = stopWatch1.ElapsedMilliseconds
                    Vars_to_cal_ping.ID = UDP_Bytes_send
                    List_Vars_to_cal_ping.Add(Vars_to_cal_ping)
                Next i
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the background thread: blocks on Receive, parses each reply into a Server_Info,
    ''' estimates ping from the matching probe, and enqueues the record on Cola_Server_info. A reply
    ''' that throws while being parsed is dropped and the loop goes on.
    ''' </summary>
    Private Sub UDPListener_and_ListviewServerUpdate()
        Dim list_ID_ping_and_time_send As New List(Of UDP_SendTime_and_Id)
        Dim ServerInfo As Server_Info
        Do
            Try

                ' Receive blocks, so the exit flag at the bottom of the loop is read only after a
                ' datagram arrives or Receive throws.
                Dim Bytes_Recive() As Byte = QR_UDP_Client.Receive(endPointRecive)

                Dim time_recive As Long = stopWatch1.ElapsedMilliseconds
                Dim PingClient As Long = 0
                Dim Str_aa285 As String = System.Text.Encoding.ASCII.GetString(Bytes_Recive)

                ' ChrW converts "&H00" to character 0, so the reply is split on null characters.
                ' Values are read from the even indexes 2 to 76, so a reply with fewer than 77
                ' parts throws and is dropped.
                Dim str_arr() As String = Str_aa285.Split(ChrW("&H00"))

                ' Part 1 holds the echoed four-digit probe ID joined to the text "hostname".
                ' Removing that text leaves the ID to compare with the recorded sends.
                Dim disID As String = str_arr(1).Replace("hostname", "")


                Dim hostname As String = str_arr(2)
                Dim gamename As String = str_arr(4)
                Dim gamever As String = str_arr(6)
                Dim hostport As String = str_arr(8)
                Dim mapname As String = str_arr(10)
                Dim gametype As String = str_arr(12)
                Dim numplayers As String = str_arr(14)
                Dim numteams As String = str_arr(16)
                Dim maxplayers As String = str_arr(18)
                Dim gamemode As String = str_arr(20)
                Dim password As String = str_arr(22)
                Dim tour As String = str_arr(24)
                Dim official As String = str_arr(26)
                Dim leased As String = str_arr(28)
                Dim nato As String = str_arr(30)
                Dim miles As String = str_arr(32)
                Dim cheats As String = str_arr(34)
                Dim minhonor As String = str_arr(36)
                Dim maxhonor As String = str_arr(38)
                Dim groups As String = str_arr(40)
                Dim current_round As String = str_arr(42)
                Dim mission_time As String = str_arr(44)
                Dim sv_punkbuster As String = str_arr(46)
                Dim tournament As String = str_arr(48)
                Dim explore_the_army As String = str_arr(50)
                Dim thirdparty As String = str_arr(52)
                Dim custom = str_arr(54)
                Dim AdminName = str_arr(56)
                Dim AdminEMail = str_arr(58)
                Dim requires_authorization = str_arr(60)
                Dim coop = str_arr(62)
                Dim average_honor = str_arr(64)
                Dim current_round_int = str_arr(66)
                Dim rounds_per_match = str_arr(68)
                Dim locale = str_arr(70)
                Dim operating_system = str_arr(72)
                Dim average_player_ping = str_arr(74)
                Dim mission_time_remaining = str_arr(76)


                ' Each reply copies the current contents of List_Vars_to_cal_ping into the local
                ' list, which is cleared after matching. Each reply is therefore matched against
                ' all sends recorded so far.
                For Each Val_ID_ping_and_time_send As UDP_SendTime_and_Id In List_Vars_to_cal_ping
                    list_ID_ping_and_time_send.Add(Val_ID_ping_and_time_send)
                Next
                Dim i As Integer
                For i = 0 To list_ID_ping_and_time_send.Count - 1
                    If disID = list_ID_ping_and_time_send.Item(i).ID Then
                        ' The ping is the time since the matching probe was sent, with 20 ms taken
                        ' off when that time exceeds 22 ms. Example: sent at 100 ms and received
                        ' at 150 ms gives 50, reported as 30; received at 115 ms gives 15, kept as
                        ' 15. With no match the ping stays 0, and if several records share the ID
                        ' the last one wins.
                        If time_recive - list_ID_ping_and_time_send.Item(i).timesend > 22 Then
                            PingClient = time_recive - list_ID_ping_and_time_send.Item(i).timesend - 20
                        Else
                            PingClient = time_recive - list_ID_ping_and_time_send.Item(i).timesend
                        End If
                    End If
                Next

                ' The AdminEMail value is read as "infogame=a,b,c,d". Parts 0, 1 and 3 become map
                ' MD5, map file name and Tool, and part 2 is skipped. Fewer than four comma parts
                ' throws and drops the whole reply.
                If InStr(AdminEMail, "infogame=") <> 0 Then
                    Dim str_arr_aux() As String = AdminEMail.Split("=")
                    If InStr(str_arr_aux(0), "infogame") <> 0 Then
                        Dim str_arr_aux2() As String = str_arr_aux(1).Split(",")
                        ServerInfo.map_md5 = str_arr_aux2(0)
                        ServerInfo.map_file_name = str_arr_aux2(1)
                        ServerInfo.Tool = str_arr_aux2(3)
                    End If
                End If
                list_ID_ping_and_time_send.Clear()
                ServerInfo.Password = password
                ServerInfo.coop = coop

                ServerInfo.hostnme = hostname
                ServerInfo.mapname = mapname

                ServerInfo.numplayers = numplayers
                ServerInfo.maxplayers = maxplayers
                ServerInfo.PingC = PingClient

                ' The address, the reply's source port and the game's host port are joined with
                ' colons into one key.
                ServerInfo.IP_Port = endPointRecive.Address.ToString() & ":" & endPointRecive.Port & ":" & hostport
                ServerInfo.Cheats = cheats
                ServerInfo.punkbuster = sv_punkbuster

                ' The map fields are cleared after enqueuing so a later reply without infogame
                ' data does not carry this server's map values. The other fields are overwritten
                ' on every reply.
                Cola_Server_info.Enqueue(ServerInfo)
                ServerInfo.map_md5 = ""
                ServerInfo.map_file_name = ""
                ServerInfo.Tool = ""
                Str_aa285 = ""
            Catch ex As Exception

            End Try
            ' The flag is read once per pass, so the thread ends only after the next datagram or
            ' Receive failure.
            If glo_end_loop_udplistener = True Then Exit Do


        Loop
    End Sub


End Class
