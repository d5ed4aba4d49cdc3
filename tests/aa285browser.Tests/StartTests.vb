''' <summary>
''' Tests start-up with no settings left from an earlier run. After Helpers.ResetState, a new Form1
''' stores version 1.6.0, language ENG and UDP port 60688, and shows these in its controls and
''' title. A favorites.lst written beforehand still loads, so the first-start clean-up keeps that
''' file. A second test selects the third tab and checks that the events and shout-box buttons send
''' the embedded browser to their own pages.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartLoadsDefaults()
        Helpers.ResetState()
        ' The first start's clean-up of old settings leaves the rest of the user's application data alone.
        IO.Directory.CreateDirectory(Helpers.AppDataFolder)
        IO.File.WriteAllLines(IO.Path.Combine(Helpers.AppDataFolder, "favorites.lst"), {"127.0.0.9<-;->7777<-;->Kept"})
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.Equal("1.6.0", Helpers.GetValue("ver"))
            Assert.Equal("Kept", form.ListView_Servers_Favorites.Items(0).SubItems(2).Text)
            Assert.Equal("ENG", Helpers.GetValue("Language"))
            Assert.Equal("60688", Helpers.GetValue("UDP_Port"))
            Assert.Equal("60688", form.TextBox_UDP_Port.Text)
            Assert.Equal("ENG", form.ComboBoxChooseLanguage.Text)
            Assert.StartsWith("AA BROWSER v1.6.0", form.Text)
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub ShoutBoxAndEventsButtonsNavigate()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            form.TabControl1.SelectedTab = form.TabPage3
            form.ButtonEvents.PerformClick()
            Assert.Equal("http://community-hub.example/SB_events.php", form.GeckoWebBrowser1.Text)
            form.ButtonShoutBox.PerformClick()
            Assert.Equal("https://group-shoutbox.example", form.GeckoWebBrowser1.Text)
            Helpers.CloseForm(form)
        End Using
    End Sub

End Class
