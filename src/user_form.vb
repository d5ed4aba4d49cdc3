Imports Microsoft.Win32.Registry
Imports Gecko
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System
Imports System.Net.WebRequestMethods
Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Text.ASCIIEncoding
Imports System.Security.Cryptography.MD5
Imports System.Security.Cryptography.SHA1
''' <summary>
''' Login dialog: url_to_upsta must be set before the form loads. output_resultado, output_IDp and
''' outpout_rememberme are only assigned when a login is accepted, just before the form closes, so a
''' caller reads them after the dialog returns.
''' </summary>
Public Class user_form

    Public url_to_upsta As String
    Public output_resultado As String
    ''' <summary>
    ''' Holds the password encrypted with the same key as the registry copy, and is set on every
    ''' accepted login whether or not Remember me is checked.
    ''' </summary>
    Public outpout_rememberme As String
    Public output_IDp As String
    Private bloginexitoso As Boolean

    Private Sub user_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bloginexitoso = False

        ' With no server URL the inputs and button are disabled, and the Shown handler reports the
        ' problem once the form is visible.
        If url_to_upsta = "" Then
            TextBoxPassword.Enabled = False
            TextBoxPlayerName.Enabled = False
            ButtonTrackPlayerScores.Enabled = False
            CheckBoxRememberMe.Enabled = False
        End If

        Dim RegistryValueRMU As String

        RegistryValueRMU = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", Nothing)

        ' GetValue returns Nothing when the value does not exist, and VB compares Nothing equal to
        ' an empty string, so on a first run the form exits here with empty fields.
        If RegistryValueRMU = "" Then
            Exit Sub
        End If

        If RegistryValueRMU = "True" Then
            ' Setting Checked raises CheckedChanged, which writes True back to the registry.
            CheckBoxRememberMe.Checked = True
            Dim RegistryValueUPN As String
            Dim RegistryValueUP As String
            RegistryValueUPN = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPlayerName", Nothing)
            RegistryValueUP = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", Nothing)

            ' The saved password must be decrypted with the same key string the login click uses
            ' to encrypt it.
            If Not (RegistryValueUPN = "") And Not (RegistryValueUP = "") Then
                TextBoxPlayerName.Text = RegistryValueUPN
                Dim mds As New Simple3Des("USER_ENCRYPTION_KEY")
                TextBoxPassword.Text = mds.DecryptData(RegistryValueUP)
            End If

        End If

        If RegistryValueRMU = "False" Then
            CheckBoxRememberMe.Checked = False
        End If

    End Sub

    Private Sub user_form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If url_to_upsta = "" Then
            MsgBox("Could not get url to server" & vbCrLf & vbCrLf & "try another time", MsgBoxStyle.Critical, "Login connection error")
        End If

    End Sub

    ''' <summary>
    ''' Sends data as an application/x-www-form-urlencoded body to url and returns the response
    ''' text. On any exception it shows a message box and returns the literal ERROR, which matches
    ''' none of the replies the login click checks for.
    ''' </summary>
    Private Function PHP(ByVal url As String, ByVal method As String, ByVal data As String)
        Try
            Dim datastream As Stream
            Dim binary As Byte()
            Dim webrequest As System.Net.WebRequest
            webrequest = System.Net.WebRequest.Create(url)
            webrequest.Method = method
            binary = System.Text.Encoding.UTF8.GetBytes(data)

            webrequest.ContentType = "application/x-www-form-urlencoded"
            webrequest.ContentLength = binary.Length

            datastream = webrequest.GetRequestStream()
            datastream.Write(binary, 0, binary.Length)
            datastream.Close()

            Dim resp As WebResponse = webrequest.GetResponse()
            datastream = resp.GetResponseStream()
            Dim respread As StreamReader = New StreamReader(datastream)
            Dim finaldata As String = respread.ReadToEnd
            respread.Close()
            datastream.Close()
            resp.Close()
            Return finaldata
        Catch ex As Exception
            ' ErrorToString gives the message of the current Err object, which the Catch has set;
            ' only the malformed-URL message is replaced with a shorter one.
            Dim errorText As String = ErrorToString()
            Select Case errorText
                Case "Invalid URI: The format of the URI could not be determined."
                    MsgBox("ERROR! URL ERROR")
                Case Else
                    MsgBox(errorText)
            End Select
            Return "ERROR"
        End Try

    End Function

    ''' <summary>
    ''' Prefix is one digit (1-8), two digits (10-98), then the random base valor1 (313-916). For
    ''' each 1-based position i, valor1 minus (i plus the character code) is reversed, a two-digit
    ''' number is inserted after its second character and a digit prepended. For example, with
    ''' valor1 500, "A" (65) at i=1 gives 434, reversed 434, then 43574 with 57 inserted, then
    ''' 343574 with 3 prepended.
    ''' </summary>
    Private Function EncodeLoginValue(ByVal cadena As String) As String
        Dim result As String = ""
        Dim rnd As New Random
        Dim valor1 As Integer = rnd.Next(313, 917)
        Dim num, num2 As Integer
        For i = 1 To Len(cadena)
            num = rnd.Next(10, 99)
            num2 = rnd.Next(0, 9)
            Dim entero As Integer = valor1 - (i + AscW(Mid(cadena, i, 1)))
            Dim tostr As String = StrReverse(entero)
            tostr = tostr.Insert(2, num)
            tostr = tostr.Insert(0, num2)
            result = result + tostr
        Next
        Dim primer As String
        primer = rnd.Next(1, 9).ToString
        Dim segundo As Integer = rnd.Next(10, 99)
        result = primer & segundo.ToString & valor1.ToString & result
        Return result
    End Function

    ''' <summary>
    ''' Hashes the bytes of the string in the system default code page and returns the 32-character
    ''' lowercase hex digest, so non-ASCII text can hash differently on machines with different code
    ''' pages.
    ''' </summary>
    Private Function GetMD5(ByVal Datos As String) As String
        Dim returnValue As New System.Text.StringBuilder()
        Dim result As Byte() = System.Text.Encoding.Default.GetBytes(Datos)
        result = System.Security.Cryptography.MD5.Create().ComputeHash(result)
        For i As Integer = 0 To result.Length - 1
            returnValue.Append(result(i).ToString("x2"))
        Next
        Return returnValue.ToString
    End Function

    Private Sub ButtonTrackPlayerScores_Click(sender As Object, e As EventArgs) Handles ButtonTrackPlayerScores.Click

        If TextBoxPlayerName.Text = "" Then
            MsgBox("Playername is empty", MsgBoxStyle.Exclamation, "Empty fields")
            Exit Sub
        End If

        If TextBoxPassword.Text = "" Then
            MsgBox("Password is empty", MsgBoxStyle.Exclamation, "Empty fields")
            Exit Sub
        End If

        ' Each field gets its own random base and filler digits, so identical credentials produce
        ' a different request body on every click.
        Dim input1 As String = EncodeLoginValue(TextBoxPlayerName.Text)
        Dim input2 As String = EncodeLoginValue(TextBoxPassword.Text)

        'HACER LOGIN

        Dim LoginResponse As String = PHP(url_to_upsta, "POST", "PlayerName=" & input1 & "&" & "Pass=" & input2)

        ' A successful reply has the form mdc:code;admin;ID;name;value, with at least five fields
        ' separated by semicolons.
        If InStr(LoginResponse, "mdc:") Then

            Dim RecibirArr() As String = LoginResponse.Split(";")
            Dim AML = Replace(RecibirArr(0), "mdc:", "")
            Dim IsAdmin As String = RecibirArr(1)
            Dim PlayerID As String = RecibirArr(2)
            Dim PlayerNames As String = RecibirArr(3)
            Dim MD5Server As String = RecibirArr(4)
            ' The expected code is the MD5 of admin, ID and name joined by commas, followed by the
            ' literal otro_texto and the fifth field. Because GetMD5 returns lowercase hex, the
            ' server's code must be lowercase too.
            Dim MD5Server2 As String = GetMD5(IsAdmin & "," & PlayerID & "," & PlayerNames & "otro_texto" & MD5Server)

            ' Cases are tried in order, so a code of 2 is taken by the empty first case. A code of
            ' 1, or any value that is not the hash, also leaves the form open.
            Select Case AML

                Case "2"

                Case MD5Server2

                    ' The returned name must equal the typed name exactly; otherwise nothing is
                    ' stored and no message is shown.
                    If PlayerNames = TextBoxPlayerName.Text Then
                        Dim EncryptResult As New Simple3Des("RESULT_ENCRYPTION_KEY")
                        Dim EncryptLoginData As New Simple3Des("USER_ENCRYPTION_KEY")
                        output_resultado = EncryptResult.EncryptData(PlayerNames & ";" & IsAdmin & ";" & PlayerID)
                        ' output_IDp keeps the fifth field unencrypted, while output_resultado
                        ' holds name;admin;ID encrypted under a separate key.
                        output_IDp = MD5Server
                        PlayerNames = ""
                        IsAdmin = ""
                        PlayerID = ""
                        If CheckBoxRememberMe.Checked = True Then
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPlayerName", TextBoxPlayerName.Text)
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", EncryptLoginData.EncryptData(TextBoxPassword.Text))
                        End If
                        outpout_rememberme = EncryptLoginData.EncryptData(TextBoxPassword.Text)
                        Me.Close()
                    End If

                Case "1"

            End Select

        End If

        ' These replies turn off Remember me in the registry but leave the checkbox and any saved
        ' name and password as they are.
        If LoginResponse = "user_error" Then

            MsgBox("Wrong Playername or password", MsgBoxStyle.Critical, "Error")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "False")
        End If

        If LoginResponse = "uscod_error" Then

            MsgBox("database fails, try again", MsgBoxStyle.Critical, "Error")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "False")
        End If

        If LoginResponse = "disabled_user" Then

            MsgBox("your account is disabled" & vbCrLf & vbCrLf & "check your email to activate your account", MsgBoxStyle.Critical, "Error")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "False")
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Dim S As String = "http://community.example/stracking/signup.php"
        System.Diagnostics.Process.Start(S)

    End Sub

    Private Sub CheckBoxRememberMe_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxRememberMe.CheckedChanged

        ' Checking only records the flag; the name and password themselves are saved at the next
        ' accepted login.
        If CheckBoxRememberMe.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "True")
            Exit Sub
        End If

        ' Unchecking clears the saved password but keeps UserPlayerName, and with the flag False
        ' the Load handler restores neither.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "RemembermeUser", "False")
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\aao285brow", "UserPass", "")

    End Sub
End Class
