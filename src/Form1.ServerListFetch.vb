' Fetches the game server list over HTTP and turns it into addresses to query. Dotted IPv4 numbers
' are taken straight from the page, while host names are filtered and resolved, and both end up in
' list_IP_servers, which the refresh handler reuses as long as it is not empty. The same page
' carries a configuration line that sets version and behaviour fields, and a second page supplies
' per-server names, channels and web sites. The refresh handler clears the shown results, fetches
' the list only when none is held, sends the UDP queries and starts Timer1. Closing the form stops
' the UDP listener, its thread and any launched server process, then saves the window bounds.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Threading


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*AAOBROWINICONFIG:V0.0.0.0+force_outdated_browser_closure:1+notify_new_version:0+sturlup:xxxvideoxxx[end-conf]



    Private Sub GetServerIP_From_RentezoPlace()

        ' Any failure in the request, the read or the parsing lands in the catch below, so
        ' list_IP_servers can be left partly filled if the error comes after the first loop.
        Try

            Dim values As System.Text.RegularExpressions.MatchCollection
            Dim values2 As System.Text.RegularExpressions.MatchCollection
            Dim patron As String
            Dim patron2 As String

            Dim server_list_url As String = "http://gamelist-host.example/server_list_for_browser.php"

            Dim objResponse1 As System.Net.WebResponse

            Dim objRequest As System.Net.WebRequest

            Dim sPageText As String = ""

            objRequest = System.Net.WebRequest.Create(server_list_url)

            ' Timeout is in milliseconds, so GetResponse waits at most 10 seconds before throwing,
            ' and the catch turns that into a message.
            objRequest.Timeout = 10000

            objResponse1 = objRequest.GetResponse()

            ' Disposing the reader also closes the response stream it wraps.
            Using sr1 = New System.IO.StreamReader(objResponse1.GetResponseStream())

                sPageText = sr1.ReadToEnd

                sr1.Close()

            End Using

            patron = "\b\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}\b"

            values = System.Text.RegularExpressions.Regex.Matches(sPageText, patron)

            Dim retorno As String = ""

            Dim valor As System.Text.RegularExpressions.Match

            For Each valor In values

                ' Entries are appended, not replaced; the refresh handler calls this only while
                ' the list is empty, so the addresses persist for later refreshes.
                list_IP_servers.Add(valor.ToString)

            Next

            For n = 0 To list_IP_servers.Count - 1

                txtFormatted.AppendText(list_IP_servers(n) & vbCrLf)

            Next



            ' Matches lower-case host names only, since no IgnoreCase option is given. The
            ' lookahead keeps each label at 1 to 63 characters followed by a dot, labels may hold
            ' inner hyphens or start with xn--, and the last label is 2 to 63 letters, so
            ' play.example.net matches whole.
            patron2 = "\b((?=[a-z0-9-]{1,63}\.)(xn--)?[a-z0-9]+(-[a-z0-9]+)*\.)+[a-z]{2,63}\b"


            ' Only this copy is cleaned; the IP scan above and the configuration parse below both
            ' use the raw text.
            Dim sPageTextClean As String = sPageText.Replace("&#8203;", "") 'just in case, from in the future, consecutive responses do not come at the same change line on html


            values2 = System.Text.RegularExpressions.Regex.Matches(sPageTextClean, patron2)



            Dim retorno2 As String = ""

            Dim valor2 As System.Text.RegularExpressions.Match

            For Each valor2 In values2

                retorno2 = ""


                ' The filter drops file names, script expressions and excluded hosts that the
                ' pattern also matches.
                If Is_Valid_Domain_Name(valor2.ToString) = True Then

                    txtFormatted.AppendText(valor2.ToString & vbCrLf)

                    Dim domain_name As String = valor2.ToString

                    ' An empty result skips the name; otherwise the text is printed and then kept
                    ' only if TryParse accepts it as an address.
                    Dim ip_of_domain As String = Get_IP_adress_From_Domain_Name(domain_name)

                    If ip_of_domain <> "" Then
                        txtFormatted.AppendText(ip_of_domain & vbCrLf)

                        Dim ipadress As IPAddress = Nothing

                        If IPAddress.TryParse(ip_of_domain, ipadress) Then
                            list_IP_servers.Add(ip_of_domain)
                        End If

                    End If

                End If

            Next

            ' The configuration line is read from the raw page, and only when every step above
            ' succeeded.
            get_remote_vars_for_aabrow_behavior_from_html(sPageText)

        Catch ex As Exception

            ' Only the six language codes below get a message; any other value of Language leaves
            ' the failure silent.
            If (Language = "ENG") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list did not respond. try clicking on the ""Refresh button"" or try later", MsgBoxStyle.Critical)
            End If

            If (Language = "ESP") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list no respondio. Intenta haciendo clic en el ""boton Refrescar"" o intenta más tarde", MsgBoxStyle.Critical)
            End If

            If (Language = "DUT") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list reageerde niet. Probeer de ""knop vernieuwen"" of wacht even en probeer later", MsgBoxStyle.Critical)
            End If

            If (Language = "DEU") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list reagierte nicht. Probier die ""Aktualisieren  Schaltfläche"" oder warte eine minute und versuche später", MsgBoxStyle.Critical)
            End If

            If (Language = "KOR") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list가 응답없음 상태입니다. ""새로고침 버튼"" 을 누르거나 나중에 시도하십시오.", MsgBoxStyle.Critical)
            End If

            If (Language = "FRA") Then
                MsgBox(ex.Message & vbCrLf & vbCrLf & "the server list ne répond pas. Réessayer en utilisant ""Recharger"" ou essayer plus tard", MsgBoxStyle.Critical)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads per-server extra details from a second page and turns each line with exactly four
    ''' fields into one srv_extra_info entry. Failures are swallowed by the empty catch, so the list
    ''' simply stays as it was.
    ''' </summary>
    Private Sub GetServerlistInfos()

        Try

            Dim server_list_url As String = "http://gamelist-host.example/servers_extra_info_for_browser.php"

            Dim objResponse1 As System.Net.WebResponse

            Dim objRequest As System.Net.WebRequest

            Dim sPageText As String = ""

            objRequest = System.Net.WebRequest.Create(server_list_url)

            objRequest.Timeout = 10000

            objResponse1 = objRequest.GetResponse()

            Using sr1 = New System.IO.StreamReader(objResponse1.GetResponseStream())

                sPageText = sr1.ReadToEnd

                sr1.Close()

            End Using

            ' Decoding comes first so that encoded characters in names are restored before any
            ' splitting; null characters are then dropped.
            sPageText = System.Net.WebUtility.HtmlDecode(sPageText)

            sPageText = sPageText.Replace(vbNullChar, "")

            sPageText = sPageText.Replace("<br />", vbCrLf)

            ' Single commas inside a field survive because only pairs become separators;
            ' Alpha,,chan1,,chan2,,site gives four fields, while a line with one pair more or
            ' fewer fails the length check below.
            sPageText = sPageText.Replace(",,", Chr(31)) 'units separator (not very convenient but)


            Dim masterlinesinfo() As String = sPageText.Split(vbCrLf)


            Dim i_row As Integer

            For i_row = 0 To masterlinesinfo.Length - 1

                ' Lines with no separator, such as blanks or other markup, are passed over.
                If InStr(masterlinesinfo(i_row), Chr(31)) <> 0 Then

                    Dim masterinfo() As String = masterlinesinfo(i_row).Split(Chr(31))

                    If masterinfo.Length = 4 Then

                        Dim elemnt_serv_extra As srv_extra_info

                        elemnt_serv_extra.server_name = masterinfo(0)
                        elemnt_serv_extra.comchannel1 = masterinfo(1)
                        elemnt_serv_extra.comchannel2 = masterinfo(2)
                        elemnt_serv_extra.web_site = masterinfo(3)


                        ' Entries are appended on each call, so the list grows if this runs more
                        ' than once.
                        list_servers_extra_info.Add(elemnt_serv_extra)

                    End If

                End If

            Next


            Dim view_i As Integer

            For view_i = 0 To list_servers_extra_info.Count - 1

                txtFormatted.AppendText(list_servers_extra_info(view_i).server_name & vbCrLf)
                txtFormatted.AppendText(list_servers_extra_info(view_i).comchannel1 & vbCrLf)
                txtFormatted.AppendText(list_servers_extra_info(view_i).comchannel2 & vbCrLf)
                txtFormatted.AppendText(list_servers_extra_info(view_i).web_site & vbCrLf)
                txtFormatted.AppendText(vbCrLf)

            Next


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The text is cut at each [end-conf], the first piece holding the marker is taken, the marker
    ''' is removed, and the rest is split on + into key:value items. For example,
    ''' aabrowiniconfig:browserversion:2+notify_new_version:1 sets current_aaobrow_version to 2 and
    ''' notify_new_version to 1.
    ''' </summary>
    Private Sub get_remote_vars_for_aabrow_behavior_from_html(htmlcode As String)

        'With the addition of those lines we can turn on and off some behaviors of the browsers without having to release a new version
        'of the browser in case something related to the browser would have to be changed

        Dim split_by_end_conf() As String = Split(htmlcode, "[end-conf]")

        '*AAOBROWINICONFIG:V0.0.0.0+force_outdated_browser_closure:1+notify_new_version:0+sturlup:xxxvideoxxx[end-conf]

        Dim i As Integer

        ' Stays 0 when no piece holds the marker, in which case the first piece is parsed instead;
        ' keys absent there leave their fields unchanged.
        Dim row_where_is_the_flag_aaobrowiniconfig As Integer

        For i = 0 To split_by_end_conf.Length - 1

            If InStr(split_by_end_conf(i), "aabrowiniconfig:") Then

                row_where_is_the_flag_aaobrowiniconfig = i

                Exit For

            End If

        Next


        ' Only the marker itself is removed, so any text before it in the same piece stays
        ' attached to the first item.
        Dim the_string_of_flag_aaobrowiniconfig As String = Replace(split_by_end_conf(row_where_is_the_flag_aaobrowiniconfig), "aabrowiniconfig:", "")
        Dim vars_extracted() As String = Split(the_string_of_flag_aaobrowiniconfig, "+")


        Dim j As Integer

        For j = 0 To vars_extracted.Length - 1


            ' Each item is tested against every key as a substring, and the value is whatever
            ' remains once the key is removed; an item matching no key is ignored.
            If InStr(vars_extracted(j), "browserversion:") Then

                current_aaobrow_version = Replace(vars_extracted(j), "browserversion:", "")

            End If

            If InStr(vars_extracted(j), "force_outdated_browser_closure:") Then

                force_outdated_browser_closure = Replace(vars_extracted(j), "force_outdated_browser_closure:", "")

            End If

            If InStr(vars_extracted(j), "notify_new_version:") Then

                notify_new_version = Replace(vars_extracted(j), "notify_new_version:", "")

            End If

            If InStr(vars_extracted(j), "sturlup:") Then

                url_to_browser_login = Replace(vars_extracted(j), "sturlup:", "")

            End If


        Next

    End Sub


    ''' <summary>
    ''' Prints each host name on a list page that passes the filter, without resolving it or adding
    ''' anything to list_IP_servers. No Timeout is set, so the WebRequest default applies.
    ''' </summary>
    Private Sub get_IPs_domains()

        Try

            Dim values As System.Text.RegularExpressions.MatchCollection

            Dim patron2 As String

            patron2 = "\b((?=[a-z0-9-]{1,63}\.)(xn--)?[a-z0-9]+(-[a-z0-9]+)*\.)+[a-z]{2,63}\b"

            Dim server_list_url As String = "http://gamelist-host.example/server_list_for_browser.phtml"

            Dim objResponse1 As System.Net.WebResponse

            Dim objRequest As System.Net.WebRequest

            Dim sPageText As String = ""

            objRequest = System.Net.WebRequest.Create(server_list_url)

            objResponse1 = objRequest.GetResponse()

            Using sr1 = New System.IO.StreamReader(objResponse1.GetResponseStream())

                sPageText = sr1.ReadToEnd

                sr1.Close()

            End Using

            values = System.Text.RegularExpressions.Regex.Matches(sPageText, patron2)

            Dim retorno2 As String = ""

            Dim valor2 As System.Text.RegularExpressions.Match

            For Each valor2 In values

                If Is_Valid_Domain_Name(valor2.ToString) = True Then

                    txtFormatted.AppendText(valor2.ToString & vbCrLf)

                End If

            Next

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Function Is_Valid_Domain_Name(Valor As String) As Boolean

        If Valor.Contains("www.") = True Then
            Return False
        End If

        If Valor.Contains(".dtd") = True Then
            Return False
        End If

        If Valor.Contains(".css") = True Then
            Return False
        End If

        If Valor.Contains(".png") = True Then
            Return False
        End If

        If Valor.Contains("document.") = True Then
            Return False
        End If


        If Valor.Contains("protonmail") = True Then
            Return False
        End If

        If Valor.Contains("location.") = True Then
            Return False
        End If

        If Valor.Contains("screen.") = True Then
            Return False
        End If

        If Valor.Contains("rentezo-place.") = True Then
            Return False
        End If

        If Valor.Contains("gamelist-host.") = True Then
            Return False
        End If


        If Valor.Contains(".gif") = True Then
            Return False
        End If

        If Valor.Contains(".jpg") = True Then
            Return False
        End If

        If Valor.Contains(".style") = True Then
            Return False
        End If

        If Valor.Contains("msg.") = True Then
            Return False
        End If

        If Valor.Contains("self.") = True Then
            Return False
        End If

        If Valor.Contains(".php") = True Then
            Return False
        End If

        If Valor.Contains(".ini") = True Then
            Return False
        End If

        If Valor.Contains("aa-285.") = True Then
            Return False
        End If

        If Valor.Contains("enjin.") = True Then
            Return False
        End If

        If Valor.Contains("oaasclan.") = True Then
            Return False
        End If

        If Valor.Contains("pm.me") = True Then
            Return False
        End If

        If Valor.Contains("gft-clan.de") = True Then
            Return False
        End If

        If Valor.Contains("frame.src") = True Then
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Resets the display and counters, makes sure an address list exists, then starts a new query
    ''' round; nothing in this method enables the button again.
    ''' </summary>
    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click

        LabelStatusAux.Text = ""

        LabelServerName.Text = ""

        LinkLabelMapDownload.Visible = False

        LinkLabelCommChannel_1.Visible = False
        LinkLabelCommChannel_2.Visible = False
        LinkLabelServerWebSite.Visible = False


        ' Later refreshes reuse the addresses from the first successful fetch. If the fetch threw,
        ' the user can see this message as well as the one from its catch.
        If list_IP_servers.Count = 0 Then

            GetServerIP_From_RentezoPlace()

            If list_IP_servers.Count = 0 Then

                If (Language = "ENG") Then
                    MsgBox("gamelist-host.example did not respond. try clicking on the ""Refresh button"" or try later", MsgBoxStyle.Critical)
                End If

                If (Language = "ESP") Then
                    MsgBox("gamelist-host.example no respondio. Intenta haciendo clic en el ""boton Refrescar"" o intenta más tarde", MsgBoxStyle.Critical)
                End If

                If (Language = "DUT") Then
                    MsgBox("gamelist-host.example reageerde niet. Probeer de ""knop vernieuwen"" of wacht even en probeer later", MsgBoxStyle.Critical)
                End If

                If (Language = "DEU") Then
                    MsgBox("gamelist-host.example reagierte nicht. Probier die ""Aktualisieren  Schaltfläche"" oder warte eine minute und versuche später", MsgBoxStyle.Critical)
                End If

                If (Language = "KOR") Then
                    MsgBox("gamelist-host.example가 응답없음 상태입니다. ""새로고침 버튼"" 을 누르거나 나중에 시도하십시오.", MsgBoxStyle.Critical)
                End If

                If (Language = "FRA") Then
                    MsgBox("gamelist-host.example ne répond pas. Réessayer en utilisant ""Recharger"" ou essayer plus tard", MsgBoxStyle.Critical)
                End If

            End If

        End If

        ' Clearing the per-round collections first keeps results from the previous round out of
        ' the new one.
        List_Vars_to_cal_ping.Clear()
        List_Ping_Cal.Clear()
        List_Server_Info.Clear()

        NumPlayersFound = 0

        If (Language = "ENG") Then

            LabelNumPlayers.Text = "Players: 0"
            LabelNumservers.Text = "Servers: 0"

        End If

        If (Language = "ESP") Then
            LabelNumPlayers.Text = "Jugadores: 0"
            LabelNumservers.Text = "Servidores: 0"
        End If

        If (Language = "DUT") Then
            LabelNumPlayers.Text = "Spelers: 0"
            LabelNumservers.Text = "Servers: 0"
        End If

        If (Language = "DEU") Then
            LabelNumPlayers.Text = "Spieler: 0"
            LabelNumservers.Text = "Servers: 0"
        End If

        If (Language = "KOR") Then
            LabelNumPlayers.Text = "플레이어: 0"
            LabelNumservers.Text = "서버: 0"
        End If

        If (Language = "FRA") Then
            LabelNumPlayers.Text = "Joueurs: 0"
            LabelNumservers.Text = "Serveurs: 0"
        End If

        ListViewServers.Items.Clear()
        ListViewPlayers.Items.Clear()

        ' Refresh repaints at once, so the zeroed counts and empty lists show before the requests
        ' are sent from this thread.
        LabelNumPlayers.Refresh()
        LabelNumservers.Refresh()

        ListViewServers.Refresh()
        ListViewPlayers.Refresh()

        Send_UDP_Request_To_server_list()

        ButtonRefresh.Enabled = False

        Timer1.Start()

    End Sub


    ''' <summary>
    ''' Sends one ICMP echo and returns its round-trip time in milliseconds. Send blocks until a
    ''' reply or its timeout, RoundtripTime is 0 when the status is not Success, and a failure such
    ''' as an unresolvable name throws to the caller. The return type is undeclared, so the value
    ''' comes back as Object.
    ''' </summary>
    Public Shared Function GetPingMs(ByRef hostNameOrAddress As String)

        Dim ping As System.Net.NetworkInformation.Ping

        ping = New System.Net.NetworkInformation.Ping()

        Dim ping_i As System.Net.NetworkInformation.PingReply

        ping_i = ping.Send(hostNameOrAddress)
        ' The reply holds its own values, so it is read after the Ping is disposed.
        ping.Dispose()

        Return ping_i.RoundtripTime

    End Function


    ''' <summary>
    ''' Each shutdown step sits in its own Try, so a failure in one cannot stop the later ones.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The flag is set before the socket is closed, so that the listener loop sees it and exits
        ' once its blocked receive fails.
        Me.glo_end_loop_udplistener = True

        Try

            Me.QR_UDP_Client.Close()

        Catch ex As Exception

        End Try

        Try

            Me.Newhilo.Abort()

        Catch ex As Exception

        End Try

        Try

            ' Output reading is stopped before the kill; if no process was started the call throws
            ' and is ignored.
            Me.server_process.CancelOutputRead()

        Catch ex As Exception

        End Try

        Try

            Me.server_process.Kill()

        Catch ex As Exception

        End Try

        Try

            ' Runs only when server_in_cmd is False and LaunchServerButtonHit is True; matching is
            ' by name, so every process called Server is ended.
            If Me.server_in_cmd = False Then

                If Me.LaunchServerButtonHit = True Then

                    Dim GSprocess As Process

                    For Each GSprocess In Process.GetProcessesByName("Server")
                        GSprocess.Kill()
                    Next


                End If

            End If

        Catch ex As Exception

        End Try


        ' Bounds are saved only in the Normal state, since a minimized or maximized location and
        ' size are not the restorable ones; otherwise the saved values stay unchanged.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.MainFormLocation = Me.Location
            My.Settings.MainFormSize = Me.Size
        End If

    End Sub


    ''' <summary>
    ''' Handled = False leaves the certificate decision to the browser's default handling.
    ''' </summary>
    Public Sub CertOverrideService_ValidityOverride(ByVal sender As Object, ByVal e As Gecko.Events.CertOverrideEventArgs)

        e.Handled = False

    End Sub


    ''' <summary>
    ''' NSS errors are likewise left to the browser's default handling.
    ''' </summary>
    Private Sub GeckoWebBrowser1_NSSError(ByVal sender As Object, ByVal e As Gecko.Events.GeckoNSSErrorEventArgs) Handles GeckoWebBrowser1.NSSError
        e.Handled = False
    End Sub

End Class
