Public Class ParserTests

    Private Shared ReadOnly Server() As String = "Test Server|127.0.0.9|7778|1716|Bridge|24|30|0|1|0|1|none|none|none|none|Alpha:45:120;Bravo:30:80".Split("|"c)

    <Fact>
    Public Sub QueryReplyParserReadsServerFieldsAndPlayerRows()
        ' The reply is ASCII with fields separated by null characters, which the cut below relies
        ' on.
        Dim reply As String = GameListService.StandIn.QueryReply(Server, "0007")
        Dim players As Integer = aa285browser.Server_And_Player_Info.ProcessInfoReciveQR(Text.Encoding.ASCII.GetBytes(reply))
        Assert.Equal(2, players)
        Assert.Equal("Test Server", aa285browser.Server_And_Player_Info.ServerInfo.hostname)
        Assert.Equal("1716", aa285browser.Server_And_Player_Info.ServerInfo.hostport)
        Assert.Equal("1", aa285browser.Server_And_Player_Info.ServerInfo.password)
        Assert.Equal("Bravo", aa285browser.Server_And_Player_Info.PlayerInfo(1).player_)
        Assert.Equal("30", aa285browser.Server_And_Player_Info.PlayerInfo(1).honor_)
        Assert.Equal("80", aa285browser.Server_And_Player_Info.PlayerInfo(1).score_)

        ' A reply cut short of the player rows has no players and blank fields past its end.
        Dim cut As String = String.Join(ChrW(0), reply.Split(ChrW(0)).Take(20))
        ' With only the first 20 fields kept, max players still parses, later fields read as empty
        ' and the player count is below one.
        Assert.True(aa285browser.Server_And_Player_Info.ProcessInfoReciveQR(Text.Encoding.ASCII.GetBytes(cut)) < 1)
        Assert.Equal("24", aa285browser.Server_And_Player_Info.ServerInfo.maxplayers)
        Assert.Equal("", aa285browser.Server_And_Player_Info.ServerInfo.coop)
    End Sub

    <Fact>
    Public Sub RsaRoundTripsWithATwelveBitModulus()
        ' p = 61, q = 53: N = 3233 (12 bits), e = 17, d = 2753, so each block holds one character.
        Dim rsa As New aa285browser.RSA
        ' Each character is coded as one block and the blocks are joined by commas, so three
        ' characters give three blocks.
        Dim coded As String = rsa.RSAencode("Hi!", 17, 3233)
        Assert.Equal(3, coded.Split(","c).Length)
        Assert.Equal("Hi!", rsa.RSADecode(coded, 2753, 3233))
    End Sub

    <Fact>
    Public Sub RemoteSettingsSegmentIsReadByKey()
        Using form As New aa285browser.Form1()
            ' The values sit between the [end-conf] markers after aabrowiniconfig, as key:value
            ' pairs joined by +.
            Helpers.CallPrivate(form, "get_remote_vars_for_aabrow_behavior_from_html",
                "<p>list</p>[end-conf]aabrowiniconfig:browserversion:1.7.0+force_outdated_browser_closure:1+notify_new_version:1[end-conf]<br />127.0.0.3")
            Assert.Equal("1.7.0", Helpers.Field(form, "current_aaobrow_version"))
            Assert.Equal("1", Helpers.Field(form, "force_outdated_browser_closure"))
            Assert.Equal("1", Helpers.Field(form, "notify_new_version"))
        End Using
        Using form As New aa285browser.Form1()
            ' Without the marker the first segment is read, and keys it does not hold keep their values.
            Helpers.CallPrivate(form, "get_remote_vars_for_aabrow_behavior_from_html", "notify_new_version:1[end-conf]browserversion:9.9.9")
            Assert.Equal("1", Helpers.Field(form, "notify_new_version"))
            Assert.Equal("", Helpers.Field(form, "current_aaobrow_version"))
            Assert.Equal("0", Helpers.Field(form, "force_outdated_browser_closure"))
        End Using
    End Sub

    <Fact>
    Public Sub DomainNamesOfPagesAndFilesAreNotServers()
        Using form As New aa285browser.Form1()
            ' Only the practice host counts as a server; the www host, the list host and a file
            ' name are rejected.
            Assert.True(Helpers.CallPrivate(form, "Is_Valid_Domain_Name", "practice.gameservers.example"))
            Assert.False(Helpers.CallPrivate(form, "Is_Valid_Domain_Name", "www.gameservers.example"))
            Assert.False(Helpers.CallPrivate(form, "Is_Valid_Domain_Name", "gamelist-host.example"))
            Assert.False(Helpers.CallPrivate(form, "Is_Valid_Domain_Name", "style.css"))
        End Using
    End Sub

    <Fact>
    Public Sub ComparerOrdersNumbersAsNumbersAndTextAsText()
        Dim rows = {New ListViewItem({"a", "100", "12/16"}), New ListViewItem({"b", "X", "3/16"}), New ListViewItem({"c", "25", "0/8"})}
        Dim byPing As New aa285browser.ListViewItemComparer(1, SortOrder.Ascending)
        ' Column 1: 25 sorts before 100 as numbers would, and a number sorts before the text X.
        Assert.True(byPing.Compare(rows(2), rows(0)) < 0)
        Assert.True(byPing.Compare(rows(0), rows(1)) < 0)
        ' Column 2: 3/16 sorts before 12/16, which compared as text would come second, so the
        ' values are compared as numbers.
        Assert.True(New aa285browser.ListViewItemComparer(2, SortOrder.Ascending).Compare(rows(1), rows(0)) < 0)
        ' Descending reverses the order, so a compared with b gives a positive result.
        Assert.True(New aa285browser.ListViewItemComparer(0, SortOrder.Descending).Compare(rows(0), rows(1)) > 0)
        ' A row sorted before its cells are added counts the missing cell as empty.
        Assert.True(byPing.Compare(New ListViewItem("d"), rows(0)) < 0)
    End Sub

End Class
