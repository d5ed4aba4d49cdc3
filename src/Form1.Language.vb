' Localizes the main form. ChangeLanguaje rewrites the window title, tab titles, labels, buttons,
' list headers and tooltips in the language named by the shared Language value. The
' ComboBoxChooseLanguage handler saves the picked code to the current user's registry, stores it
' in Language, calls ChangeLanguaje, then calls ResizeListviewservers. Language must be set before
' ChangeLanguaje runs, because the routine reads it to pick the texts. It recognizes only the six
' codes ESP, ENG, DUT, DEU, KOR and FRA, and changes nothing for any other value.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares Language against six fixed codes in separate If blocks rather than an ElseIf chain.
    ''' The codes are distinct, so at most one block runs. An empty or unrecognized code runs none,
    ''' and every control keeps its current text. Each step is a plain property set or SetToolTip
    ''' call, so running it twice with the same code gives the same result. Any control a block does
    ''' not assign keeps whatever caption it had before, from the designer or from the previously
    ''' applied language.
    ''' </summary>
    Private Sub ChangeLanguaje()
        ' Spanish block. The test is an exact string match, which is case-sensitive unless Option
        ' Compare Text is in effect. The combo item text and the stored registry value must
        ' therefore spell the code exactly as written here.
        If Language = "ESP" Then
            ' Me.Text is the window title bar. Each block holds its own copy of the version
            ' number, so a version change has to be made in all six titles.
            Me.Text = "Explorador AA v1.6.0 - Herramienta para encontrar servidores y jugadores para jugar AA 2.8.5"
            TabPage2.Text = "Explorador"
            TabPage3.Text = "ShoutBox/Eventos"
            TabPage5.Text = "LAN/Practica"
            ' Tab pages are set by control name, not by position. Their numbers here (2, 3, 5, 1,
            ' 4) do not have to follow the order of the tabs on screen.
            TabPage1.Text = "Configuración"
            TabPage4.Text = "Ayuda"
            LabelNumservers.Text = "Servidores:"
            LabelNumPlayers.Text = "Jugadores:"
            ' Only header text changes here; column widths are not touched. A longer translation,
            ' such as the French "Joueurs" for the short player-count header, gets no more room
            ' from this routine itself.
            ColumnHeader1.Text = "Tipo"
            ColumnHeaderCheats.Text = " Trucos"
            ColumnHeader2.Text = "Nombre servidor"
            ColumnHeader3.Text = "Mapa"
            ColumnHeader4.Text = "JU"
            ' Label12, Label13 and Label14 caption the three ping panels. The tooltip calls below
            ' pair them with PanelGreen, PanelYellow and PanelRed in that order, so a caption and
            ' its panel's tooltip describe the same band.
            Label12.Text = "Jugabilidad Excelente (Buen Ping)"
            Label13.Text = "Jugabilidad Media/Normal"
            Label14.Text = "Jugabilidad Desconocida"
            ButtonRefresh.Text = "Refrescar"
            ButtonJoinServer.Text = "Unirse servidor"
            ' Only captions change in this routine. ComboBoxUserName and the two password text
            ' boxes get tooltips but never a Text assignment, so switching language keeps whatever
            ' the user has typed or picked there.
            Label4.Text = "*Nombre Usuario:"
            Label3.Text = "Contraseña juego:"
            Label2.Text = "Contraseña Admin:"
            ColumnHeaderPlayers.Text = "Jugador"
            ColumnHeaderscore.Text = "Puntaje"
            ColumnHeaderEnemy.Text = "Enemigos"
            ColumnHeaderLeader.Text = "Líder"
            ColumnHeaderGoal.Text = "Meta"
            Label21.Text = "En esta sección puedes crear un servidor LAN para practicar solo o jugar con amigos"
            ' These are captions for the LAN server setup group: server name, map, rounds per
            ' match, round length and game password. The matching input controls are left alone,
            ' so a language switch never resets the values entered for a server about to be
            ' launched.
            GroupBoxCreateServer.Text = "Configurar servidor"
            Label15.Text = "Nombre Servidor:"
            Label11.Text = "Elegir Mapa:"
            Label16.Text = "Rondas Por Partida:"
            Label17.Text = "Duración Ronda (minutos):"
            Label18.Text = "Contraseña del juego"
            ' Assigning Text to a CheckBox changes only its caption. Its Checked state, and any
            ' handler that depends on it, stay unaffected by a language switch.
            CheckBoxWeaponSlot.Text = "Abrir todos los espacios de armas"
            CheckBoxCheats.Text = "Habilitar Trucos"
            GroupBox6.Text = "Info Jugador Administrador"
            Label19.Text = "Nombre usuario Admin:"
            Label20.Text = "Contraseña:"
            ButtonLaunch_Server.Text = "Lanzar servidor"
            ButtonStopServer.Text = "Detener servidor"
            ' The executable name ArmyOps.exe appears verbatim in every language. Only the words
            ' around it are translated, so a new translation should keep the file name unchanged.
            ButtonRunGame.Text = "Ejecutar ArmyOps.exe"
            Label1.Text = "Ruta a ArmyOps.exe"
            Label8.Text = "Puerto UDP:"
            Label9.Text = "(Cambiar solo si el puerto esta ocupado)"
            Button2.Text = "Guardar Cambios"
            LabelChooseLanguage.Text = "Idioma:"
            CheckBoxServerinCMD.Text = "Ejecutar servidor en el CMD"


            ' SetToolTip replaces any tooltip already registered for the control, so switching
            ' languages overwrites the old tooltips rather than adding to them. The 20-character,
            ' no-spaces rule for user names is only described to the user here; nothing in this
            ' file enforces it.
            ToolTip1.SetToolTip(ComboBoxUserName, "Máximo 20 caracteres. No se admiten espacios en blanco")
            ToolTip1.SetToolTip(TextBoxGamePassword, "Usa este campo si el servidor tiene contraseña")
            ToolTip1.SetToolTip(TextBoxPlayerAdminPassword, "Usa este campo si quieres unirte al servidor como Jugador Administrador")
            ToolTip1.SetToolTip(ButtonRefresh, "Actualiza la lista de servidores")
            ' Each ping band's tooltip is set on both the colored panel and its caption label, so
            ' hovering either one shows it. The band limits of 150 and 250 appear only inside
            ' these strings. They must be changed in every language block at once.
            ToolTip1.SetToolTip(PanelRed, "Todos los servidores con Ping mayor a 250")
            ToolTip1.SetToolTip(Label14, "Todos los servidores con Ping mayor a 250")
            ToolTip1.SetToolTip(PanelYellow, "Todos los servidores con Ping entre 150 y 250")
            ToolTip1.SetToolTip(Label13, "Todos los servidores con Ping entre 150 y 250")
            ToolTip1.SetToolTip(PanelGreen, "Todos los servidores con Ping menor a 150")
            ToolTip1.SetToolTip(Label12, "Todos los servidores con Ping menor a 150")


            TabPage6.Text = "Favoritos"
            GroupBoxListFavorites.Text = "Lista de Favoritos"
            GroupBoxAddServerFavorites.Text = "Añadir Servidor a Favoritos"
            Label_ServerIP_favorites.Text = "Dirección IP:"
            Label_Port_Favorites.Text = "Puerto:"
            Label_ServerNAme_Favorites.Text = "Nombre Servidor:"
            Button_Join_server_favorites.Text = "Unirse servidor"
            Button_add_favorites.Text = "Añadir a Favoritos"
            Button_Delete_Favorites.Text = "Borrar"
            LinkLabelAdd_to_Favorites.Text = "Añadir a Favoritos"
            ColumnHeader8.Text = "Puerto"
            ColumnHeader9.Text = "Nombre Servidor"
            GroupBoxScreenSettings.Text = "Configuración de pantalla del juego"
            CheckBoxAllowAdjustResolution.Text = "permitir al explorador ajustar la resolución del juego"
            ' Setting Text on the two radio buttons relabels them without changing which one is
            ' selected, so the saved screen mode shown on the form survives a language switch.
            RadioButtonFullScreen.Text = "Pantalla completa"
            RadioButtonScreenWindowed.Text = "Modo ventana"
            ButtonSaveGameScreenSettings.Text = "Guardar"
            LinkLabelMapDownload.Text = "Descargar Mapa"
            Label6.Text = "Servidor:"
            Label7.Text = "Mapa:"
            Label40.Text = "Sitio Web:"
            ' This caption only tells the user that automatic map download works on Tadmin or
            ' map_id_tool servers. No such check happens in this routine.
            CheckBoxAutoDownloadMaps.Text = "Descargar mapas automaticamente (Solo funciona en servidores con Tadmin o map_id_tool)"

            TabPage7.Text = "Estadisticas jugador"

            ' The credit sentence is split across two labels. Each translation is a fragment that
            ' has to read correctly with whatever text appears between the two labels on the form.
            LabelObancredito0.Text = "Este programa es desarrollado y mantenido por"
            LabelObancredito2.Text = "y funciona gracias a"

        End If


        ' English block. It assigns the same controls in the same order as the Spanish block,
        ' including CheckBoxServerinCMD and all ten tooltips. Either block can serve as the
        ' complete list when a new language is added.
        If Language = "ENG" Then

            ' The English, Dutch, German and French titles use "AA BROWSER" while the Spanish one
            ' uses its own product wording. Every title is a full literal, so nothing is composed
            ' from parts.
            Me.Text = "AA BROWSER v1.6.0 - This tool will help you find servers and players to play AA 2.8.5"
            TabPage2.Text = "Browser"
            TabPage3.Text = "ShoutBox/Events"
            TabPage5.Text = "LAN/Practice"
            TabPage1.Text = "Settings"
            TabPage4.Text = "Help"
            LabelNumservers.Text = "Servers:"
            LabelNumPlayers.Text = "Players:"
            ColumnHeader1.Text = "Type"
            ColumnHeaderCheats.Text = " Cheats"
            ColumnHeader2.Text = "Server Name"
            ColumnHeader3.Text = "Map"
            ColumnHeader4.Text = "PL"
            Label12.Text = "Excellent Gameplay (Good Ping)"
            Label13.Text = "Medium/Normal Gameplay"
            Label14.Text = "Unknown Gameplay"
            ButtonRefresh.Text = "Refresh"
            ButtonJoinServer.Text = "Join Server"
            Label4.Text = "*Username:"
            Label3.Text = "Game Password:"
            Label2.Text = "Player Admin Password:"
            ColumnHeaderPlayers.Text = "Player"
            ColumnHeaderscore.Text = "Score"
            ColumnHeaderEnemy.Text = "Enemy"
            ColumnHeaderLeader.Text = "Leader"
            ColumnHeaderGoal.Text = "Goal"
            Label21.Text = "In this section you can create a LAN server to practice alone or play with friends."
            GroupBoxCreateServer.Text = "Server Setup"
            Label15.Text = "Server Name:"
            Label11.Text = "Choose a Map:"
            Label16.Text = "Rounds Per Match:"
            Label17.Text = "Round Length (minutes):"
            Label18.Text = "Game password"
            CheckBoxWeaponSlot.Text = "Open All Weapon Slots"
            CheckBoxCheats.Text = "Enable Cheats"
            GroupBox6.Text = "Player Administrator Info"
            Label19.Text = "Admin Username:"
            Label20.Text = "Password"
            ButtonLaunch_Server.Text = "Launch Server"
            ButtonStopServer.Text = "Stop Server"
            ButtonRunGame.Text = "Run ArmyOps.exe"
            Label1.Text = "Path to ArmyOps.exe"
            Label8.Text = "UDP Port:"
            Label9.Text = "(Change only if the port is in use)"
            Button2.Text = "Save Settings"
            LabelChooseLanguage.Text = "Language:"
            CheckBoxServerinCMD.Text = "Run server in CMD"

            ' These are the same ten tooltip targets as in the Spanish block, in the same order.
            ' Keeping the lists aligned makes it easy to compare blocks line by line.
            ToolTip1.SetToolTip(ComboBoxUserName, "Maximum of 20 characters. Blank spaces are not allowed")
            ToolTip1.SetToolTip(TextBoxGamePassword, "Use this field if the server has a password.")
            ToolTip1.SetToolTip(TextBoxPlayerAdminPassword, "Use this field if you want to join the server as Player Administrator.")
            ToolTip1.SetToolTip(ButtonRefresh, "Update the list of servers.")
            ToolTip1.SetToolTip(PanelRed, "All servers with ping greater than 250")
            ToolTip1.SetToolTip(Label14, "All servers with ping greater than 250")
            ToolTip1.SetToolTip(PanelYellow, "All servers with ping between 150 and 250")
            ToolTip1.SetToolTip(Label13, "All servers with ping between 150 and 250")
            ToolTip1.SetToolTip(PanelGreen, "All servers with ping less than 150")
            ToolTip1.SetToolTip(Label12, "All servers with ping less than 150")


            TabPage6.Text = "Favorites"
            GroupBoxListFavorites.Text = "Favorites list"
            GroupBoxAddServerFavorites.Text = "Add server to favorites"
            Label_ServerIP_favorites.Text = "IP address:"
            Label_Port_Favorites.Text = "Port:"
            Label_ServerNAme_Favorites.Text = "Server Name:"
            Button_Join_server_favorites.Text = "Join Server"
            Button_add_favorites.Text = "Add to favorites"
            Button_Delete_Favorites.Text = "Delete"
            LinkLabelAdd_to_Favorites.Text = "Add to favorites"
            ColumnHeader8.Text = "Port"
            ColumnHeader9.Text = "Server Name"
            GroupBoxScreenSettings.Text = "Game screen settings"
            CheckBoxAllowAdjustResolution.Text = "Allow the browser to adjust the resolution of the game"
            RadioButtonFullScreen.Text = "Fullscreen"
            RadioButtonScreenWindowed.Text = "Windowed mode"
            ButtonSaveGameScreenSettings.Text = "Save"
            LinkLabelMapDownload.Text = "Map Download"
            Label6.Text = "Server:"
            Label7.Text = "Map:"
            Label40.Text = "Web site:"
            CheckBoxAutoDownloadMaps.Text = "Download maps automatically (works only on Tadmin or map_id_tool servers)"

            TabPage7.Text = "Player Stats"

            LabelObancredito0.Text = "This program is developed and maintained by"
            LabelObancredito2.Text = "and works thanks to"

        End If
        ' Dutch block. It sets no CheckBoxServerinCMD caption and no tooltips, so those keep the
        ' text of whatever language ran before. For example, choosing DUT after ENG leaves "Run
        ' server in CMD" and the English tooltips in place. Its favorites, screen-setting, map,
        ' stats and credit captions are English strings.
        If Language = "DUT" Then
            Me.Text = "AA BROWSER v1.6.0 – Hiermee kun je gemakkelijker servers vinden en joinen"
            TabPage2.Text = "Browser"
            TabPage3.Text = "ShoutBox/Events"
            TabPage5.Text = "LAN/Oefening"
            TabPage1.Text = "Opties"
            TabPage4.Text = "Help"
            LabelNumservers.Text = "Servers:"
            LabelNumPlayers.Text = "Spelers:"
            ColumnHeader1.Text = "Type"
            ColumnHeaderCheats.Text = " Cheats"
            ColumnHeader2.Text = "Server Naam"
            ColumnHeader3.Text = "Map"
            ColumnHeader4.Text = "PL"
            Label12.Text = "Goede Ping om te spelen"
            Label13.Text = "Minder goede ping om te spelen"
            Label14.Text = "Te slechte ping om te spelen"
            ButtonRefresh.Text = "Verversen"
            ButtonJoinServer.Text = "Speel mee in Server"
            Label4.Text = "*Gebruikersnaam:"
            Label3.Text = "Gebruikersnaam paswoord:"
            Label2.Text = "Player Admin paswoord:"
            ColumnHeaderPlayers.Text = "Speler"
            ColumnHeaderscore.Text = "Score"
            ColumnHeaderEnemy.Text = "Vijand"
            ColumnHeaderLeader.Text = "Leider"
            ColumnHeaderGoal.Text = "Doel"
            Label21.Text = "In deze sectie kun je zelf een LAN server maken om te oefenen of om te spelen met je vrienden."
            GroupBoxCreateServer.Text = "Server Setup"
            Label15.Text = "Server Naam:"
            Label11.Text = "Kies een Map:"
            Label16.Text = "Hoeveel rondes in een cyclus:"
            Label17.Text = "Hoelang een ronde duurt(minuten):"
            Label18.Text = "Speler paswoord:"
            CheckBoxWeaponSlot.Text = "Open alle wapens slots"
            CheckBoxCheats.Text = "Zet een vinkje om Cheats in te schakelen"
            GroupBox6.Text = "Speler Administrator Info"
            Label19.Text = "Admin gebruikersnaam:"
            Label20.Text = "Paswoord:"
            ButtonLaunch_Server.Text = "Start Server"
            ButtonStopServer.Text = "Stop Server"
            ButtonRunGame.Text = "Open ArmyOps.exe"
            Label1.Text = "Naar de locatie van ArmyOps.exe"
            Label8.Text = "UDP Port:"
            Label9.Text = "(Alleen veranderen als de poort in gebruik is)"
            Button2.Text = "Veranderingen opslaan"
            ' After the language label, this block goes straight to the favorites captions. The
            ' checkbox and tooltip assignments that other blocks place at this point do not appear
            ' here.
            LabelChooseLanguage.Text = "Taal:"

            TabPage6.Text = "Favorites"
            GroupBoxListFavorites.Text = "Favorites list"
            GroupBoxAddServerFavorites.Text = "Add server to favorites"
            Label_ServerIP_favorites.Text = "IP address:"
            Label_Port_Favorites.Text = "Port:"
            Label_ServerNAme_Favorites.Text = "Server Name:"
            Button_Join_server_favorites.Text = "Join Server"
            Button_add_favorites.Text = "Add to favorites"
            Button_Delete_Favorites.Text = "Delete"
            LinkLabelAdd_to_Favorites.Text = "Add to favorites"
            ColumnHeader8.Text = "Port"
            ColumnHeader9.Text = "Server Name"
            GroupBoxScreenSettings.Text = "Game screen settings"
            CheckBoxAllowAdjustResolution.Text = "Allow the browser to adjust the resolution of the game"
            RadioButtonFullScreen.Text = "Fullscreen"
            RadioButtonScreenWindowed.Text = "Windowed mode"
            ButtonSaveGameScreenSettings.Text = "Save"
            LinkLabelMapDownload.Text = "Map Download"
            Label6.Text = "Server:"
            Label7.Text = "Map:"
            Label40.Text = "Web site:"
            CheckBoxAutoDownloadMaps.Text = "Download maps automatically (works only on Tadmin or map_id_tool servers)"

            TabPage7.Text = "Player Stats"

            LabelObancredito0.Text = "This program is developed and maintained by"
            LabelObancredito2.Text = "and works thanks to"

        End If

        ' German block. Like the Dutch one, it leaves CheckBoxServerinCMD and all ten tooltips
        ' unassigned, and it uses English for the favorites, screen-settings, map-download, stats
        ' and credit captions. Switching to DEU from KOR therefore leaves the Korean tooltips
        ' showing.
        If Language = "DEU" Then
            Me.Text = "AA BROWSER v1.6.0 – Mit diesem Browser kannst du auf einfacher weise ein server joinen"
            TabPage2.Text = "Browser"
            TabPage3.Text = "ShoutBox/Events"
            TabPage5.Text = "LAN/Übung"
            TabPage1.Text = "Möglichkeiten"
            TabPage4.Text = "Hilfe"
            LabelNumservers.Text = "Servers:"
            LabelNumPlayers.Text = "Spieler:"
            ColumnHeader1.Text = "Type"
            ColumnHeaderCheats.Text = " Cheats"
            ColumnHeader2.Text = "Server Name"
            ColumnHeader3.Text = "Map"
            ColumnHeader4.Text = "PL"
            Label12.Text = "Gute Ping zum spielen"
            Label13.Text = "Weniger gute Ping zum spielen"
            Label14.Text = "Kein guter Ping zum spielen"
            ButtonRefresh.Text = "aktualisieren"
            ButtonJoinServer.Text = "Spiel mit in Server"
            Label4.Text = "*Gebrauchersname:"
            Label3.Text = "Gebrauchersname passwort:"
            Label2.Text = "Player Admin Passwort:"
            ColumnHeaderPlayers.Text = "Spieler"
            ColumnHeaderscore.Text = "Score"
            ColumnHeaderEnemy.Text = "Feind"
            ColumnHeaderLeader.Text = "Anführer"
            ColumnHeaderGoal.Text = "Ziel"
            Label21.Text = "In diesen section kannst du selbst ein LAN server machen um zum üben oder spielen mit deine Freunde."
            GroupBoxCreateServer.Text = "Server Setup"
            Label15.Text = "Server Name:"
            Label11.Text = "wähle einen Map:"
            Label16.Text = "Wieviele ronde in ein cyclus:"
            Label17.Text = "Wielange eine ronde daurt(minuten):"
            Label18.Text = "Spieler passwort"
            CheckBoxWeaponSlot.Text = "öffne alle waffen slots"
            CheckBoxCheats.Text = "Markiere die box um Cheats ein zu schalten"
            GroupBox6.Text = "Spieler Administrator Info"
            Label19.Text = "Admin gebrauchersname:"
            Label20.Text = "Passwort"
            ButtonLaunch_Server.Text = "Start Server"
            ButtonStopServer.Text = "Stop Server"
            ButtonRunGame.Text = "öffne ArmyOps.exe"
            Label1.Text = "Zum Ort wo ArmyOps.exe gespeichert ist"
            Label8.Text = "UDP Port:"
            Label9.Text = "(Nur ändern wen die port schon gebraucht wird)"
            Button2.Text = " änderungen speichernn"
            LabelChooseLanguage.Text = "Sprache:"
            ' This starts the favorites captions, which are identical to the Dutch and English
            ' strings. Changing that English wording means editing several blocks.
            TabPage6.Text = "Favorites"
            GroupBoxListFavorites.Text = "Favorites list"
            GroupBoxAddServerFavorites.Text = "Add server to favorites"
            Label_ServerIP_favorites.Text = "IP address:"
            Label_Port_Favorites.Text = "Port:"
            Label_ServerNAme_Favorites.Text = "Server Name:"
            Button_Join_server_favorites.Text = "Join Server"
            Button_add_favorites.Text = "Add to favorites"
            Button_Delete_Favorites.Text = "Delete"
            LinkLabelAdd_to_Favorites.Text = "Add to favorites"
            ColumnHeader8.Text = "Port"
            ColumnHeader9.Text = "Server Name"
            GroupBoxScreenSettings.Text = "Game screen settings"
            CheckBoxAllowAdjustResolution.Text = "Allow the browser to adjust the resolution of the game"
            RadioButtonFullScreen.Text = "Fullscreen"
            RadioButtonScreenWindowed.Text = "Windowed mode"
            ButtonSaveGameScreenSettings.Text = "Save"
            LinkLabelMapDownload.Text = "Map Download"
            Label6.Text = "Server:"
            Label7.Text = "Map:"
            Label40.Text = "Web site:"
            CheckBoxAutoDownloadMaps.Text = "Download maps automatically (works only on Tadmin or map_id_tool servers)"

            TabPage7.Text = "Player Stats"

            LabelObancredito0.Text = "This program is developed and maintained by"
            LabelObancredito2.Text = "and works thanks to"

        End If
        ' Korean block. It covers every control the Spanish block does, including
        ' CheckBoxServerinCMD and the ten tooltips. The server, map and web-site labels, the
        ' auto-download checkbox, the stats tab and the credits are left as English strings.
        If Language = "KOR" Then
            Me.Text = "AA 브라우저 v1.6.0 - 이 툴은 AA 2.8.5를 플레이 할 서버와 플레이어를 찾는데 도움이 됩니다."
            TabPage2.Text = "브라우저"
            TabPage3.Text = "ShoutBox/Events"
            TabPage5.Text = "랜/연습"
            TabPage1.Text = "설정"
            TabPage4.Text = "도움말"
            LabelNumservers.Text = "서버:"
            LabelNumPlayers.Text = "플레이어:"
            ColumnHeader1.Text = "종류"
            ColumnHeaderCheats.Text = "치트 해금 여부"
            ColumnHeader2.Text = "서버 이름"
            ColumnHeader3.Text = "맵"
            ColumnHeader4.Text = "유저"
            Label12.Text = "좋은 플레이 환경 (핑이 좋음)"
            Label13.Text = "중간/보통의 플레이 환경"
            Label14.Text = "나쁜 게임 플레이 환경"
            ButtonRefresh.Text = "새로고침"
            ButtonJoinServer.Text = "서버 접속"
            Label4.Text = "*아이디:"
            Label3.Text = "게임 패스워드:"
            Label2.Text = "관리자 암호:"
            ColumnHeaderPlayers.Text = "플레이어"
            ColumnHeaderscore.Text = "점수"
            ColumnHeaderEnemy.Text = "사살"
            ColumnHeaderLeader.Text = "리더"
            ColumnHeaderGoal.Text = "미션"
            Label21.Text = "이 기능은 당신이 랜 서버를 생성해 혼자 혹은 친구와 같이 플레이할 수 있습니다."
            GroupBoxCreateServer.Text = "서버 설정"
            Label15.Text = "서버 이름:"
            Label11.Text = "맵 선택:"
            Label16.Text = "매치 당 라운드:"
            Label17.Text = "라운드 시간 (분):"
            Label18.Text = "게임 패스워드"
            CheckBoxWeaponSlot.Text = "전체 병과 해금 여부"
            CheckBoxCheats.Text = "치트 해금 여부"
            GroupBox6.Text = "어드민 정보"
            Label19.Text = "어드민 아이디:"
            Label20.Text = "패스워드"
            ButtonLaunch_Server.Text = "서버 실행"
            ButtonStopServer.Text = "서버 정지"
            ButtonRunGame.Text = "ArmyOps.exe를 실행"
            Label1.Text = "ArmyOps.exe의 경로"
            Label8.Text = "UDP 포트:"
            Label9.Text = "(포트를 사용하고 있는 경우에만 변경하십시오.)"
            Button2.Text = "설정 저장"
            LabelChooseLanguage.Text = "언어:"
            CheckBoxServerinCMD.Text = "이 서버는 명령 프롬프트(cmd)로 실행됩니다"
            ' The Korean tooltips go on the same six controls in the same pairing as the other
            ' full blocks, so the panel-and-label pairs still show matching text.
            ToolTip1.SetToolTip(ComboBoxUserName, "최대 20개의 캐릭터 생성이 가능합니다. 이름에 띄어쓰기는 안됩니다.")
            ToolTip1.SetToolTip(TextBoxGamePassword, "서버에 암호가 걸려있는 경우 이 필드를 사용하십시오.")
            ToolTip1.SetToolTip(TextBoxPlayerAdminPassword, "어드민으로 이 서버에 접속하고싶으시다면 이 필드를 사용하십시오.")
            ToolTip1.SetToolTip(ButtonRefresh, "서버 리스트 새로고침.")
            ToolTip1.SetToolTip(PanelRed, "핑이 250 이상인 모든 서버들")
            ToolTip1.SetToolTip(Label14, "핑이 250 이상인 모든 서버들")
            ToolTip1.SetToolTip(PanelYellow, "핑이 150~250 사이인 모든 서버들")
            ToolTip1.SetToolTip(Label13, "핑이 150~250 사이인 모든 서버들")
            ToolTip1.SetToolTip(PanelGreen, "핑이 150 이하인 모든 서버들")
            ToolTip1.SetToolTip(Label12, "핑이 150 이하인 모든 서버들")

            TabPage6.Text = "즐겨찾기"
            GroupBoxListFavorites.Text = "즐겨찾기 목록"
            GroupBoxAddServerFavorites.Text = "서버를 즐겨찾기에 추가"
            Label_ServerIP_favorites.Text = "IP 주소:"
            Label_Port_Favorites.Text = "포트:"
            Label_ServerNAme_Favorites.Text = "서버 이름:"
            Button_Join_server_favorites.Text = "서버 접속"
            Button_add_favorites.Text = "즐겨찾기에 추가"
            Button_Delete_Favorites.Text = "삭제"
            LinkLabelAdd_to_Favorites.Text = "즐겨찾기에 추가"
            ColumnHeader8.Text = "포트"
            ColumnHeader9.Text = "서버 이름"
            GroupBoxScreenSettings.Text = "게임 스크린 설정"
            CheckBoxAllowAdjustResolution.Text = "브라우저가 게임 해상도를 변경할지를 허가하기"
            RadioButtonFullScreen.Text = "전체화면"
            RadioButtonScreenWindowed.Text = "창 화면"
            ButtonSaveGameScreenSettings.Text = "저장"
            LinkLabelMapDownload.Text = "지도 다운로드"
            ' These three labels take English text in this block even though the neighboring
            ' map-download link is translated.
            Label6.Text = "Server:"
            Label7.Text = "Map:"
            Label40.Text = "Web site:"
            CheckBoxAutoDownloadMaps.Text = "Download maps automatically (works only on Tadmin or map_id_tool servers)"

            TabPage7.Text = "Player Stats"

            LabelObancredito0.Text = "This program is developed and maintained by"
            LabelObancredito2.Text = "and works thanks to"
        End If

        ' French block. It covers the same controls as the Spanish and English blocks, and its
        ' username label has no leading asterisk. A new language needs its own If block like this
        ' one, plus an item in ComboBoxChooseLanguage whose text is exactly the new code, because
        ' that text becomes Language.
        If Language = "FRA" Then
            Me.Text = "AA BROWSER v1.6.0 – Cet outil vous aidera à trouver des serveurs et des joueurs pour le jeu AA 2.8.5"
            TabPage2.Text = "Liste des serveurs"
            TabPage3.Text = "Boîte de dialogue/Événements"
            TabPage5.Text = "Serveur local/Pratique"
            TabPage1.Text = "Paramètres"
            TabPage4.Text = "Aide"
            LabelNumservers.Text = "Serveurs:"
            LabelNumPlayers.Text = "Joueurs:"
            ColumnHeader1.Text = "Type"
            ColumnHeaderCheats.Text = "Mode Cheats"
            ColumnHeader2.Text = "Nom du serveur"
            ColumnHeader3.Text = "Carte"
            ColumnHeader4.Text = "Joueurs"
            Label12.Text = "Excellente jouabilité (bon Ping)"
            Label13.Text = "Jouabilité moyenne/normale"
            Label14.Text = "Jouabilité inconnue"
            ButtonRefresh.Text = "Rafraichir"
            ButtonJoinServer.Text = "Se connecter"
            Label4.Text = "Nom de joueur:"
            Label3.Text = "MDP du serveur:"
            Label2.Text = "MDP Joueur Admin:"
            ColumnHeaderPlayers.Text = "Joueur"
            ColumnHeaderscore.Text = "Pointage"
            ColumnHeaderEnemy.Text = "Ennemis"
            ColumnHeaderLeader.Text = "Leader"
            ColumnHeaderGoal.Text = "Objectif"
            Label21.Text = "Dans cette section vous pouvez créer un serveur local (LAN) pour pratiquer seul ou avec des amis."
            GroupBoxCreateServer.Text = "Paramètres du serveur"
            Label15.Text = "Nom du serveur:"
            Label11.Text = "Choisir une carte:"
            Label16.Text = "Nombre de Tours par partie:"
            Label17.Text = "Durée des Tours (minutes):"
            Label18.Text = "Mot de passe du serveur"
            CheckBoxWeaponSlot.Text = "Ouvrir tous les espaces de jeu"
            CheckBoxCheats.Text = "Activer le mode Cheats"
            GroupBox6.Text = "Joueur Administrateur Info"
            Label19.Text = "Nom de Joueur Admin:"
            Label20.Text = "Mot de passe"
            ButtonLaunch_Server.Text = "Lancer le serveur"
            ButtonStopServer.Text = "Arrêter le serveur"
            ButtonRunGame.Text = "Run ArmyOps.exe"
            Label1.Text = "Chemin pour ArmyOps.exe"
            Label8.Text = "Port UDP:"
            Label9.Text = "(Changer seulement si le port est déjà utilisé)"
            Button2.Text = "Sauvegarder la configuration"
            LabelChooseLanguage.Text = "Langue:"
            CheckBoxServerinCMD.Text = "Démarrer le serveur en invite de commande (CMD)"


            ToolTip1.SetToolTip(ComboBoxUserName, "Maximum de 20 caractères sans aucun espace")
            ToolTip1.SetToolTip(TextBoxGamePassword, "Utiliser cette case si le serveur a un mot de passe.")
            ToolTip1.SetToolTip(TextBoxPlayerAdminPassword, "Utiliser cette case si vous voulez rejoindre le serveur comme Joueur Administrateur (Player Admin).")
            ToolTip1.SetToolTip(ButtonRefresh, "Mettre à jour la liste de serveurs.")
            ToolTip1.SetToolTip(PanelRed, "Tous les serveurs avec un ping supérieur à 250")
            ToolTip1.SetToolTip(Label14, "Tous les serveurs avec un ping supérieur à 250")
            ToolTip1.SetToolTip(PanelYellow, "Tous les serveurs avec un ping entre150 and 250")
            ToolTip1.SetToolTip(Label13, "Tous les serveurs avec un ping entre 150 and 250")
            ToolTip1.SetToolTip(PanelGreen, "Tous les serveurs avec un ping inférieur à 150")
            ToolTip1.SetToolTip(Label12, "Tous les serveurs avec un ping inférieur à 150")


            ' The favorites tab captions are translated here, unlike in the Dutch and German
            ' blocks, which reuse the English strings.
            TabPage6.Text = "Favoris"
            GroupBoxListFavorites.Text = "Liste des favoris"
            GroupBoxAddServerFavorites.Text = "Ajouter le serveur aux favoris"
            Label_ServerIP_favorites.Text = "Adresse IP:"
            Label_Port_Favorites.Text = "Port:"
            Label_ServerNAme_Favorites.Text = "Nom du serveur:"
            Button_Join_server_favorites.Text = "Se connecter au serveur"
            Button_add_favorites.Text = "Ajouter aux favoris"
            Button_Delete_Favorites.Text = "Effacer"
            LinkLabelAdd_to_Favorites.Text = "Ajouter aux favoris"
            ColumnHeader8.Text = "Port"
            ColumnHeader9.Text = "Nom du serveur"
            GroupBoxScreenSettings.Text = "Paramètres de l’écran de jeu"
            CheckBoxAllowAdjustResolution.Text = "Autoriser le programme à ajuster la résolution du jeu"
            RadioButtonFullScreen.Text = "Plein écran"
            RadioButtonScreenWindowed.Text = "Mode fenêtre"
            ButtonSaveGameScreenSettings.Text = "Sauvegarder"
            LinkLabelMapDownload.Text = "Télécharger une carte"
            Label6.Text = "Serveur:"
            Label7.Text = "Carte:"
            Label40.Text = "Site Web:"
            CheckBoxAutoDownloadMaps.Text = "Téléchargement automatique des cartes (fonctionne seulement sur Tadmin ou map_id_tool servers)"

            TabPage7.Text = "Stats joueur"

            ' Last block. When Language is FRA, these credit fragments are the final assignments
            ' before the routine returns, and nothing after the If blocks touches any control.
            LabelObancredito0.Text = "Ce programme est développé et maintenu par"
            LabelObancredito2.Text = "et fonctionne grâce à"
        End If

    End Sub

    ''' <summary>
    ''' Runs whenever the combo's selection changes. In WinForms that includes a selection set from
    ''' code, so a programmatic selection also rewrites the registry value and reapplies all
    ''' captions. It reads the combo's Text, which for a selected item is that item's displayed
    ''' string.
    ''' </summary>
    Private Sub ComboBoxChooseLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxChooseLanguage.SelectedIndexChanged
        ' Registry.SetValue creates the HKCU subkey if it does not exist and overwrites any
        ' existing Language value with the string. The write comes first, so the choice is saved
        ' even if a later step throws. Any text the combo shows is saved, including one
        ' ChangeLanguaje does not recognize.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "Language", ComboBoxChooseLanguage.Text)
        ' This must come before ChangeLanguaje, which reads Language to choose its block. With the
        ' two lines swapped, the form would be relabeled in the previously selected language.
        Language = ComboBoxChooseLanguage.Text
        ChangeLanguaje()
        ' Called last, once every caption and header already holds the new language, so whatever
        ' it computes from the form sees the updated texts rather than the old ones.
        ResizeListviewservers()

    End Sub

End Class
