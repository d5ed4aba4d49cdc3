Imports System.IO

''' <summary>
''' Row finds the first row whose fourth column (sub-item 3, the server name) matches. First throws
''' when nothing matches, so a missing server ends the test with an exception rather than a failed
''' assertion.
''' </summary>
Public Class ServerListTests

    Private Shared Function Row(ByVal form As aa285browser.Form1, ByVal hostname As String) As ListViewItem
        Return form.ListViewServers.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(3).Text = hostname)
    End Function

    <Fact>
    Public Sub StartListsEveryServerAndRefreshQueriesThemAgain()
        Helpers.ResetState()
        Using service = StandIns.Start(), form As New aa285browser.Form1()
            ' An anti-cheat value other than 0 or 1 is shown as it comes.
            service.Servers(1)(10) = "2"
            ' ShowWithList returns a Boolean that is asserted here, so a list that never fills
            ' fails at this point instead of at a later row lookup.
            Assert.True(Helpers.ShowWithList(form))
            ' The value written into field 10 of the second record comes back unchanged in column
            ' 9 of that server's row.
            Assert.Equal("2", Row(form, "Bridge Crossing Night").SubItems(9).Text)
            Assert.Contains("Practice Range", form.ListViewServers.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text))
            ' Four rows are counted, and the backup file below also has four lines with one
            ' address twice, so servers that share an address each get their own row.
            Assert.Equal("Servers: 4", form.LabelNumservers.Text)
            Assert.Equal("Players: 4", form.LabelNumPlayers.Text)
            ' Column 6 is read as integers so the pings are compared as numbers. The list must
            ' already be in ascending order after the first load.
            Dim pings = form.ListViewServers.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.SubItems(6).Text)).ToList()
            Assert.Equal(pings.OrderBy(Function(p) p), pings)
            Assert.Equal(Color.FromArgb(72, 254, 19), Row(form, "Bridge Crossing Public").SubItems(3).ForeColor)
            Assert.Equal(Color.FromArgb(251, 84, 43), Row(form, "Mountain Pass COOP").SubItems(3).ForeColor)
            Assert.Equal(0, Row(form, "Bridge Crossing Night").ImageIndex)
            ' On load the backup file is rewritten with one address per server, duplicates kept,
            ' in exactly this order.
            Assert.Equal({"127.0.0.3", "127.0.0.3", "127.0.0.4", "127.0.0.2"}, File.ReadAllLines(Path.Combine(Helpers.AppDataFolder, "srvlist.bkp")))

            ' Refresh disables its button at once. The wait ends only when four rows are back and
            ' the button text ends with the " s)" suffix.
            form.ButtonRefresh.PerformClick()
            Assert.False(form.ButtonRefresh.Enabled)
            Assert.True(Helpers.Pump(Function() form.ListViewServers.Items.Count = 4 AndAlso form.ButtonRefresh.Text.EndsWith(" s)"), 10000))

            ' The LAN scan's broadcast reaches the stand-ins' LAN server alone.
            form.RadioButtonLAN.Checked = True
            ' Switching to LAN replaces both the rows and the player count instead of adding to
            ' them, and switching back brings the four Internet rows back.
            Assert.True(Helpers.Pump(Function() form.ListViewServers.Items.Count = 1, 10000))
            Assert.Equal("LAN Practice", form.ListViewServers.Items(0).SubItems(3).Text)
            Assert.Equal("Players: 2", form.LabelNumPlayers.Text)
            form.RadioButtonInternet.Checked = True
            Assert.True(Helpers.Pump(Function() form.ListViewServers.Items.Count = 4, 10000))
            ' No message boxes were recorded during any of the steps above.
            Assert.Empty(Helpers.Messages)
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheWebServiceTheBackupListIsQueried()
        Helpers.ResetState()
        Directory.CreateDirectory(Helpers.AppDataFolder)
        File.WriteAllLines(Path.Combine(Helpers.AppDataFolder, "srvlist.bkp"), {"127.0.0.3", "127.0.0.3", "127.0.0.4", "127.0.0.2"})
        ' With the web service off, start-up falls back to the backup file written just above and
        ' reports this in a message.
        Using service = StandIns.Start(withWeb:=False), form As New aa285browser.Form1()
            Assert.True(Helpers.ShowWithList(form))
            Assert.Contains("The list of servers could not be obtained. The backup list will be loaded", Helpers.Messages)
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAServerShowsItsPlayersAndDetails()
        Helpers.ResetState()
        Using service = StandIns.Start(), form As New aa285browser.Form1()
            Assert.True(Helpers.ShowWithList(form))
            ' Selecting a server fills the player list and the detail labels. For this server only
            ' the first communication link is visible.
            Helpers.SelectServer(form, "Bridge Crossing Public")
            Assert.Equal({"Alpha", "Bravo"}, form.ListViewPlayers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal("120", form.ListViewPlayers.Items(0).SubItems(2).Text)
            Assert.Equal("Bridge Crossing Public", form.LabelServerName.Text)
            Assert.Equal("Bridge", form.LinkLabelMapDownload.Text)
            Assert.True(form.LinkLabelCommChannel_1.Visible)
            Assert.Equal("ts3.bridge.example", form.LinkLabelCommChannel_1.Text)
            Assert.False(form.LinkLabelCommChannel_2.Visible)
            Assert.Equal("http://bridge.example/", form.LinkLabelServerWebSite.Text)
            Assert.Equal("[PB] ", form.LabelStatusAux.Text)

            ' The second server has no players, and the visible link moves to the second label, so
            ' each selection replaces what the previous one showed.
            Helpers.SelectServer(form, "Mountain Pass COOP")
            Assert.Empty(form.ListViewPlayers.Items)
            Assert.Equal(" [Map Identifier] [map_id_tool]", form.LabelStatusAux.Text)
            Assert.False(form.LinkLabelCommChannel_1.Visible)
            Assert.Equal("discord.example/mp", form.LinkLabelCommChannel_2.Text)

            ' A click that leaves no row selected clears the password box.
            form.TextBoxGamePassword.Text = "pw"
            For Each item As ListViewItem In form.ListViewServers.Items
                item.Selected = False
            Next
            ' Clearing Selected does not raise Click, so the private handler is called directly by
            ' name.
            Helpers.CallPrivate(form, "ListViewServers_Click", form.ListViewServers, EventArgs.Empty)
            Assert.Equal("", form.TextBoxGamePassword.Text)

            ' After a server that does not answer, the next query times its own reply alone.
            service.Dispose()
            ' With the services disposed, the query gets no answer and the player list comes back
            ' empty.
            Helpers.SelectServer(form, "Bridge Crossing Public")
            Assert.Empty(form.ListViewPlayers.Items)
            Using again = StandIns.Start()
                Helpers.SelectServer(form, "Bridge Crossing Public")
                Assert.Equal({"Alpha", "Bravo"}, form.ListViewPlayers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                ' A ping under 1000 shows that the wait for the unanswered query is not added to
                ' this reply's time.
                Assert.True(CInt(Row(form, "Bridge Crossing Public").SubItems(6).Text) < 1000)
            End Using
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnHeaderClickSortsAndTogglesTheMarker()
        Helpers.ResetState()
        Using service = StandIns.Start(), form As New aa285browser.Form1()
            Assert.True(Helpers.ShowWithList(form))
            ' This is a function rather than a list, so each call re-reads the order after a sort.
            Dim names = Function() form.ListViewServers.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToList()
            ' Sorting uses the current culture. The first click on a column sorts ascending and
            ' puts "> " before its header text.
            Helpers.CallPrivate(form, "ListViewServers_ColumnClick", form.ListViewServers, New ColumnClickEventArgs(3))
            Assert.Equal("> Server Name", form.ColumnHeader2.Text)
            Assert.Equal(names().OrderBy(Function(n) n, StringComparer.CurrentCulture), names())
            ' A second click on the same column reverses the order and changes the marker to "< ".
            Helpers.CallPrivate(form, "ListViewServers_ColumnClick", form.ListViewServers, New ColumnClickEventArgs(3))
            Assert.Equal("< Server Name", form.ColumnHeader2.Text)
            Assert.Equal(names().OrderByDescending(Function(n) n, StringComparer.CurrentCulture), names())
            ' Clicking another column removes the marker from the old header and starts the new
            ' column ascending.
            Helpers.CallPrivate(form, "ListViewServers_ColumnClick", form.ListViewServers, New ColumnClickEventArgs(4))
            Assert.Equal("Server Name", form.ColumnHeader2.Text)
            Assert.Equal("> Map", form.ColumnHeader3.Text)
            Helpers.CloseForm(form)
        End Using
    End Sub

End Class
