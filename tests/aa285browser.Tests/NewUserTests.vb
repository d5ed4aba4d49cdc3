Imports System.IO

Public Class NewUserTests

    ''' <summary>
    ''' A valid form writes PlayerName.uao into the game folder, which is the current directory,
    ''' shows one success message and closes itself.
    ''' </summary>
    <Fact>
    Public Sub CreateUserWritesThePlayerFileAndCloses()
        Helpers.ResetState()
        Using form As New aa285browser.NewUser()
            form.Show()
            form.TextBoxName.Text = "Robert"
            form.TextBoxLastName.Text = "Smith"
            form.TextBoxPlayerName.Text = "Bob"
            form.TextBoxPassword.Text = "secret"
            form.TextBoxConfirmPassword.Text = "secret"
            form.TextBoxPassReminderPhrase.Text = "my dog"
            form.ButtonCreateUser.PerformClick()
            Assert.Equal({"successfully created user"}, Helpers.Messages)
            Assert.True(form.IsDisposed)
            Dim lines = File.ReadAllLines(Path.Combine(Helpers.GameFolder, "Bob.uao"))
            ' The first line is the creation time in en-US format and must be less than a minute
            ' old.
            Assert.True(Date.Now - Date.Parse(lines(0), New Globalization.CultureInfo("en-US")) < TimeSpan.FromMinutes(1))
            ' Then come the reminder phrase, first and last name, password, a score line with six
            ' zeros for the player, five placeholder map lines, the player name and a never-played
            ' marker.
            Assert.Equal({"my dog", "Robert", "Smith", "secret", "PlayerScore,Bob;0;0;0;0;0;0"}.Concat(Enumerable.Repeat("Maplist, emptymap,nodata", 5)).Concat({"Bob", "LastTimePlayed,notime"}), lines.Skip(1))
        End Using
    End Sub

    ''' <summary>
    ''' A mismatched confirmation stops before any file is written. A file that already exists is
    ''' neither overwritten nor closes the form.
    ''' </summary>
    <Fact>
    Public Sub CreateUserRefusesAMistypedPasswordAndAnExistingPlayer()
        Helpers.ResetState()
        Dim file As String = Path.Combine(Helpers.GameFolder, "Bob.uao")
        Using form As New aa285browser.NewUser()
            form.Show()
            form.TextBoxPlayerName.Text = "Bob"
            form.TextBoxPassword.Text = "secret"
            form.TextBoxConfirmPassword.Text = "secrte"
            form.ButtonCreateUser.PerformClick()
            Assert.Equal({"passwords do not match"}, Helpers.Messages)
            Assert.False(IO.File.Exists(file))
            IO.File.WriteAllText(file, "kept")
            form.TextBoxConfirmPassword.Text = "secret"
            form.ButtonCreateUser.PerformClick()
            Assert.Equal("user already exists", Helpers.Messages.Last())
            Assert.Equal("kept", IO.File.ReadAllText(file))
            Assert.False(form.IsDisposed)
        End Using
    End Sub

End Class
