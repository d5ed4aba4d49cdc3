''' <summary>
''' Tests that the theme box, the map auto-download box and the language choice each store their
''' value, read back through Helpers.GetValue, as soon as they change. A second Form1 built
''' afterwards starts from the stored value. The visible effects are checked too: back colours, link
''' colours and grid lines for the theme, and tab, button and message texts for the language. A
''' WaitForm opened after the last choice is checked as well.
''' </summary>
Public Class ThemeAndLanguageTests

    <Fact>
    Public Sub ThemeBoxRepaintsAndIsKept()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            ' On a first start the dark theme is on, with a 30,30,30 form background.
            Assert.Equal(Color.FromArgb(30, 30, 30), form.BackColor)
            form.CheckBoxTheme.Checked = False
            Assert.Equal("False", Helpers.GetValue("DarkTheme"))
            ' Unchecking the box restores the default back colour and turns the list grid lines
            ' on.
            Assert.Equal(Control.DefaultBackColor, form.BackColor)
            Assert.True(form.ListViewServers.GridLines)
            Assert.Equal(Color.FromArgb(47, 114, 192), form.LinkLabelVanokeSite.LinkColor)
            Helpers.CloseForm(form)
        End Using
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            ' The second form reads the stored False, so it opens with the light theme.
            Assert.False(form.CheckBoxTheme.Checked)
            Assert.Equal(Control.DefaultBackColor, form.TabPage1.BackColor)
            form.CheckBoxTheme.Checked = True
            Assert.Equal("True", Helpers.GetValue("DarkTheme"))
            ' In the dark theme, tab pages use 51,51,51, a different shade from the form's
            ' 30,30,30.
            Assert.Equal(Color.FromArgb(51, 51, 51), form.TabPage1.BackColor)
            Assert.Equal(Color.FromArgb(72, 254, 19), form.LinkLabelVanokeSite.LinkColor)
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub AutoDownloadBoxIsKept()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.False(form.CheckBoxAutoDownloadMaps.Checked)
            form.CheckBoxAutoDownloadMaps.Checked = True
            Assert.Equal("True", Helpers.GetValue("AutoMapDownload"))
            Helpers.CloseForm(form)
        End Using
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.True(form.CheckBoxAutoDownloadMaps.Checked)
            form.CheckBoxAutoDownloadMaps.Checked = False
            Assert.Equal("False", Helpers.GetValue("AutoMapDownload"))
            Helpers.CloseForm(form)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageChoiceChangesTextsAndIsKept()
        Helpers.ResetState()
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            ' The texts change as soon as the item is selected, with no restart needed.
            form.ComboBoxChooseLanguage.SelectedItem = "FRA"
            Assert.Equal("Liste des serveurs", form.TabPage2.Text)
            form.ComboBoxChooseLanguage.SelectedItem = "ESP"
            Assert.Equal("ESP", Helpers.GetValue("Language"))
            Assert.Equal("Explorador", form.TabPage2.Text)
            Assert.Equal("Unirse servidor", form.ButtonJoinServer.Text)
            Helpers.CloseForm(form)
        End Using
        Using form As New aa285browser.Form1()
            Helpers.ShowForm(form)
            Assert.Equal("ESP", form.ComboBoxChooseLanguage.Text)
            Assert.Equal("Explorador", form.TabPage2.Text)
            ' Messages is cleared first so the assertion sees only the message from clicking join
            ' with no server selected.
            Helpers.Messages.Clear()
            Helpers.Click(form, "ButtonJoinServer_Click")
            Assert.Equal({"Necesitas seleccionar un servidor de la lista"}, Helpers.Messages)
            Helpers.CloseForm(form)
        End Using
        ' The wait form is built after ESP was stored, and it shows its text in Spanish.
        Using wait As New aa285browser.WaitForm()
            wait.Show()
            Assert.Equal("Por Favor Espere...", wait.Label1.Text)
        End Using
    End Sub

End Class
