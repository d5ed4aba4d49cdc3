''' <summary>
''' Creates a player account by checking the form's entries and then writing a fixed-layout text
''' record to "&lt;player name&gt;.uao" in the current directory. The record lines are, in order:
''' creation timestamp, password reminder phrase, first name, last name, password, a zeroed score
''' line, five placeholder map lines, the player name again, and a never-played marker.
''' </summary>
Public Class NewUser

    Private Sub ButtonCreateUser_Click(sender As Object, e As EventArgs) Handles ButtonCreateUser.Click
        ' A mistyped confirmation or a player that already has a file writes nothing.
        If TextBoxPassword.Text <> TextBoxConfirmPassword.Text Then
            MsgBox("passwords do not match")
            Exit Sub
        End If
        ' The name is used as the file name unchanged, so an existing file with that name blocks
        ' the account and nothing is overwritten.
        If IO.File.Exists(TextBoxPlayerName.Text + ".uao") Then
            MsgBox("user already exists")
            Exit Sub
        End If
        Dim I_D As Date = Date.Now
        ' A fixed en-US culture makes the timestamp text the same whatever the machine's regional
        ' settings are.
        Dim cultureInfo = New System.Globalization.CultureInfo("en-US")
        Dim timeStampText As String = I_D.ToString(cultureInfo)
        ' The True flag opens in append mode, but the existence check above means this always
        ' starts a new file.
        Dim writer2 As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(TextBoxPlayerName.Text + ".uao", True)

        writer2.WriteLine(timeStampText) ' I_D for user creation (id)
        writer2.WriteLine(TextBoxPassReminderPhrase.Text)
        writer2.WriteLine(TextBoxName.Text) ' first name
        writer2.WriteLine(TextBoxLastName.Text) ' second name
        writer2.WriteLine(TextBoxPassword.Text) ' user pass
        ' The score line is "PlayerScore," followed by the player name and six ";0" fields, e.g.
        ' "PlayerScore,bob;0;0;0;0;0;0".
        writer2.WriteLine("PlayerScore," + "" + TextBoxPlayerName.Text + ";0;0;0;0;0;0")
        writer2.WriteLine("Maplist, emptymap,nodata")
        writer2.WriteLine("Maplist, emptymap,nodata")
        writer2.WriteLine("Maplist, emptymap,nodata")
        writer2.WriteLine("Maplist, emptymap,nodata")
        writer2.WriteLine("Maplist, emptymap,nodata")
        writer2.WriteLine(TextBoxPlayerName.Text)
        writer2.WriteLine("LastTimePlayed,notime")
        ' Close flushes the buffered lines to disk before the form closes.
        writer2.Close()
        MsgBox("successfully created user")
        Me.Close()

    End Sub
End Class
