' Handles the map download link for the server selected in the list, and holds small helpers for
' text, hashing, value encoding and score levels. The click handler reads the map's columns from
' the focused row and builds a query URL for the map page. It then opens that page, or, when the
' row carries an MD5 value and automatic download is ticked, asks and hands the URL to
' using_wget_to_dowload_map_with_md5. That method checks the helper executable, the game path and
' any running download, fetches the page, slices out the single map link and starts cmd.exe to run
' the helper in a console window. User messages are picked by comparing a language code with six
' fixed values.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Net
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabelMapDownload_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelMapDownload.LinkClicked

        ' Exactly one selected row is required. With none or several, only a warning appears, in
        ' the language chosen in the combo box, and a combo text outside the six codes shows
        ' nothing at all.
        If ListViewServers.SelectedItems.Count <> 1 Then
            If ComboBoxChooseLanguage.Text = "ENG" Then
                MsgBox("You need to select a server to download the map", MsgBoxStyle.Exclamation)
            End If
            If ComboBoxChooseLanguage.Text = "ESP" Then
                MsgBox("Necesitas seleccionar un servidor para descargar el mapa", MsgBoxStyle.Exclamation)
            End If
            If ComboBoxChooseLanguage.Text = "DUT" Then
                MsgBox("You need to select a server to download the map", MsgBoxStyle.Exclamation)
            End If
            If ComboBoxChooseLanguage.Text = "DEU" Then
                MsgBox("You need to select a server to download the map", MsgBoxStyle.Exclamation)
            End If
            If ComboBoxChooseLanguage.Text = "KOR" Then
                MsgBox("You need to select a server to download the map", MsgBoxStyle.Exclamation)
            End If
            If ComboBoxChooseLanguage.Text = "FRA" Then
                MsgBox("Vous devez sélectionner un serveur pour télécharger la carte", MsgBoxStyle.Exclamation)
            End If
        Else

            ' Columns are read by position from the focused row: 4 is the display name, 7 the file
            ' name, 3 the path, 1 the format and 8 the MD5. The unguarded reads throw if the row
            ' has too few columns. The display name stays unescaped because it is only shown in a
            ' dialog.
            Dim MapShowName As String = ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(4).Text
            Dim MapFileName As String = ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(7).Text
            ' Escaping keeps spaces and characters such as & or = inside a single query parameter,
            ' so a path "Hill & Ridge" is sent as Hill%20%26%20Ridge. The path is trimmed before
            ' escaping.
            Dim MapPath As String = Uri.EscapeDataString(ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(3).Text.Trim)
            Dim MapName As String = Uri.EscapeDataString(ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(4).Text)
            Dim MapFormat As String = Uri.EscapeDataString(ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(1).Text)
            Dim MapMD5 As String = ""
            Dim MapFile As String = ""
            ' A row without an eighth or ninth column leaves these values empty instead of
            ' failing. An empty MD5 later sends the user to the web page rather than the automatic
            ' download.
            Try
                MapFile = Uri.EscapeDataString(ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(7).Text)
            Catch ex As Exception
            End Try
            Try
                MapMD5 = Uri.EscapeDataString(ListViewServers.Items(ListViewServers.FocusedItem.Index).SubItems(8).Text)
            Catch ex As Exception
            End Try

            ' This local only feeds the lang parameter and the message. It starts as ENG, so any
            ' other combo text yields English. DUT, DEU and KOR change the parameter but keep the
            ' English message.
            Dim Language As String = "ENG"
            Dim MsgForDownloadMap As String = "To download the map, a website will open in your browser"

            If ComboBoxChooseLanguage.Text = "ESP" Then
                Language = "ESP"
                MsgForDownloadMap = "Para descargar el mapa, se abrirá un sitio web en tu navegador"
            End If
            If ComboBoxChooseLanguage.Text = "DUT" Then
                Language = "DUT"
            End If
            If ComboBoxChooseLanguage.Text = "DEU" Then
                Language = "DEU"
            End If
            If ComboBoxChooseLanguage.Text = "KOR" Then
                Language = "KOR"
            End If
            If ComboBoxChooseLanguage.Text = "FRA" Then
                Language = "FRA"
                MsgForDownloadMap = "Un site web s’ouvrira dans votre navigateur pour télécharger la carte."
            End If

            ' Parameters are joined in a fixed order and empty values are still sent, for example
            ' md5= with nothing after it.
            Dim URL As String = "http://maps-community.example/maps_downloads_page_browser.php?name=" + MapPath + "&map=" + MapName + "&lang=" + Language + "&type=" + MapFormat + "&md5=" + MapMD5 + "&map_file_name=" + MapFile

            If MapMD5 = "" Then
                ' Its not an AAO map, display a message and show the Website in the browser
                MsgBox(MsgForDownloadMap, MsgBoxStyle.Information)
                Process.Start(URL)
            Else
                Dim Message_ask_to_download As String = "Do you want to automatically download the " & MapShowName & " map?"

                ' With the box unticked, rows that carry an MD5 take the same browser path as rows
                ' without one.
                If CheckBoxAutoDownloadMaps.Checked = True Then
                    ' Only ESP and FRA replace the question; every other code keeps the English
                    ' text built above.
                    If ComboBoxChooseLanguage.Text = "ESP" Then
                        Message_ask_to_download = "¿Quieres descargar automaticamente el mapa " & MapShowName & " ?"
                    End If
                    If ComboBoxChooseLanguage.Text = "DUT" Then
                    End If
                    If ComboBoxChooseLanguage.Text = "DEU" Then
                    End If
                    If ComboBoxChooseLanguage.Text = "KOR" Then
                    End If
                    If ComboBoxChooseLanguage.Text = "FRA" Then
                        Message_ask_to_download = "Voulez-vous télécharger automatiquement la carte " & MapShowName & " ?"
                    End If
                    Dim resul As DialogResult = MessageBox.Show(Message_ask_to_download, "Map Download", MessageBoxButtons.YesNo)

                    ' Choosing No does nothing. Yes passes the built URL and the unescaped
                    ' file-name column, not the escaped copy inside the URL.
                    If resul = Windows.Forms.DialogResult.Yes Then
                        '******************
                        '*** DOWNLOAD ****
                        '*****************

                        using_wget_to_dowload_map_with_md5(URL, MapFileName)
                    End If

                Else
                    ' Its an AAO map, display a message and show the Website in the browser
                    MsgBox(MsgForDownloadMap, MsgBoxStyle.Information)
                    Process.Start(URL)
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Runs its steps in a fixed order and stops at the first failing one: helper executable
    ''' present, game path set, no helper process running, page fetched, exactly one link found,
    ''' then launch. Messages use the class member Language, not the local of that name in the click
    ''' handler, which is never passed in. UsersFilePath is a class member that is overwritten here.
    ''' </summary>
    Private Sub using_wget_to_dowload_map_with_md5(url As String, map_file_name As String)
        ' check for aao_wget.exe file in the aao browser directory
        UsersFilePath = String.Format("{0}\aao_wget.exe", Environment.CurrentDirectory)
        ' The existence check uses the process's current directory. The cmd.exe window started at
        ' the end inherits that directory and runs the helper by bare name.
        If Not File.Exists(UsersFilePath) Then
            If Language = "ENG" Then
                MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.Critical)
            End If
            If Language = "ESP" Then
                MsgBox("La acción no se puede completar. aao_wget.exe no existe", MsgBoxStyle.Critical)
            End If
            If Language = "DUT" Then
                MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.Critical)
            End If
            If Language = "DEU" Then
                MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.Critical)
            End If
            If Language = "KOR" Then
                MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.Critical)
            End If
            If Language = "FRA" Then
                MsgBox("L’opération ne peut être complétée. aao_wget.exe est manquant", MsgBoxStyle.Critical)
            End If
            Exit Sub
        End If

        ' If blank display message and code exit
        If ArmyOpsexePath = "" Then
            If Language = "ENG" Then
                MsgBox("To continue you must configure the path to the ArmyOps.exe file located in the System folder of the game installation directory.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If
            If Language = "ESP" Then
                MsgBox("Para continuar primero debes configurar la ruta al archivo ArmyOps.exe localizado en la carpeta System del directorio de instalacion del juego.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If
            If Language = "DUT" Then
                MsgBox("Om verder te kunnen gaan, moet je hier de locatie naar de ArmyOps.exe invullen die je kunt vinden in de Systeem folder van je AA folder.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If
            If Language = "DEU" Then
                MsgBox("Um weiter zu gehen, must du hier den Pfad zu ArmyOps.exe eingeben, die kannst du finden in die Systeem folder von deinen AA folder.", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If
            If Language = "KOR" Then
                MsgBox("계속하려면 게임 설치 디렉터리의 Systems 폴더에 있는 ArmyOps.exe 파일의 경로를 설정해야합니다", MsgBoxStyle.Critical, "ArmyOps.exe running")
            End If
            If Language = "FRA" Then
                MsgBox("Pour continuer vous devez configurer le chemin d’accès du fichier ArmyOps.exe qui se trouve dans le dossier System du dossier d’installation du jeu.", MsgBoxStyle.Critical, "ArmyOps.exe en cours d’exécution")
            End If
            ' Stopping here keeps the Maps folder from being derived from an empty path.
            Exit Sub
        End If


        'Prevent multiples downloads at same time.
        Try
            ' Check if aao_wget.exe process is already running and exit
            Dim processes() As Process

            ' Matching is by process name without the .exe extension, so any process named
            ' aao_wget counts. Errors while listing processes are swallowed by the empty Catch,
            ' and the download then goes ahead.
            processes = Process.GetProcessesByName("aao_wget")

            If processes.Length > 0 Then
                If Language = "ENG" Then
                    MsgBox("aao_wget.exe is already Running", MsgBoxStyle.Critical, "aao_wget.exe running")
                End If
                If Language = "ESP" Then
                    MsgBox("aao_wget.exe ya se esta ejecutando", MsgBoxStyle.Critical, "aao_wget.exe running")
                End If
                If Language = "DUT" Then
                    MsgBox("aao_wget.exe is al aktief", MsgBoxStyle.Critical, "aao_wget.exe running")
                End If
                If Language = "DEU" Then
                    MsgBox("aao_wget.exe is schon aktiv", MsgBoxStyle.Critical, "aao_wget.exe running")
                End If
                If Language = "KOR" Then
                    MsgBox("aao_wget.exe 가 이미 실행중입니다", MsgBoxStyle.Critical, "aao_wget.exe running")
                End If
                If Language = "FRA" Then
                    MsgBox("aao_wget.exe est déjà en cours d'exécution", MsgBoxStyle.Critical, "aao_wget.exe en cours d’exécution")
                End If
                Return
            End If

        Catch ex As Exception
        End Try

        Dim OutputResponse As String = ""
        Dim myWebRequest1 As WebRequest = WebRequest.Create(url)
        ' Timeout is in milliseconds, so the request waits up to 10 seconds for a response.
        myWebRequest1.Timeout = 10000
        ' A page that times out, answers with an error or cannot be reached is reported, and
        ' nothing is downloaded.
        Try
            Dim webResponse1 As WebResponse = myWebRequest1.GetResponse()

            Using sr As New StreamReader(webResponse1.GetResponseStream())
                OutputResponse = sr.ReadToEnd
                sr.Close()
            End Using
        Catch ex As Exception
            ' The exception text is shown untranslated, whatever the language.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' Entities are decoded before the pattern search and the replacements below. An encoded
        ' &#39; in the href, or an encoded <br />, is therefore matched as literal text.
        OutputResponse = WebUtility.HtmlDecode(OutputResponse)
        ' NUL characters are removed, <br /> becomes a real line break and each double comma
        ' becomes character 31, the ASCII unit separator. The href text searched for next is only
        ' affected if it contains these sequences.
        OutputResponse = OutputResponse.Replace(Chr(0), "")
        OutputResponse = OutputResponse.Replace("<br />", vbNewLine)
        OutputResponse = OutputResponse.Replace(",,", Chr(31))


        ' Use Regular Expressions to find out how many maps exist, and get the link address
        Dim matches As MatchCollection = Regex.Matches(OutputResponse, "href='aa285service")
        Dim map_link As String

        ' Every occurrence of the href prefix counts, so the count is the number of download links
        ' on the page. The pattern holds no regex special characters and matches as literal text.
        If matches.Count = 0 Then
            If Language = "ENG" Then
                MsgBox("Map not found for download" & vbNewLine & "Contact the server ADMIN to get the map", MsgBoxStyle.Information)
            End If
            If Language = "ESP" Then
                MsgBox("No se ha encontrado el mapa para su descarga" & vbNewLine & "contacta al ADMIN del servidor para obtener el mapa", MsgBoxStyle.Information)
            End If
            If Language = "DUT" Then
                MsgBox("Map not found for download" & vbNewLine & "Contact the server ADMIN to get the map", MsgBoxStyle.Information)
            End If
            If Language = "DEU" Then
                MsgBox("Map not found for download" & vbNewLine & "Contact the server ADMIN to get the map", MsgBoxStyle.Information)
            End If
            If Language = "KOR" Then
                MsgBox("Map not found for download" & vbNewLine & "Contact the server ADMIN to get the map", MsgBoxStyle.Information)
            End If
            If Language = "FRA" Then
                MsgBox("Carte introuvable pour le téléchargement" & vbNewLine & "Contacter l’administrateur du serveur pour obtenir la carte", MsgBoxStyle.Information)
            End If
            Exit Sub
        Else
            ' With several links the choice is left to the user: the same page URL is opened and
            ' nothing is downloaded.
            If matches.Count > 1 Then
                ' Display message "more than one map has been detected"
                ' "a web browser will open for you to choose which map to download

                If Language = "ENG" Then
                    MsgBox("More than one map has been detected" & vbNewLine & "A web browser will open for you to choose which map to download", MsgBoxStyle.Information)
                End If
                If Language = "ESP" Then
                    MsgBox("Se ha detectado mas de un mapa" & vbNewLine & "se abrira un navegador web para que elija cual mapa descargar", MsgBoxStyle.Information)
                End If
                If Language = "DUT" Then
                    MsgBox("More than one map has been detected" & vbNewLine & "A web browser will open for you to choose which map to download", MsgBoxStyle.Information)
                End If
                If Language = "DEU" Then
                    MsgBox("More than one map has been detected" & vbNewLine & "A web browser will open for you to choose which map to download", MsgBoxStyle.Information)
                End If
                If Language = "KOR" Then
                    MsgBox("More than one map has been detected" & vbNewLine & "A web browser will open for you to choose which map to download", MsgBoxStyle.Information)
                End If
                If Language = "FRA" Then
                    MsgBox("Plus d’une carte a été détectée" & vbNewLine & "Un navigateur web ouvrira où vous pourrez choisir la carte à télécharger", MsgBoxStyle.Information)
                End If


                Process.Start(url)
                Exit Sub
            End If
        End If


        'Extract the link from the html table

        Dim startFrom As Integer
        Dim endUntil As Integer

        Dim pattern_1 As String = "href='aa285service"
        Dim pattern_2 As String = ".aao'>"

        ' Both searches run from the start of the page. The first ".aao'>" must therefore close
        ' the single href found above; otherwise the slice is wrong or Substring throws.
        startFrom = OutputResponse.IndexOf(pattern_1)
        endUntil = OutputResponse.IndexOf(pattern_2)

        ' Adding 6 skips href=' so the slice starts at aa285service, and adding 4 keeps .aao but
        ' drops '>. For "href='aa285service/x.aao'>" at index 10, startFrom is 16 and ".aao'>"
        ' sits at 30, so endUntil is 34 and the 18 characters taken are aa285service/x.aao.
        startFrom = startFrom + 6
        endUntil = endUntil + 4

        map_link = OutputResponse.Substring(startFrom, endUntil - startFrom)

        ' The Maps folder is derived by text, for example "C:\Games\AA\System\ArmyOps.exe" becomes
        ' "C:\Games\AA\Maps\". Letter case does not matter, but a path without that text is
        ' used unchanged.
        Dim map_save_location As String = Replace(ArmyOpsexePath, "System\ArmyOps.exe", "Maps\", Compare:=CompareMethod.Text)
        ' The sliced relative link, such as aa285service/x.aao, is appended directly to the site
        ' root.
        Dim link_to_download As String = "http://maps-community.example/" & map_link

        ' Keep values from the server list and the web page from acting as cmd.exe commands
        map_file_name = Regex.Replace(map_file_name, "[""&|<>^%\x00-\x1F]", "")
        link_to_download = Regex.Replace(link_to_download, "[""\r\n]", "")

        ' The map is always saved directly in the Maps folder
        map_file_name = Path.GetFileName(map_file_name)

        ' Only the block matching the class member Language launches; any other value launches
        ' nothing and the method ends silently. The & separators chain the banner echoes and the
        ' helper into one cmd.exe /c line, so the window closes when the helper exits. The save
        ' path and the link are each wrapped in double quotes to survive spaces. Process.Start
        ' returns at once without waiting for the download. DUT, DEU and KOR reuse the English
        ' banner.
        If Language = "ENG" Then
            Process.Start("cmd.exe", "/c  echo  *** AAO 2.8.5 MAP DOWNLOADER *** & echo.  & echo Downloading: " & map_file_name & " & echo. & echo DO NOT CLOSE THIS WINDOW !!! & echo. & echo It will close automatically when the download is finished & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
        If Language = "ESP" Then
            Process.Start("cmd.exe", "/c echo   *** DESCARGADOR DE MAPAS AAO 2.8.5 *** &  echo.  & echo Descargando: " & map_file_name & " & echo. & echo NO CIERRES ESTA VENTANA !!! & echo. & echo Se cerrara automáticamente cuando termine la descraga & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
        If Language = "DUT" Then
            Process.Start("cmd.exe", "/c  echo  *** AAO 2.8.5 MAP DOWNLOADER *** & echo.  & echo Downloading: " & map_file_name & " & echo. & echo DO NOT CLOSE THIS WINDOW !!! & echo. & echo It will close automatically when the download is finished & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
        If Language = "DEU" Then
            Process.Start("cmd.exe", "/c  echo  *** AAO 2.8.5 MAP DOWNLOADER *** & echo.  & echo Downloading: " & map_file_name & " & echo. & echo DO NOT CLOSE THIS WINDOW !!! & echo. & echo It will close automatically when the download is finished & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
        If Language = "KOR" Then
            Process.Start("cmd.exe", "/c  echo  *** AAO 2.8.5 MAP DOWNLOADER *** & echo.  & echo Downloading: " & map_file_name & " & echo. & echo DO NOT CLOSE THIS WINDOW !!! & echo. & echo It will close automatically when the download is finished & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
        If Language = "FRA" Then
            Process.Start("cmd.exe", "/c  echo  *** AAO 2.8.5 TÉLÉCHARGEUR DE CARTE *** & echo.  & echo Téléchargement: " & map_file_name & " & echo. & echo NE PAS FERMER CETTE FENÊTRE !!! & echo. & echo Cette fenêtre se fermera automatiquement lorsque le téléchargement sera fini & echo. & aao_wget.exe -a map_download.log -v --show-progress -O """ & map_save_location & map_file_name & """ """ & link_to_download & """")
        End If
    End Sub


    ''' <summary>
    ''' Returns the text with every control character removed. An empty input returns an empty
    ''' string.
    ''' </summary>
    Private Function CleanString(cadena As String) As String
        Dim aux As String = ""
        Dim Ascii As Char()
        Dim aux2 As New ArrayList

        Ascii = cadena.ToCharArray()

        Dim cont As Integer
        For cont = 0 To Ascii.Length() - 1
            ' Characters compare by code, so everything below the space (code 32) is dropped and
            ' all others, including non-ASCII ones, are kept in order; "a" & vbTab & "b" becomes
            ' "ab".
            If Ascii(cont) >= " "c Then
                aux2.Add(Ascii(cont))
            End If
        Next

        Dim cont1 As Integer
        For cont1 = 0 To aux2.Count() - 1
            aux = aux & aux2(cont1)
        Next

        Return aux

    End Function

    ''' <summary>
    ''' Hashes the text's bytes under Encoding.Default, so the result for non-ASCII text depends on
    ''' that encoding. Each of the 16 hash bytes becomes two lowercase hex digits, giving 32
    ''' characters.
    ''' </summary>
    Private Function GetMD5(ByVal Datos As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim databin As Byte() = System.Text.Encoding.Default.GetBytes(Datos)
        databin = System.Security.Cryptography.MD5.Create().ComputeHash(databin)
        Dim i As Integer
        For i = 0 To databin.Length() - 1
            sb.Append(databin(i).ToString("x2"))
        Next
        Return sb.ToString()
    End Function

    Private Function EncodeLoginValueDashed(cadena As String) As String
        Dim result As String = ""
        Dim generador As New Random
        ' Random.Next excludes its upper bound, so ini lies between 313 and 916 and the inserted
        ' digit below lies between 0 and 8.
        Dim ini As Integer = generador.Next(313, 917)
        Dim num As Integer
        Dim numero As Integer
        Dim i As Integer
        numero = Len(cadena)

        For i = 1 To numero

            num = generador.Next(0, 9)
            ' Each value is i + ini - 300 + character code, and its lowest possible value is 1 +
            ' 313 - 300 + 0 = 14. It therefore always has the two digits Insert(2) needs. With ini
            ' 400 and "A" (65), the value is 166; inserting digit 5 gives 1656.
            result &= "-" & CStr(i + ini - (300 - AscW(Mid(cadena, i, 1)))).Insert(2, num.ToString())

        Next

        ' ini leads without a dash, so "A" with ini 400 yields 400-1656. An empty input returns
        ' ini alone.
        result = ini.ToString & result

        Return result

    End Function

    Private Function EncodeLoginValue(cadena As String) As String
        Dim result As String = ""
        Dim generador As New Random
        Dim ini As Integer = generador.Next(313, 917)
        Dim num As Integer
        Dim num2 As Integer
        Dim numero As Integer
        Dim i As Integer
        Dim entero As Integer
        Dim aux As String
        numero = Len(cadena)

        For i = 1 To numero

            ' num lies between 10 and 98 and num2 between 0 and 8, so each character gains exactly
            ' three random digits.
            num = generador.Next(10, 99)
            num2 = generador.Next(0, 9)

            ' With ini 400 and "A" (65) at position 1, entero is 400 - 66 = 334.
            entero = ini - (i + AscW(Mid(cadena, i, 1)))

            ' The integer is converted to text and reversed: 334 becomes 433. Inserting num 57 at
            ' index 2 gives 43573, and num2 2 in front gives 243573. Insert(2) needs at least two
            ' characters. A negative entero ends with its minus sign after reversal.
            aux = StrReverse(entero)
            aux = aux.Insert(2, num)
            aux = aux.Insert(0, num2)

            result &= aux


        Next

        Dim prefix As String = generador.Next(1, 9).ToString()
        Dim num3 As Integer = generador.Next(10, 99)
        ' The output is one digit from 1 to 8, two digits from 10 to 98, the three-digit ini, then
        ' the character groups. Prefix 3 and num3 42 with the example above give 342400243573.
        result = prefix & num3.ToString & ini.ToString & result

        Return result

    End Function

    ''' <summary>
    ''' Maps a score to a level (Honor) and the points still needed for the next level. Each band
    ''' uses a fixed step and a base level. At each band's top score the result already equals the
    ''' next band's base level and step.
    ''' </summary>
    Private Function calHonor_and_Prog(ByVal score As Integer) As HonorProg

        ' terminar ends at the first multiple of 50 above the score. For 900 it is 950, so Honor
        ' is 18 and 50 points remain.
        If score <= 1000 Then
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 50
            Loop

            calHonor_and_Prog.Honor = score \ 50

            ' Scores below 800 all share level 15, with the distance to 800 as the points left:
            ' 300 gives 500, and a negative score such as -5 gives 805. At 800 the level becomes
            ' 16 and 50 points remain.
            If calHonor_and_Prog.Honor <= 15 Then
                calHonor_and_Prog.Honor = 15
                terminar = 800
            End If

            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 1000 the level is 20, the next band's base, and the 150 points match that band's
            ' step.
            If score = 1000 Then
                calHonor_and_Prog.PointsNextLevel = 150
            End If
            Return calHonor_and_Prog

        ElseIf score <= 4000 Then
            ' Scores 1001 to 4000 are shifted to 1 to 3000 and counted in steps of 150 above level
            ' 20. For 1200 the shifted value is 200, so Honor is 21 and 100 points remain.
            score -= 1000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 150
            Loop

            calHonor_and_Prog.Honor = score \ 150

            ' When less than one step has been reached, terminar is one step, so the points left
            ' are the step minus the shifted score.
            If calHonor_and_Prog.Honor = 0 Then
                terminar = 150
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 20
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 4000 the result is level 40 with 200 points, matching the next band's base and
            ' step.
            If score = 3000 Then
                calHonor_and_Prog.PointsNextLevel = 200
            End If
            Return calHonor_and_Prog

        ElseIf score <= 6000 Then
            score -= 4000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 200
            Loop

            calHonor_and_Prog.Honor = score \ 200

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 200
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 40
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 6000 the result is level 50 with 300 points.
            If score = 2000 Then
                calHonor_and_Prog.PointsNextLevel = 300
            End If
            Return calHonor_and_Prog

        ElseIf score <= 9000 Then
            score -= 6000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 300
            Loop

            calHonor_and_Prog.Honor = score \ 300

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 300
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 50
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 9000 the result is level 60 with 400 points.
            If score = 3000 Then
                calHonor_and_Prog.PointsNextLevel = 400
            End If
            Return calHonor_and_Prog

        ElseIf score <= 13000 Then
            score -= 9000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 400
            Loop

            calHonor_and_Prog.Honor = score \ 400

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 400
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 60
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 13000 the result is level 70 with 1000 points.
            If score = 4000 Then
                calHonor_and_Prog.PointsNextLevel = 1000
            End If
            Return calHonor_and_Prog

        ElseIf score <= 23000 Then
            score -= 13000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 1000
            Loop

            calHonor_and_Prog.Honor = score \ 1000

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 1000
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 70
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 23000 the result is level 80 with 2000 points.
            If score = 10000 Then
                calHonor_and_Prog.PointsNextLevel = 2000
            End If
            Return calHonor_and_Prog

        ElseIf score <= 43000 Then
            score -= 23000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 2000
            Loop

            calHonor_and_Prog.Honor = score \ 2000

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 2000
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 80
            calHonor_and_Prog.PointsNextLevel = terminar - score
            ' At 43000 the result is level 90 with 4000 points.
            If score = 20000 Then
                calHonor_and_Prog.PointsNextLevel = 4000
            End If
            Return calHonor_and_Prog

        ElseIf score <= 83000 Then
            score -= 43000
            Dim terminar As Integer = 0
            Do Until terminar > score
                terminar = terminar + 4000
            Loop

            calHonor_and_Prog.Honor = score \ 4000

            If calHonor_and_Prog.Honor = 0 Then
                terminar = 4000
            End If

            calHonor_and_Prog.Honor = calHonor_and_Prog.Honor + 90
            calHonor_and_Prog.PointsNextLevel = terminar - score

            ' At 83000 the result is level 100, the cap, and no points are left.
            If score = 40000 Then
                calHonor_and_Prog.PointsNextLevel = 0
            End If

            Return calHonor_and_Prog

        ElseIf score > 83000 Then
            calHonor_and_Prog.Honor = 100
            calHonor_and_Prog.PointsNextLevel = 0
            Return calHonor_and_Prog
        End If

    End Function

End Class
