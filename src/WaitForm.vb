Imports Microsoft.Win32.Registry

Friend Class WaitForm

    ''' <summary>
    ''' Sets the caption and both labels from the Language value under the program's
    ''' HKEY_CURRENT_USER key. Five codes are recognized; any other value, or a missing one, leaves
    ''' the designer text in place.
    ''' </summary>
    Private Sub WaitForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps this window above other top-level windows.
        Me.TopMost = True
        Dim RegistryValue As Object
        RegistryValue = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\aao285brow", "Language", Nothing)

        If RegistryValue = "ESP" Then
            Me.Text = "Explorador se servidores de AA 2.8.5"
            Label1.Text = "Por Favor Espere..."
            Label2.Text = "Obteniendo lista de servidores"
        End If

        ' The checks are separate If blocks rather than ElseIf, but one value can equal at most
        ' one code, so at most one block runs.
        If RegistryValue = "ENG" Then
            Me.Text = "AA 2.8.5 Server Browser"
            Label1.Text = "Please Wait..."
            Label2.Text = "Getting list of servers"
        End If

        If RegistryValue = "DUT" Then
            Me.Text = "AA 2.8.5 Server Browser"
            Label1.Text = "Even wachten alstublieft..."
            Label2.Text = "Lijst met servers wordt geladen"
        End If

        If RegistryValue = "DEU" Then
            Me.Text = "AA 2.8.5 Server Browser"
            Label1.Text = "Bitte warten..."
            Label2.Text = "Liste der Server wird heruntergeladen"
        End If

        If RegistryValue = "KOR" Then
            Me.Text = "AA 2.8.5 Server Browser"
            Label1.Text = "잠시 기다려주십시오..."
            Label2.Text = "서버 목록 불러오기"
        End If

    End Sub

End Class
