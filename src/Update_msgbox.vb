Imports System.IO

''' <summary>
''' Update prompt form; the caller must set Language and AAbrow_ver before showing it, because the
''' Load handler reads both to build the localized text.
''' </summary>
Public Class Update_msgbox

    ''' <summary>
    ''' Version text shown in the prompt as given, and passed through SafeVersionText before it is
    ''' placed in the update command line.
    ''' </summary>
    Public Property AAbrow_ver As String
    ''' <summary>
    ''' Compared case-sensitively with exactly "ENG", "ESP", "DUT", "DEU", "KOR" and "FRA"; any
    ''' other value, including Nothing, leaves the designer text in place and makes ButtonYes show
    ''' no message and launch nothing.
    ''' </summary>
    Public Property Language As String

    ''' <summary>
    ''' Each language block is a separate If rather than ElseIf, but the codes are distinct, so at
    ''' most one block runs.
    ''' </summary>
    Private Sub Update_msgbox_Load(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) _
            Handles MyBase.Load
        ' GrowAndShrink lets the form fit its labels, whose width changes with the language and
        ' the length of the version string.
        AutoSize = True
        AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink

        If Language = "ENG" Then
            ' The version is concatenated unfiltered here because it only ends up as label text,
            ' not on a command line.
            Me.Label1.Text = "A new version (" & AAbrow_ver & ") of the server browser has been detected"
            Me.Label2.Text = "Do you want to update to this new version?"
            Me.ButtonYes.Text = "YES"
            Me.ButtonNo.Text = "NO"
            Me.Text = "Update Server Browser"
        End If
        If Language = "ESP" Then
            Me.Label1.Text = "Se ha detectado una nueva versión (" & AAbrow_ver & ") del explorador de servidores"
            Me.Label2.Text = "¿Quieres actualizar a la nueva versión?"
            Me.ButtonYes.Text = "SI"
            Me.ButtonNo.Text = "NO"
            Me.Text = "Actualizar el explorador de servidores"
        End If

        ' The "DUT", "DEU" and "KOR" blocks set the same English text as "ENG", so those users see
        ' the English prompt.
        If Language = "DUT" Then
            Me.Label1.Text = "A new version (" & AAbrow_ver & ") of the server browser has been detected"
            Me.Label2.Text = "Do you want to update to this new version?"
            Me.ButtonYes.Text = "YES"
            Me.ButtonNo.Text = "NO"
            Me.Text = "Update Server Browser"
        End If

        If Language = "DEU" Then
            Me.Label1.Text = "A new version (" & AAbrow_ver & ") of the server browser has been detected"
            Me.Label2.Text = "Do you want to update to this new version?"
            Me.ButtonYes.Text = "YES"
            Me.ButtonNo.Text = "NO"
            Me.Text = "Update Server Browser"
        End If

        If Language = "KOR" Then
            Me.Label1.Text = "A new version (" & AAbrow_ver & ") of the server browser has been detected"
            Me.Label2.Text = "Do you want to update to this new version?"
            Me.ButtonYes.Text = "YES"
            Me.ButtonNo.Text = "NO"
            Me.Text = "Update Server Browser"
        End If

        If Language = "FRA" Then
            Me.Label1.Text = "Une nouvelle version (" & AAbrow_ver & ") du programme a été détectée"
            Me.Label2.Text = "Souhaitez-vous passer à la nouvelle version ?"
            Me.ButtonYes.Text = "OUI"
            Me.ButtonNo.Text = "NON"
            Me.Text = "Mise à jour du programme Server Browser"
        End If

    End Sub

    ''' <summary>
    ''' Declining only closes the form; nothing is downloaded or started.
    ''' </summary>
    Private Sub ButtonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNo.Click
        Me.Close()
    End Sub

    ' Keeps only characters that are safe to place on a cmd.exe command line.
    Private Shared Function SafeVersionText(ByVal value As String) As String
        ' If turns Nothing into an empty string, so the regex never receives null. The hyphen at
        ' the end of the class is literal, so it is kept. For example, "2.1.0-beta" is returned
        ' unchanged, while "2.1&x|y" becomes "2.1xy" because & and | are removed.
        Return System.Text.RegularExpressions.Regex.Replace(If(value, ""), "[^0-9A-Za-z._ -]", "")
    End Function

    ''' <summary>
    ''' Checks that both helper programs exist, then hands the whole update to a cmd.exe script and
    ''' closes. Process.Start returns as soon as cmd.exe starts, so the download and extraction
    ''' carry on after this form is gone.
    ''' </summary>
    Private Sub ButtonYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYes.Click
        Dim strFileName_wget As String
        Dim strFileName_zip As String
        ' Both helpers are looked up in Environment.CurrentDirectory, not the executable's folder.
        ' The child cmd.exe starts in that same directory, where the script's relative names
        ' aao_wget.exe and 7za.exe are resolved.
        strFileName_wget = String.Format("{0}\aao_wget.exe", Environment.CurrentDirectory)

        ' If the downloader is missing, the error is shown in the chosen language and the form
        ' stays open, so the user can still press No.
        If Not File.Exists(strFileName_wget) Then
            If Language = "ENG" Then MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            If Language = "ESP" Then MsgBox("La acción no se puede completar. aao_wget.exe no existe", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            If Language = "DUT" Then MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            If Language = "DEU" Then MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            If Language = "KOR" Then MsgBox("Action cannot be completed. aao_wget.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            If Language = "FRA" Then MsgBox("L’opération ne peut être complétée. aao_wget.exe est manquant", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        Else
            ' 7za.exe is checked only after aao_wget.exe is found, so a click shows at most one
            ' error message.
            strFileName_zip = String.Format("{0}\7za.exe", Environment.CurrentDirectory)

            If Not File.Exists(strFileName_zip) Then
                If Language = "ENG" Then MsgBox("Action cannot be completed. 7za.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                If Language = "ESP" Then MsgBox("La acción no se puede completar. 7za.exe no existe", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                If Language = "DUT" Then MsgBox("Action cannot be completed. 7za.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                If Language = "DEU" Then MsgBox("Action cannot be completed. 7za.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                If Language = "KOR" Then MsgBox("Action cannot be completed. 7za.exe is missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                If Language = "FRA" Then MsgBox("L’opération ne peut être complétée. 7za.exe est manquant", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Else
                ' /c makes the window close after the last command. The script ends the running
                ' browser by image name, downloads the zip while appending wget output to
                ' SB_download.log, ends the browser again in case it was restarted during the
                ' download, and extracts with "e" (flat, no folders) and -y (overwrite without
                ' asking). It then waits one second and restarts the browser; the first quoted
                ' argument to start is the window title, which start needs before a quoted program
                ' path. Each & runs the next command whatever the previous one returned, so
                ' extraction and restart are attempted even when the download fails. The version
                ' is filtered because & or | in it would split the line into extra commands.
                If Language = "ENG" Then Process.Start("cmd.exe", "/c echo   *** UPDATING THE SERVER BROWSER FOR AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Downloading: Server Browser " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo DO NOT CLOSE THIS WINDOW !!! " _
                                + "& echo. " _
                                + "& echo It will close automatically when the process is finished " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Same command sequence as the English script; only the echoed messages are in
                ' Spanish.
                If Language = "ESP" Then Process.Start("cmd.exe", "/c echo   *** ACTUALIZANDO EL EXPLORADOR DE SERVIDORES PARA AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Descargando: Explorador de servidores " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo NO CIERRES ESTA VENTANA !!! " _
                                + "& echo. " _
                                + "& echo Se cerrara automáticamente cuando el proceso termine " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Same English script as "ENG", matching the English labels set for this code in
                ' the Load handler.
                If Language = "DUT" Then Process.Start("cmd.exe", "/c echo   *** UPDATING THE SERVER BROWSER FOR AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Downloading: Server Browser " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo DO NOT CLOSE THIS WINDOW !!! " _
                                + "& echo. " _
                                + "& echo It will close automatically when the process is finished " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Same English script as "ENG".
                If Language = "DEU" Then Process.Start("cmd.exe", "/c echo   *** UPDATING THE SERVER BROWSER FOR AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Downloading: Server Browser " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo DO NOT CLOSE THIS WINDOW !!! " _
                                + "& echo. " _
                                + "& echo It will close automatically when the process is finished " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Same English script as "ENG".
                If Language = "KOR" Then Process.Start("cmd.exe", "/c echo   *** UPDATING THE SERVER BROWSER FOR AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Downloading: Server Browser " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo DO NOT CLOSE THIS WINDOW !!! " _
                                + "& echo. " _
                                + "& echo It will close automatically when the process is finished " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Same command sequence with French messages; only the echo text differs from the
                ' English script.
                If Language = "FRA" Then Process.Start("cmd.exe", "/c echo   *** MISE À JOUR DU PROGRAMME SERVER BROWSER POUR AAO 2.8.5 ***" _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& echo.  " _
                                + "& echo Téléchargement : Server Browser " + SafeVersionText(AAbrow_ver) _
                                + " & echo. " _
                                + "& echo NE PAS FERMER CETTE FENÊTRE!!! " _
                                + "& echo. " _
                                + "& echo Cette fenêtre se fermera automatiquement lorsque la mise à jour sera finie " _
                                + "& echo. " _
                                + "& aao_wget.exe -a SB_download.log -v --show-progress -O auto_update_sb.zip http://serverlist.example/sb/auto_update_sb/auto_update_sb.zip " _
                                + "& echo. " _
                                + "& taskkill /F /IM ""AA 2.8.5 Server Browser.exe"" >nul " _
                                + "& 7za.exe e auto_update_sb.zip -y " _
                                + "& timeout 1 > NUL & start ""AA Server Browser"" ""AA 2.8.5 Server Browser.exe""")
                ' Runs only when both helpers exist, and also when the Language code matched no
                ' block and nothing was launched. The script's taskkill ends every process with
                ' that image name, which includes this program if it runs under that name.
                Me.Close()
            End If
        End If

    End Sub
End Class
