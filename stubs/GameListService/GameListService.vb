' Stand-in for what the browser reaches over the network and cannot reach here: the server-list web
' service (gamelist-host.example), the maps web site (maps-community.example) and the game servers
' (a game's server: only the query reply the browser reads). The web pages are served on a loopback
' port that the browser reaches through http_proxy; each game server answers on its own loopback
' address and query port, and a LAN server (address 0.0.0.0) on every address, where the LAN scan's
' broadcast reaches it. The data comes from servers.txt, maps.txt and settings.txt beside it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class StandIn
    Implements IDisposable

    Public ReadOnly Settings As New Dictionary(Of String, String)
    Public ReadOnly Servers As List(Of String())
    Public ReadOnly Maps As List(Of String())
    Public ReadOnly WebPort As Integer
    Private ReadOnly web As TcpListener
    Private ReadOnly responders As New List(Of UdpClient)

    Private Shared ReadOnly ServerKeys() As String = {"hostname", "gamename", "gamever", "hostport", "mapname", "gametype",
        "numplayers", "numteams", "maxplayers", "gamemode", "password", "tour", "official", "leased", "nato", "miles", "cheats",
        "minhonor", "maxhonor", "groups", "current_round", "mission_time", "sv_punkbuster", "tournament", "explore_the_army",
        "thirdparty", "custom", "AdminName", "AdminEMail", "requires_authorization", "coop", "average_honor", "current_round_int",
        "rounds_per_match", "locale", "operating_system", "average_player_ping", "mission_time_remaining"}
    Private Shared ReadOnly PlayerKeys() As String = {"leader_", "goal_", "honor_", "player_", "ping_", "roe_", "kia_", "enemy_", "score_", "pbguid_"}

    ''' <summary>Starts the web pages on webPort (0 picks a free port) and one responder per game server.</summary>
    Public Sub New(ByVal folder As String, ByVal webPort As Integer, Optional ByVal withWeb As Boolean = True)
        Servers = ReadData(Path.Combine(folder, "servers.txt"))
        Maps = ReadData(Path.Combine(folder, "maps.txt"))
        For Each pair In ReadData(Path.Combine(folder, "settings.txt"), "="c)
            Settings(pair(0)) = pair(1)
        Next
        If withWeb Then
            web = New TcpListener(IPAddress.Loopback, webPort)
            web.Start()
            Me.WebPort = CType(web.LocalEndpoint, IPEndPoint).Port
            StartThread(AddressOf ServeWeb)
        End If
        For Each server In Servers
            Dim address As IPAddress = Nothing
            If Not IPAddress.TryParse(server(1), address) Then
                address = Dns.GetHostEntry(server(1)).AddressList.First(Function(a) a.AddressFamily = AddressFamily.InterNetwork)
            End If
            Dim responder As New UdpClient(New IPEndPoint(address, CInt(server(2))))
            responders.Add(responder)
            Dim answered() As String = server
            StartThread(Sub() Answer(responder, answered))
        Next
    End Sub

    Private Shared Function ReadData(ByVal file As String, Optional ByVal separator As Char = "|"c) As List(Of String())
        Return IO.File.ReadAllLines(file).Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("#")).Select(Function(l) l.Split(separator)).ToList()
    End Function

    Private Shared Sub StartThread(ByVal work As ThreadStart)
        Dim worker As New Thread(work)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Sub ServeWeb()
        Try
            Do
                Using client As TcpClient = web.AcceptTcpClient()
                    Try
                        Dim stream As NetworkStream = client.GetStream()
                        Dim reader As New StreamReader(stream, Encoding.ASCII)
                        Dim target As String = reader.ReadLine().Split(" "c)(1)
                        Dim host As String = ""
                        Dim header As String = reader.ReadLine()
                        Do While header <> ""
                            If header.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = header.Substring(5).Trim()
                            header = reader.ReadLine()
                        Loop
                        Dim url As New Uri(If(target.StartsWith("/"), "http://" & host & target, target))
                        Dim body As String = Page(url)
                        Dim content() As Byte = Encoding.UTF8.GetBytes(If(body, "not found"))
                        Dim head() As Byte = Encoding.ASCII.GetBytes(If(body Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                            "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                        stream.Write(head, 0, head.Length)
                        stream.Write(content, 0, content.Length)
                    Catch ex As Exception
                        ' A failed request (a client that drops early, an empty request line) ends its connection alone.
                    End Try
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    ''' <summary>The page for an address, or Nothing where the stand-in serves none.</summary>
    Public Function Page(ByVal url As Uri) As String
        ' A LAN-only server (address 0.0.0.0) answers the LAN scan alone: the web pages leave it out.
        Dim internet = Servers.Where(Function(s) s(1) <> IPAddress.Any.ToString())
        Select Case url.Host & url.AbsolutePath
            Case "gamelist-host.example/server_list_for_browser.php"
                Return "aabrowiniconfig:browserversion:" & Settings("browserversion") &
                    "+force_outdated_browser_closure:" & Settings("force_outdated_browser_closure") &
                    "+notify_new_version:" & Settings("notify_new_version") & "[end-conf]" & vbLf &
                    String.Concat(internet.Select(Function(s) "<br />" & s(1) & vbLf))
            Case "gamelist-host.example/servers_extra_info_for_browser.php"
                Return String.Join("<br />", internet.Select(Function(s) s(0) & ",," & s(12) & ",," & s(13) & ",," & s(14)))
            Case "maps-community.example/maps_downloads_page_browser.php"
                Dim query As New Dictionary(Of String, String)
                For Each part In url.Query.TrimStart("?"c).Split("&"c).Where(Function(p) p.Contains("="))
                    query(part.Substring(0, part.IndexOf("="))) = Uri.UnescapeDataString(part.Substring(part.IndexOf("=") + 1))
                Next
                Dim found = Maps.Where(Function(m) m(2) = query("md5") AndAlso (query("map_file_name") = "" OrElse m(1) = query("map_file_name")))
                Return "<table>" & String.Concat(found.Select(Function(m) "<tr><td><a href='aa285service/maps/" & m(1) & "'>" & m(0) & "</a></td></tr>")) & "</table>"
        End Select
        Return Nothing
    End Function

    Private Sub Answer(ByVal responder As UdpClient, ByVal server() As String)
        Try
            Do
                Dim sender As New IPEndPoint(IPAddress.Any, 0)
                Dim query() As Byte = responder.Receive(sender)
                If query.Length >= 7 AndAlso query(0) = &HFE AndAlso query(1) = &HFD Then
                    Dim reply() As Byte = Encoding.ASCII.GetBytes(QueryReply(server, Encoding.ASCII.GetString(query, 3, 4)))
                    Dim target As IPEndPoint = sender
                    StartThread(Sub()
                                    Thread.Sleep(CInt(server(6)))
                                    Try
                                        responder.Send(reply, reply.Length, target)
                                    Catch ex As Exception
                                    End Try
                                End Sub)
                End If
            Loop
        Catch ex As Exception
            ' The responder was closed.
        End Try
    End Sub

    ''' <summary>
    ''' A NUL byte, the echoed ID, then NUL-separated keys and values (values at fields 2 to 76),
    ''' the player header up to field 89, ten fields a player from field 90 and one closing field.
    ''' </summary>
    Public Shared Function QueryReply(ByVal server() As String, ByVal id As String) As String
        Dim players() As String = server(15).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim values As New Dictionary(Of String, String) From {
            {"hostname", server(0)}, {"gamename", "armygame"}, {"gamever", "2.8.5"}, {"hostport", server(3)},
            {"mapname", server(4)}, {"numplayers", players.Length.ToString()}, {"numteams", "2"}, {"maxplayers", server(5)},
            {"password", server(8)}, {"cheats", server(9)}, {"sv_punkbuster", server(10)}, {"coop", server(7)},
            {"AdminEMail", If(server(11) = "none", "", "infogame=" & server(11))}}
        Dim fields As New List(Of String) From {"", id & "hostname", values("hostname")}
        For Each key In ServerKeys.Skip(1)
            fields.Add(key)
            fields.Add(If(values.ContainsKey(key), values(key), "0"))
        Next
        fields.AddRange({"", ""})
        fields.AddRange(PlayerKeys)
        fields.Add("")
        For Each player In players
            Dim p() As String = player.Split(":"c)
            fields.AddRange({"0", "0", p(1), p(0), server(6), "0", "0", "0", p(2), ""})
        Next
        fields.Add("")
        Return String.Join(ChrW(0), fields)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If web IsNot Nothing Then web.Stop()
        For Each responder In responders
            responder.Close()
        Next
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Using service As New StandIn(AppDomain.CurrentDomain.BaseDirectory, If(args.Length > 0, CInt(args(0)), 8077))
            Console.WriteLine("Stand-in web service on 127.0.0.1:" & service.WebPort & " (set http_proxy to it) and " & service.Servers.Count & " game servers")
            Thread.Sleep(Timeout.Infinite)
        End Using
    End Sub

End Class
