Imports System.ComponentModel
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the edit boxes from the focused row, reading the columns in saved order: IP, port,
    ''' name, game password, player-admin password. The two boxes ending in 2 are emptied first, so
    ''' a row whose password column holds the single-space marker leaves them empty instead of
    ''' keeping the previous row's value. The handler reads FocusedItem, so it assumes a row has
    ''' focus.
    ''' </summary>
    Private Sub ListView_Servers_Favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Servers_Favorites.Click
        TextBoxGamePassword2.Text = ""
        TextBoxPlayerAdminPassword2.Text = ""
        TextBoxIP_addrEdit.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(0).Text
        TextBoxPortEdit.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(1).Text
        TextBoxServerNameEdit.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(2).Text
        ' A single space marks "no password", the same value ButtonSaveEdit writes for an empty
        ' box and the add handlers write for new rows.
        If ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(3).Text = " " Then
            TextBoxGamePassEdit.Text = ""
        Else
            TextBoxGamePassEdit.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(3).Text
            TextBoxGamePassword2.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(3).Text
        End If
        If ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(4).Text = " " Then
            TextBoxPlayerAdminPassEdit.Text = ""
        Else
            TextBoxPlayerAdminPassEdit.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(4).Text
            TextBoxPlayerAdminPassword2.Text = ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(4).Text
        End If
    End Sub

    ''' <summary>
    ''' Writes the edit boxes into the focused favourite, then rebuilds favorites.lst from the whole
    ''' list view, as the add and delete handlers do. The selection count is checked, but the row
    ''' that changes is FocusedItem, not necessarily a selected one.
    ''' </summary>
    Private Sub ButtonSaveEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveEdit.Click
        If ListView_Servers_Favorites.SelectedItems.Count > 0 Then
            Dim all_fields_filled As Boolean = True
            If TextBoxIP_addrEdit.Text = "" Then       'first lets check if the textbox are empty then exit
                all_fields_filled = False       '<---form is not complety field,better forget this update
            End If
            If TextBoxPortEdit.Text = "" Then
                all_fields_filled = False
            End If
            If TextBoxServerNameEdit.Text = "" Then
                all_fields_filled = False
            End If
            ' IP, port and name must all be non-empty, while the passwords may be blank. If any
            ' check fails, neither the list nor the file changes.
            If all_fields_filled = False Then
                MsgBox("Empty fields. Check the server name, ip address and port.", MsgBoxStyle.Critical) 'throw msm to user
            Else
                ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(0).Text = TextBoxIP_addrEdit.Text    'copy the new data to the ListView_favorites
                ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(1).Text = TextBoxPortEdit.Text
                ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(2).Text = TextBoxServerNameEdit.Text
                ' An empty password box is stored as one space, so columns 3 and 4 never hold
                ' empty text. The click handler turns that space back into an empty box.
                If TextBoxGamePassEdit.Text = "" Then
                    ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(3).Text = " "
                Else
                    ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(3).Text = TextBoxGamePassEdit.Text
                End If
                If TextBoxPlayerAdminPassEdit.Text = "" Then
                    ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(4).Text = " "
                Else
                    ListView_Servers_Favorites.Items(ListView_Servers_Favorites.FocusedItem.Index).SubItems(4).Text = TextBoxPlayerAdminPassEdit.Text
                End If

                ' This is the same folder the add handlers use: aabrw under the roaming AppData
                ' folder.
                Dim folderp As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
                folderp = folderp + "\aabrw"
                If Not System.IO.Directory.Exists(folderp) Then
                    System.IO.Directory.CreateDirectory(folderp)
                End If

                Try 'deletes the server list to save a new one ones the server is updated
                    If File.Exists(folderp & "\favorites.lst") Then
                        My.Computer.FileSystem.DeleteFile(folderp & "\favorites.lst")
                    End If

                Catch ex As Exception


                End Try

                Dim text_file As System.IO.StreamWriter
                ' The file opens in append mode like the other savers. If the delete above failed
                ' without notice, the full list is appended after the old lines.
                text_file = My.Computer.FileSystem.OpenTextFileWriter(folderp & "\favorites.lst", True)

                For t As Integer = 0 To ListView_Servers_Favorites.Items.Count - 1 'all the elements
                    ' The line uses the same five-field "<-;->" layout as the other save loops, so
                    ' passwords typed here are saved with the row.
                    text_file.WriteLine(ListView_Servers_Favorites.Items(t).Text & "<-;->" & ListView_Servers_Favorites.Items(t).SubItems(1).Text & "<-;->" & _
                    ListView_Servers_Favorites.Items(t).SubItems(2).Text & "<-;->" & ListView_Servers_Favorites.Items(t).SubItems(3).Text & "<-;->" & ListView_Servers_Favorites.Items(t).SubItems(4).Text)    'writes the elements to the archive
                Next t
                text_file.Close()  'close the archive

                'deleting data and clear index form favorites data
                TextBoxIP_addrEdit.Text = ""
                TextBoxPortEdit.Text = ""
                TextBoxServerNameEdit.Text = ""
                TextBoxGamePassEdit.Text = ""
                TextBoxPlayerAdminPassEdit.Text = ""
                ' Unchecking hides the edit group box through CheckBoxEditServer_CheckedChanged
                ' when the list has items. Clearing the selection means the next save needs a new
                ' selection.
                CheckBoxEditServer.Checked = False
                ListView_Servers_Favorites.SelectedItems.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves keyboard focus to the favourites list when the pointer rests on the save button, so
    ''' the list's FocusedItem is current when the save runs. Moving focus off an edit box also
    ''' raises its Validating handler, so the IP and port checks run before the click.
    ''' </summary>
    Private Sub ButtonSaveEdit_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveEdit.MouseHover
        ListView_Servers_Favorites.Focus()
    End Sub

    ''' <summary>
    ''' The check runs only while a favourite is selected. TryParse accepts IPv4 and IPv6 text;
    ''' anything else, such as "myhost", is replaced with 127.0.0.1. e.Cancel is never set, so focus
    ''' is not held in the box, and the red colour returns to white as soon as the message closes.
    ''' </summary>
    Private Sub TextBoxIP_addrEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxIP_addrEdit.Validating

        If ListView_Servers_Favorites.SelectedItems.Count > 0 Then
            Dim strIP As String = TextBoxIP_addrEdit.Text
            Dim objIP As System.Net.IPAddress = Nothing
            If Not Net.IPAddress.TryParse(strIP, objIP) Then
                TextBoxIP_addrEdit.BackColor = Color.Red
                MsgBox("""IP server"" Is not Valid , Enter Again", MsgBoxStyle.Critical)
                TextBoxIP_addrEdit.Text = "127.0.0.1"
                TextBoxIP_addrEdit.BackColor = Color.White
                TextBoxIP_addrEdit.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the IP check, this one runs whether or not a row is selected. IsNumeric accepts any
    ''' number text, so "1.5" or "-3" pass, while "abc" or an empty box is replaced by 1716.
    ''' </summary>
    Private Sub TextBoxPortEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxPortEdit.Validating

        If IsNumeric(TextBoxPortEdit.Text) = False Then
            TextBoxPortEdit.BackColor = Color.Red
            MsgBox("""Port"" Should Be Numeric Only , Enter Again", MsgBoxStyle.Critical)
            TextBoxPortEdit.Text = "1716"
            TextBoxPortEdit.BackColor = Color.White
            TextBoxPortEdit.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With an empty favourites list the checkbox still toggles, but the edit group box keeps its
    ''' current visibility.
    ''' </summary>
    Private Sub CheckBoxEditServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditServer.CheckedChanged
        If ListView_Servers_Favorites.Items.Count < 1 Then
            Exit Sub
        End If
        If CheckBoxEditServer.Checked = True Then
            GroupBoxEditServer.Visible = True
            GroupBoxEditServer.Refresh()
        Else
            GroupBoxEditServer.Visible = False
            GroupBoxEditServer.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The combo box is emptied before loadComboboxMaps fills it.
    ''' </summary>
    Private Sub ButtonUpdateMapList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdateMapList.Click
        ComboBoxMaps.Items.Clear()
        loadComboboxMaps()
    End Sub

    ''' <summary>
    ''' Sends data as a form-encoded body to url with the given verb and returns the whole response
    ''' as text, or the string "Web_request_ERROR" after any exception. Callers check for that
    ''' string, for "user_error" and "uscod_error", and for "mdc:" anywhere in the reply. The
    ''' function declares no return type, so it returns an Object holding a String.
    ''' </summary>
    Function PHP(ByVal url As String, ByVal method As String, ByVal data As String)
        Try
            Dim httpRequestt As System.Net.WebRequest = System.Net.WebRequest.Create(url)     ' create a new request

            httpRequestt.Method = method                                                          ''POST OR GET DIFINID ON DATA
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(data)             'encoding
            httpRequestt.ContentType = "application/x-www-form-urlencoded"                   'sets the header
            ' ContentLength is the UTF-8 byte count, not the character count. For example, "a=é"
            ' is three characters but four bytes.
            httpRequestt.ContentLength = byteArray.Length                       'Sets the size of the content
            Dim newStream As IO.Stream = httpRequestt.GetRequestStream()        'stream to sends the request and recives the response
            newStream.Write(byteArray, 0, byteArray.Length)                     'writes the stream to send it
            newStream.Close()

            ' GetResponse throws for HTTP error statuses, and the Catch turns that into
            ' "Web_request_ERROR", the same as any network failure.
            Dim httpResponse As System.Net.WebResponse = httpRequestt.GetResponse()      'another stream to recives thr responce to the request
            newStream = httpResponse.GetResponseStream()
            Dim streamReader As IO.StreamReader = New IO.StreamReader(newStream)         'reads the stream
            Dim content As String = streamReader.ReadToEnd()                             'read all content
            streamReader.Close()                                                        'closes the stream
            newStream.Close()                                                            ''closes
            httpResponse.Close()
            Return content                                                              'return the content ...
        Catch ex As Exception
            Dim error_val As String
            error_val = ErrorToString()
            If error_val = "Invalid URI: The format of the URI could not be determined." Then

            End If

            Return "Web_request_ERROR"

        End Try
    End Function


    ''' <summary>
    ''' The login URL is decrypted into the url_to_browser_login field and handed to the modal
    ''' user_form. After the dialog closes, a non-empty remember-me value becomes
    ''' glo_usu_contrasena, the value LinkLabelUpdateStats later decrypts. A non-empty login result
    ''' is stored with the player ID and parsed by Timer4_Tick, which this handler starts rather
    ''' than calls. The form's output fields are emptied before Dispose.
    ''' </summary>
    Private Sub ButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccount.Click

        Dim userform As New user_form
        Dim url_cipher As Simple3Des = New Simple3Des("lru_val_582")
        url_to_browser_login = url_cipher.DecryptData(encrypted_login_url)
        userform.url_to_upsta = url_to_browser_login

        userform.ShowDialog()

        If userform.outpout_rememberme <> "" Then
            glo_usu_contrasena = userform.outpout_rememberme
            userform.outpout_rememberme = ""
        End If

        If userform.output_resultado <> "" Then

            glo_jugadorid = userform.output_IDp
            userform.output_IDp = ""
            glo_encrypted_login_result = userform.output_resultado
            userform.output_resultado = ""
            Timer4.Start()
        End If
        userform.Dispose()
    End Sub

    ''' <summary>
    ''' Stopping first makes each Start produce a single parse. The decrypted result must be
    ''' "name;pass;stats", with stats as six comma-separated numbers. For example,
    ''' "Ann;x;120,3,1,4,2,0" gives totalscore "120" and troe "0". Fewer fields throw an index
    ''' error, and there is no Try here.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Timer4.Stop()

        Dim Data_pc As Simple3Des = New Simple3Des("ObAN_LLaVe_aa582")
        Dim myrsa As New RSA
        Dim getData As String = Data_pc.DecryptData(glo_encrypted_login_result)
        glo_encrypted_login_result = ""

        Dim getDataSplited As String()
        Dim getDataSplited2 As String()
        getDataSplited = getData.Split(";")
        Dim PlayerName As String
        PlayerName = getDataSplited(0)
        Dim PlayerPass As String
        PlayerPass = getDataSplited(1)
        Dim PlayerData As String
        PlayerData = getDataSplited(2)
        getDataSplited2 = PlayerData.Split(",")

        Dim totalscore As String
        totalscore = getDataSplited2(0)
        Dim totalgoal As String
        totalgoal = getDataSplited2(1)
        Dim toleader As String
        toleader = getDataSplited2(2)
        Dim tenemy As String
        tenemy = getDataSplited2(3)
        Dim tkia As String
        tkia = getDataSplited2(4)
        Dim troe As String
        troe = getDataSplited2(5)

        LabelPlayerName.Text = PlayerName
        ComboBoxUserName.Text = PlayerName
        ComboBoxUserName.Enabled = False
        D_LabelTotalScore(Data_pc.DecryptData("") & totalscore)
        D_LabelTotalGoal(Data_pc.DecryptData("") & totalgoal)
        D_LabelTotalLeader(Data_pc.DecryptData("") & toleader)
        D_LabelTotalEnemy(Data_pc.DecryptData("") & tenemy)
        D_LabelTotalKIA(Data_pc.DecryptData("") & tkia)
        D_LabelTotalRoe(Data_pc.DecryptData("") & troe)
        ' The String-to-Integer assignment throws for non-numeric text. A negative total such as
        ' -40 is raised to 0 before calHonor_and_Prog2 sees it.
        Dim igtotalscore As Integer = totalscore
        If igtotalscore < 0 Then
            igtotalscore = 0
        End If
        Dim honos As HonorProg = calHonor_and_Prog2(igtotalscore)
        D_LabelHonor(Data_pc.DecryptData("") & honos.Honor)
        player_honor = honos.Honor
        ' encoded_player_data and its checksum are set together here and in
        ' inicio_automatico_sesion, and both are cleared on logout. In each place the checksum is
        ' taken from the value just built.
        Me.encoded_player_data = myrsa.RSAencodeUrl(Data_pc.DecryptData("") & honos.Honor & Data_pc.DecryptData("") & PlayerName & Data_pc.DecryptData("") & PlayerPass, 5, 9561749)
        encoded_player_data_checksum = myrsa.checksum(encoded_player_data)

        updateRankPictureBox2(honos.Honor, igtotalscore)
        UpdateProgressBarRankProgres2(honos.Honor, honos.PointsNextLevel)
        UpdateRankPoints2(honos.Honor, igtotalscore)
        ButtonAccount.BackColor = Color.LawnGreen
        ' The six visible panels and TrackPlayerStats make up the logged-in state.
        ' ButtonBorraNombreUsuario hides the panels and clears the flag on logout.
        Panel1.Visible = True
        Panel2.Visible = True
        Panel3.Visible = True
        Panel4.Visible = True
        Panel5.Visible = True
        Panel6.Visible = True
        TrackPlayerStats = True
    End Sub

    ''' <summary>
    ''' Logs in without the dialog when the registry holds RemembermeUser "True" plus a stored name
    ''' and encrypted password. GetValue returns Nothing for a missing value, and Nothing compares
    ''' equal to "" in VB, so a missing setting ends the method at the first check.
    ''' </summary>
    Private Sub inicio_automatico_sesion()

        Dim rejesvar As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", Nothing)

        If rejesvar = "" Then Exit Sub
        If rejesvar = "True" Then
            Dim rejesnombre As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPlayerName", Nothing)
            Dim rejescode As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)
            If rejesnombre = "" Or rejescode = "" Then
                Exit Sub
            End If
            Dim myusers As Simple3Des = New Simple3Des("Usuario_LLaVe_aa582")
            ' The stored password is decrypted only for the POST. glo_usu_contrasena later
            ' receives the still-encrypted registry value.
            Dim myuserData As String = myusers.DecryptData(rejescode)
            Dim url_cipher As Simple3Des = New Simple3Des("lru_val_582")
            url_to_browser_login = url_cipher.DecryptData(encrypted_login_url)
            Dim resultado As String = PHP(url_to_browser_login, "POST", "PlayerName=" & EncodeLoginValue(rejesnombre) & "&Pass=" & EncodeLoginValue(myuserData))
            ' InStr returns the 1-based position of "mdc:" or 0, and any non-zero position counts
            ' as True, so the marker may appear anywhere in the reply.
            If InStr(resultado, "mdc:") Then
                Dim getDataSplited As String()
                Dim aux3data As String
                ' A reply has the form "mdc:code;f1;f2;f3;f4", read into PlayerName, PlayerData,
                ' PlayerPass and PlayerID in that order. Fewer than five fields throw an index
                ' error.
                getDataSplited = resultado.Split(";")
                aux3data = Replace(getDataSplited(0), "mdc:", "")
                Dim PlayerName As String
                PlayerName = getDataSplited(1)
                Dim PlayerData As String
                PlayerData = getDataSplited(2)
                Dim PlayerPass As String
                PlayerPass = getDataSplited(3)
                Dim PlayerID As String
                PlayerID = getDataSplited(4)
                ' The code is accepted only when it equals the MD5 of "f1,f2,f3" followed by
                ' "otro_texto" and f4.
                Dim outpoutmd5 As String = GetMD5(PlayerName & "," & PlayerData & "," & PlayerPass & "otro_texto" & PlayerID)
                Select Case aux3data
                    Case "2"

                    Case outpoutmd5
                        ' The profile is applied only when the third reply field equals the name
                        ' read from the registry. The stats come from the second field and are
                        ' split as in Timer4_Tick.
                        If PlayerPass = rejesnombre Then
                            Dim Data_pc As Simple3Des = New Simple3Des("ObAN_LLaVe_aa582")

                            glo_usu_contrasena = rejescode
                            glo_jugadorid = PlayerID
                            PlayerID = ""

                            Dim myrsa As New RSA

                            Dim totalscore As String
                            Dim totalgoal As String
                            Dim toleader As String
                            Dim tenemy As String
                            Dim tkia As String
                            Dim troe As String
                            Dim getDataSplited3 As String()
                            getDataSplited3 = PlayerData.Split(",")
                            totalscore = getDataSplited3(0)
                            totalgoal = getDataSplited3(1)
                            toleader = getDataSplited3(2)
                            tenemy = getDataSplited3(3)
                            tkia = getDataSplited3(4)
                            troe = getDataSplited3(5)

                            LabelPlayerName.Text = rejesnombre
                            ComboBoxUserName.Text = rejesnombre
                            ComboBoxUserName.Enabled = False
                            D_LabelTotalScore(Data_pc.DecryptData("") & totalscore)
                            D_LabelTotalGoal(Data_pc.DecryptData("") & totalgoal)
                            D_LabelTotalLeader(Data_pc.DecryptData("") & toleader)
                            D_LabelTotalEnemy(Data_pc.DecryptData("") & tenemy)
                            D_LabelTotalKIA(Data_pc.DecryptData("") & tkia)
                            D_LabelTotalRoe(Data_pc.DecryptData("") & troe)
                            Dim igtotalscore As Integer = totalscore
                            If igtotalscore < 0 Then
                                igtotalscore = 0
                            End If
                            Dim honos As HonorProg = calHonor_and_Prog2(igtotalscore)
                            D_LabelHonor(Data_pc.DecryptData("") & honos.Honor)
                            player_honor = honos.Honor
                            ' The layout matches Timer4_Tick, but the registry name and the
                            ' reply's first field take the places of the dialog's name and
                            ' password.
                            Me.encoded_player_data = myrsa.RSAencodeUrl(Data_pc.DecryptData("") & honos.Honor & Data_pc.DecryptData("") & rejesnombre & Data_pc.DecryptData("") & PlayerName, 5, 9561749)
                            encoded_player_data_checksum = myrsa.checksum(encoded_player_data)
                            updateRankPictureBox2(honos.Honor, igtotalscore)
                            UpdateProgressBarRankProgres2(honos.Honor, honos.PointsNextLevel)
                            UpdateRankPoints2(honos.Honor, igtotalscore)
                            ButtonAccount.BackColor = Color.LawnGreen
                            Panel1.Visible = True
                            Panel2.Visible = True
                            Panel3.Visible = True
                            Panel4.Visible = True
                            Panel5.Visible = True
                            Panel6.Visible = True
                            TrackPlayerStats = True
                            PlayerPass = ""
                            PlayerName = ""
                            PlayerData = ""
                            PlayerID = ""
                        End If
                    Case "1"

                End Select

            End If

            ' Each of these error replies turns the account button red and re-enables the name
            ' box, the logged-out state that LinkLabelUpdateStats and ButtonBorraNombreUsuario
            ' check for.
            If resultado = "user_error" Then
                ButtonAccount.BackColor = Color.Red
                ComboBoxUserName.Enabled = True
            End If

            If resultado = "uscod_error" Then
                ButtonAccount.BackColor = Color.Red
                ComboBoxUserName.Enabled = True
            End If

            If resultado = "Web_request_ERROR" Then
                ButtonAccount.BackColor = Color.Red
                ComboBoxUserName.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the shown stats for the logged-in player. Together, the guards require a logged-in
    ''' player whose name has not been retyped. Logout re-enables the name box, so after it this
    ''' handler stops at the second check.
    ''' </summary>
    Private Sub LinkLabelUpdateStats_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelUpdateStats.LinkClicked
        Dim resultado As String
        If ComboBoxUserName.Text <> LabelPlayerName.Text Then Exit Sub
        If ComboBoxUserName.Enabled = True Then Exit Sub
        If glo_usu_contrasena = "" Then Exit Sub
        Dim rejesnombre As String = ComboBoxUserName.Text
        Dim rejescode As String = glo_usu_contrasena
        If rejesnombre = "" Or rejescode = "" Then
            Exit Sub
        End If
        ' Disabled only past the early exits, as Timer5 alone enables it again.
        LinkLabelUpdateStats.Enabled = False
        Dim myusers As Simple3Des = New Simple3Des("Usuario_LLaVe_aa582")
        Dim myuserData As String = myusers.DecryptData(rejescode)
        Dim url_cipher As Simple3Des = New Simple3Des("lru_val_582")
        ' The credentials are the same as for the automatic login, but the reply layout differs:
        ' "mdc:code;f1;f2", with the stats in f1 and the name in f2.
        resultado = PHP(url_cipher.DecryptData(encrypted_update_stats_url), "POST", "PlayerName=" & EncodeLoginValue(rejesnombre) & "&Pass=" & EncodeLoginValue(myuserData))
        If InStr(resultado, "mdc:") Then
            Dim getDataSplited As String()
            Dim aux3data As String
            getDataSplited = resultado.Split(";")
            aux3data = Replace(getDataSplited(0), "mdc:", "")
            Dim PlayerName As String
            PlayerName = getDataSplited(1)
            Dim PlayerData As String
            PlayerData = getDataSplited(2)
            ' The hash here covers only "f1,f2" plus "otro_texto", with no fourth field.
            Dim outpoutmd5 As String = GetMD5(PlayerName & "," & PlayerData & "otro_texto")
            Select Case aux3data

                Case "2"

                Case outpoutmd5
                    ' The labels and rank controls are updated only when the second field equals
                    ' the current name. encoded_player_data, its checksum and player_honor keep
                    ' their login values.
                    If PlayerData = rejesnombre Then
                        Dim Data_pc As Simple3Des = New Simple3Des("ObAN_LLaVe_aa582")

                        Dim myrsa As New RSA

                        Dim totalscore As String
                        Dim totalgoal As String
                        Dim toleader As String
                        Dim tenemy As String
                        Dim tkia As String
                        Dim troe As String
                        Dim getDataSplited3 As String()
                        getDataSplited3 = PlayerName.Split(",")
                        totalscore = getDataSplited3(0)
                        totalgoal = getDataSplited3(1)
                        toleader = getDataSplited3(2)
                        tenemy = getDataSplited3(3)
                        tkia = getDataSplited3(4)
                        troe = getDataSplited3(5)

                        LabelPlayerName.Text = rejesnombre
                        D_LabelTotalScore(Data_pc.DecryptData("lHDZtgug4ylV/eZJBYzMfotvaj4P2mllDLtAGE2UErU=") & totalscore)
                        D_LabelTotalGoal(Data_pc.DecryptData("") & totalgoal)
                        D_LabelTotalLeader(Data_pc.DecryptData("") & toleader)
                        D_LabelTotalEnemy(Data_pc.DecryptData("") & tenemy)
                        D_LabelTotalKIA(Data_pc.DecryptData("lHDZtgug4ymH+hEarsLeNRV8shs1dm+e") & tkia)
                        D_LabelTotalRoe(Data_pc.DecryptData("") & troe)
                        Dim igtotalscore As Integer = totalscore
                        If igtotalscore < 0 Then
                            igtotalscore = 0
                        End If
                        Dim honos As HonorProg = calHonor_and_Prog2(igtotalscore)
                        D_LabelHonor(Data_pc.DecryptData("") & honos.Honor)
                        updateRankPictureBox2(honos.Honor, igtotalscore)
                        UpdateProgressBarRankProgres2(honos.Honor, honos.PointsNextLevel)
                        UpdateRankPoints2(honos.Honor, igtotalscore)
                        PlayerData = ""
                        PlayerName = ""
                    End If

                Case "1"

            End Select

        End If
        ' These messages cover the three known error replies. A reply containing "mdc:" whose code
        ' or name check fails updates nothing and shows no message.
        If resultado = "user_error" Then
            MsgBox("Could not get updated scores, ERROR 1", MsgBoxStyle.Exclamation, "Update Score error")
        End If

        If resultado = "uscod_error" Then
            MsgBox("Could not get updated scores, ERROR 2", MsgBoxStyle.Exclamation, "Update Score error")
        End If

        If resultado = "Web_request_ERROR" Then
            MsgBox("Could not get updated scores, ERROR 3", MsgBoxStyle.Exclamation, "Update Score error")
        End If
        ' The timer starts on every path past the guards, errors included, so the link comes back
        ' only after the countdown, whatever the reply.
        Timer5.Start()
    End Sub

    ''' <summary>
    ''' Counts refresbuttcont down by one each tick and shows it in the link text. At 0 the count is
    ''' reset to 5 and the link is re-enabled, but the decrement at the end still runs. The stored
    ''' value therefore becomes 4, and the next countdown shows 4, 3, 2, 1, 0 before re-enabling.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        LinkLabelUpdateStats.Text = "Update Score" & " (" & refresbuttcont.ToString & " s)"
        If refresbuttcont = 0 Then
            refresbuttcont = 5
            LinkLabelUpdateStats.Enabled = True
            Timer5.Stop()
            LinkLabelUpdateStats.Text = "Update Score"
        End If
        refresbuttcont -= 1
    End Sub

    ''' <summary>
    ''' Opens the decrypted player-details address with glo_jugadorid appended. The ID is the one
    ''' set at the last login, whether through the dialog or automatically.
    ''' </summary>
    Private Sub LinkLabelMoreDetailsPlayer_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelMoreDetailsPlayer.LinkClicked
        Dim url_cipher As Simple3Des = New Simple3Des("lru_val_582")
        System.Diagnostics.Process.Start(url_cipher.DecryptData(encrypted_player_details_url) & glo_jugadorid)
    End Sub

    ''' <summary>
    ''' A disabled name box means a player is logged in, and answering Yes undoes the state that
    ''' Timer4_Tick and inicio_automatico_sesion set. With no login, the button only offers to clear
    ''' a typed name.
    ''' </summary>
    Private Sub ButtonBorraNombreUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBorraNombreUsuario.Click
        Dim varinput As New MsgBoxResult
        If ComboBoxUserName.Enabled = False Then
            varinput = MsgBox(ComboBoxUserName.Text & " account is active." & vbCrLf & vbCrLf & "You want to logout of this account?", MsgBoxStyle.YesNo)
            If varinput = vbYes Then
                TrackPlayerStats = False
                player_honor = 15
                encoded_player_data_checksum = ""
                encoded_player_data = ""
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = False
                Panel6.Visible = False

                ButtonAccount.BackColor = SystemColors.ButtonFace
                ComboBoxUserName.Enabled = True
                ComboBoxUserName.Text = ""

                ' With RemembermeUser set to "False", inicio_automatico_sesion stops at its "True"
                ' check on the next start. The stored password is blanked, but UserPlayerName
                ' stays.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "False")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", "")

            End If
        Else
            If ComboBoxUserName.Text <> "" Then
                varinput = MsgBox("Do you want to clear the username " & ComboBoxUserName.Text, MsgBoxStyle.YesNo)
                If varinput = vbYes Then
                    ComboBoxUserName.Text = ""
                End If
            End If
        End If
    End Sub

    Private Function IsWebLink(ByVal link As String) As Boolean
        Dim target As Uri = Nothing
        If Not Uri.TryCreate(link, UriKind.Absolute, target) Then Return False
        Return target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps
    End Function

    Private Sub LinkLabelCommChannel_1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCommChannel_1.LinkClicked
        ' "none" and an empty string mean there is no link. In those cases, or for any non-web
        ' address, the label is hidden instead of opening anything. IsWebLink runs only after both
        ' of those checks pass.
        If enlace_comm_channel1 <> "" And enlace_comm_channel1 <> "none" AndAlso IsWebLink(enlace_comm_channel1) Then
            System.Diagnostics.Process.Start(enlace_comm_channel1)
        Else
            LinkLabelCommChannel_1.Visible = False
        End If
    End Sub

    Private Sub LinkLabelCommChannel_2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCommChannel_2.LinkClicked
        ' The rule is the same as for channel 1, applied to the second channel's link and label.
        If enlace_comm_channel2 <> "" And enlace_comm_channel2 <> "none" AndAlso IsWebLink(enlace_comm_channel2) Then
            System.Diagnostics.Process.Start(enlace_comm_channel2)
        Else
            LinkLabelCommChannel_2.Visible = False
        End If
    End Sub

    Private Sub LinkLabelServerWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelServerWebSite.LinkClicked
        ' The same rule applies to the server web site link: anything other than an http or https
        ' address hides the label.
        If enlace_web_site <> "" And enlace_web_site <> "none" AndAlso IsWebLink(enlace_web_site) Then
            System.Diagnostics.Process.Start(enlace_web_site)
        Else
            LinkLabelServerWebSite.Visible = False
        End If
    End Sub

End Class
