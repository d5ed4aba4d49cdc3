Imports System.IO
Imports System.Reflection

Public Class DownloadAndUpdateTests

    ''' <summary>
    ''' The tests take this file's appearance as the sign that the form launched a command, and read
    ''' its contents as that command's arguments.
    ''' </summary>
    Private Shared Function CmdLog() As String
        Return Path.Combine(Helpers.GameFolder, "cmd.log")
    End Function

    Private Shared Sub DownloadMap(ByVal form As aa285browser.Form1, ByVal hostname As String)
        Helpers.SelectServer(form, hostname)
        Helpers.CallPrivate(form, "LinkLabelMapDownload_LinkClicked", form, Nothing)
    End Sub

    ''' <summary>
    ''' Auto-download is turned on so that the map link asks to download the map, which the tests
    ''' answer through Helpers.Answers.
    ''' </summary>
    Private Shared Function LoadedForm() As aa285browser.Form1
        Dim form As New aa285browser.Form1()
        Assert.True(Helpers.ShowWithList(form))
        form.CheckBoxAutoDownloadMaps.Checked = True
        Return form
    End Function

    <Fact>
    Public Sub MapDownloadHandsTheOneLinkToCmd()
        Helpers.ResetState()
        Using service = StandIns.Start(), form = LoadedForm()
            ' The queued Yes answers the download prompt that the next call raises;
            ' Helpers.Messages keeps the prompt's text for the assertion below.
            Helpers.Answers.Enqueue(DialogResult.Yes)
            DownloadMap(form, "Mountain Pass COOP")
            Assert.Equal("Do you want to automatically download the Mountain Pass map?", Helpers.Messages.Single())
            ' Pump waits up to 5000 ms, because the command can appear after the click handler
            ' returns.
            Assert.True(Helpers.Pump(Function() File.Exists(CmdLog()), 5000))
            Dim line As String = File.ReadAllLines(CmdLog()).Single()
            Assert.StartsWith("/c echo *** AAO 2.8.5 MAP DOWNLOADER ***", line)
            ' The expected target is the game folder's Maps path plus the file name from the maps
            ' page link, and the URL is that link (aa285service/maps/Mountain_Pass.aao) on the
            ' maps host.
            Assert.EndsWith("aao_wget.exe -a map_download.log -v --show-progress -O " & Helpers.GameFolder & "\Maps\Mountain_Pass.aao http://maps-community.example/aa285service/maps/Mountain_Pass.aao", line)
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub MapDownloadBranches()
        Helpers.ResetState()
        Using service = StandIns.Start(), form = LoadedForm()
            ' With no server selected, the handler only reports that one must be chosen.
            Helpers.CallPrivate(form, "LinkLabelMapDownload_LinkClicked", form, Nothing)
            Assert.Equal("You need to select a server to download the map", Helpers.Messages.Last())

            ' Without a map MD5 the maps page is opened in the web browser, which Mono cannot do here.
            Assert.Throws(Of TargetInvocationException)(Sub() DownloadMap(form, "Bridge Crossing Public"))
            Assert.Equal("To download the map, a website will open in your browser", Helpers.Messages.Last())

            Helpers.Answers.Enqueue(DialogResult.Yes)
            ' For this server the form first warns that more than one map was found, then throws
            ' like the case above.
            Assert.Throws(Of TargetInvocationException)(Sub() DownloadMap(form, "Practice Range"))
            Assert.StartsWith("More than one map has been detected", Helpers.Messages.Last())

            service.Maps.RemoveAll(Function(m) m(1) = "Mountain_Pass.aao")
            Helpers.Answers.Enqueue(DialogResult.Yes)
            DownloadMap(form, "Mountain Pass COOP")
            Assert.StartsWith("Map not found for download", Helpers.Messages.Last())

            ' A maps page that cannot be reached is reported, and nothing is downloaded.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 9)
            Helpers.Messages.Clear()
            Helpers.Answers.Enqueue(DialogResult.Yes)
            DownloadMap(form, "Mountain Pass COOP")
            ' The two messages are the download prompt and the report of the failed fetch.
            Assert.Equal(2, Helpers.Messages.Count)

            File.Delete(Path.Combine(Helpers.GameFolder, "aao_wget.exe"))
            Helpers.Answers.Enqueue(DialogResult.Yes)
            DownloadMap(form, "Mountain Pass COOP")
            Assert.Equal("Action cannot be completed. aao_wget.exe is missing", Helpers.Messages.Last())
            ' Without aao_wget.exe the form stops at the check, so no command is launched and
            ' cmd.log never appears.
            Assert.False(File.Exists(CmdLog()))
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateNoticeOnlyForANewerVersion()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Helpers.Messages.Clear()
            ' The text has the config format that begins the server list page; Timer3_Tick then
            ' acts on the values it parsed. 1.6.0 brings no notice and 1.6.1 does.
            Helpers.CallPrivate(form, "get_remote_vars_for_aabrow_behavior_from_html", "aabrowiniconfig:browserversion:1.6.0+notify_new_version:1[end-conf]")
            Helpers.CallPrivate(form, "Timer3_Tick", form, EventArgs.Empty)
            Assert.Empty(Helpers.Messages)
            Helpers.CallPrivate(form, "get_remote_vars_for_aabrow_behavior_from_html", "aabrowiniconfig:browserversion:1.6.1+notify_new_version:1[end-conf]")
            Helpers.CallPrivate(form, "Timer3_Tick", form, EventArgs.Empty)
            Assert.Equal({"A new version (1.6.1) of the server browser has been detected"}, Helpers.Messages)

            ' An outdated browser is closed when the web service asks for it.
            Helpers.CallPrivate(form, "get_remote_vars_for_aabrow_behavior_from_html", "aabrowiniconfig:browserversion:1.6.1+force_outdated_browser_closure:1+notify_new_version:0[end-conf]")
            Helpers.CallPrivate(form, "Timer3_Tick", form, EventArgs.Empty)
            Assert.Contains(Helpers.Messages, Function(m) m.StartsWith("This version of the AA Browser is outdated and will stop working."))
            ' The form counts as closed once it is disposed or hidden within 3000 ms.
            Assert.True(Helpers.Pump(Function() form.IsDisposed OrElse Not form.Visible, 3000))
        End Using
        Using update As New aa285browser.Update_msgbox With {.AAbrow_ver = "1.6.1", .Language = "ENG"}
            update.Show()
            File.Delete(Path.Combine(Helpers.GameFolder, "7za.exe"))
            Helpers.CallPrivate(update, "ButtonYes_Click", update, EventArgs.Empty)
            Assert.Equal("Action cannot be completed. 7za.exe is missing", Helpers.Messages.Last())
            ' An empty placeholder passes the existence check, so the update command is launched
            ' and logged.
            File.WriteAllText(Path.Combine(Helpers.GameFolder, "7za.exe"), "")
            Helpers.CallPrivate(update, "ButtonYes_Click", update, EventArgs.Empty)
            Assert.True(Helpers.Pump(Function() File.Exists(CmdLog()), 5000))
            Assert.Contains("echo Downloading: Server Browser 1.6.1", File.ReadAllText(CmdLog()))
        End Using
    End Sub

End Class
