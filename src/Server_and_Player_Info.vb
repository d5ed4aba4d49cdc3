''' <summary>
''' Parses one NUL-separated ASCII server query reply into the shared ServerInfo structure and the
''' PlayerInfo array, and returns how many player records it filled. The server values are read from
''' every second field starting at index 2, with index 1 stored as the ping timestamp. Player
''' records start at field 90 and take 10 fields each. Each call overwrites ServerInfo, while
''' PlayerInfo slots past the returned count keep values from earlier calls, so callers should read
''' only up to that count.
''' </summary>
Module Server_And_Player_Info

    Public ServerInfo As ServerInfoStr
    Public NumPlayers As Integer
    ''' <summary>
    ''' The upper bound 40 gives 41 slots, indices 0 to 40.
    ''' </summary>
    Public PlayerInfo(40) As PlayerInfoStr

    ' Server info
    Structure ServerInfoStr
        Dim Pingtimestamp_ID As String

        Dim hostname As String
        Dim gamename As String
        Dim gamever As String
        Dim hostport As String
        Dim mapname As String
        Dim gametype As String
        Dim numplayers As String
        Dim numteams As String
        Dim maxplayers As String
        Dim gamemode As String
        Dim password As String
        Dim tour As String
        Dim official As String
        Dim leased As String
        Dim nato As String
        Dim miles As String
        Dim cheats As String
        Dim minhonor As String
        Dim maxhonor As String
        Dim groups As String
        Dim current_round As String
        Dim mission_time As String
        Dim sv_punkbuster As String
        Dim tournament As String
        Dim explore_the_army As String
        Dim thirdparty As String
        Dim custom As String
        Dim AdminName As String
        Dim AdminEMail As String
        Dim requires_authorization As String
        Dim coop As String
        Dim average_honor As String
        Dim current_round_int As String
        Dim rounds_per_match As String
        Dim locale As String
        Dim operating_system As String
        Dim average_player_ping As String
        Dim mission_time_remaining As String

    End Structure

    Structure PlayerInfoStr
        Dim leader_ As String
        Dim goal_ As String
        Dim honor_ As String
        Dim player_ As String
        Dim ping_ As String
        Dim roe_ As String
        Dim kia_ As String
        Dim enemy_ As String
        Dim score_ As String
        Dim pbguid_ As String
    End Structure

    Function ProcessInfoReciveQR(ByVal BytesRecived() As Byte) As Integer

        Dim temp As String
        temp = System.Text.Encoding.ASCII.GetString(BytesRecived)
        Dim brokenString() As String
        ' Splitting on NUL makes each value its own array element, so field positions here are
        ' fixed offsets into the reply.
        brokenString = temp.Split(ChrW(&H00)) ' This selects break points

        ' A short reply is padded to 77 empty fields so every server index read below, up to 76,
        ' exists; missing values become empty strings rather than throwing.
        If brokenString.Length < 77 Then
            Dim receivedFields As Integer = brokenString.Length
            ReDim Preserve brokenString(76)
            For k As Integer = receivedFields To 76
                brokenString(k) = String.Empty
            Next
        End If

        ' Server Info
        ServerInfo.Pingtimestamp_ID = brokenString(1)
        ServerInfo.hostname = brokenString(2)
        ServerInfo.gamename = brokenString(4)
        ServerInfo.gamever = brokenString(6)
        ServerInfo.hostport = brokenString(8)
        ServerInfo.mapname = brokenString(10)
        ServerInfo.gametype = brokenString(12)
        ServerInfo.numplayers = brokenString(14)
        ServerInfo.numteams = brokenString(16)
        ServerInfo.maxplayers = brokenString(18)
        ServerInfo.gamemode = brokenString(20)
        ServerInfo.password = brokenString(22)
        ServerInfo.tour = brokenString(24)
        ServerInfo.official = brokenString(26)
        ServerInfo.leased = brokenString(28)
        ServerInfo.nato = brokenString(30)
        ServerInfo.miles = brokenString(32)
        ServerInfo.cheats = brokenString(34)
        ServerInfo.minhonor = brokenString(36)
        ServerInfo.maxhonor = brokenString(38)
        ServerInfo.groups = brokenString(40)
        ServerInfo.current_round = brokenString(42)
        ServerInfo.mission_time = brokenString(44)
        ServerInfo.sv_punkbuster = brokenString(46)
        ServerInfo.tournament = brokenString(48)
        ServerInfo.explore_the_army = brokenString(50)
        ServerInfo.thirdparty = brokenString(52)
        ServerInfo.custom = brokenString(54)
        ServerInfo.AdminName = brokenString(56)
        ServerInfo.AdminEMail = brokenString(58)
        ServerInfo.requires_authorization = brokenString(60)
        ServerInfo.coop = brokenString(62)
        ServerInfo.average_honor = brokenString(64)
        ServerInfo.current_round_int = brokenString(66)
        ServerInfo.rounds_per_match = brokenString(68)
        ServerInfo.locale = brokenString(70)
        ServerInfo.operating_system = brokenString(72)
        ServerInfo.average_player_ping = brokenString(74)
        ServerInfo.mission_time_remaining = brokenString(76)

        ' Player Info
        Dim NumPlayers As Integer = (brokenString.Length - 1 - 90) / 10

        ' The count above uses "/", which rounds to the nearest Integer, so it can overstate by
        ' one; e.g. 117 fields give (117-91)/10 = 2.6, rounded to 3, while whole 10-field records
        ' number (117-90)\10 = 2, and the smaller value is kept.
        Dim completePlayers As Integer = (brokenString.Length - 90) \ 10
        If NumPlayers > completePlayers Then
            NumPlayers = completePlayers
        End If
        ' Caps the count at the 41 array slots so the loop never indexes past PlayerInfo.
        If NumPlayers > PlayerInfo.Length Then
            NumPlayers = PlayerInfo.Length
        End If


        ' A reply with fewer than 91 fields gives a zero or negative count and fills no players.
        If NumPlayers > 0 Then
            For i = 0 To NumPlayers - 1

                ' Within each player's 10 fields the order is leader, goal, honor, player name,
                ' ping, roe, kia, enemy, score and pbguid.
                PlayerInfo(i).leader_ = brokenString(90 + (i * 10))
                PlayerInfo(i).goal_ = brokenString(91 + (10 * i))
                PlayerInfo(i).honor_ = brokenString(92 + (10 * i))
                PlayerInfo(i).player_ = brokenString(93 + (10 * i))
                PlayerInfo(i).ping_ = brokenString(94 + (10 * i))
                PlayerInfo(i).roe_ = brokenString(95 + (10 * i))
                PlayerInfo(i).kia_ = brokenString(96 + (10 * i))
                PlayerInfo(i).enemy_ = brokenString(97 + (10 * i))
                PlayerInfo(i).score_ = brokenString(98 + (10 * i))
                PlayerInfo(i).pbguid_ = brokenString(99 + (10 * i))
            Next
        End If

        ' The returned count is the number of PlayerInfo entries written by this call.
        ProcessInfoReciveQR = NumPlayers

    End Function

End Module
