Imports System.IO
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net.NetworkInformation 'to test if there is Internet connection

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Column 0 is the default sort column until the user picks another.
    ''' </summary>
    Dim sortCol As Integer = 0
    Dim list_IP_servers As New List(Of String)
    Dim list_servers_extra_info As New List(Of srv_extra_info)
    ''' <summary>
    ''' A fixed ten-byte payload kept as a field, so every query sends the same bytes.
    ''' </summary>
    Dim sendbytes() As Byte = {&HFE, &HFD, &H00, &H43, &H4F, &H52, &H59, &HFF, &HFF, &H00}
    Dim refresbuttcont As Integer = 5
    Dim NumPlayersFound As Integer = 0
    Dim stopWatch_ As New System.Diagnostics.Stopwatch
    Dim server_in_cmd As Boolean = False 'says if AA engine is running inside the aa285binary or not
    Dim LaunchServerButtonHit As Boolean = False 'Required to know if the user pressed this button, because if user hit exit to desktop, then some steps on exit that are not needed are not done.
    Dim ResizeListviewServer_RunOnce As Boolean = False
    Dim Radio_button_Internet_RunOnce As Boolean = False 'Flag to know if we have run once the code to get model's in server that the client has downloaded to play that model
    Dim current_aaobrow_version As String = ""
    Dim force_outdated_browser_closure As String = "0"
    Dim notify_new_version As String = "0"
    Dim url_to_browser_login As String = ""
    Dim IExplorer_version As Integer = 0 'Version system IE: 7, 8, 9, 10,11 etc.
    Dim player_honor As Integer = 15 'Honor of the player signed in to the stats site. Default: 15, the lowest honor
    Dim encoded_player_data As String = "" 'That player's honor and sign-in data, RSA-encoded
    Dim encoded_player_data_checksum As String = "" 'Checksum of encoded_player_data
    Dim glo_encrypted_login_result As String = "" 'Global var: the sign-in form's encrypted result, read by Timer4
    Dim TrackPlayerStats As Boolean = False 'Global var
    Dim glo_usu_contrasena As String = "" 'Global var
    Dim glo_jugadorid As String = "" 'Global var
    Dim enlace_comm_channel1 As String = "" 'Global var
    Dim enlace_comm_channel2 As String = "" 'Global var
    Dim enlace_web_site As String = "" 'Global var
    Dim glo_end_loop_udplistener As Boolean = False 'Global flag to end the listener thread (receives udp data)
    Dim DarkTheme_conmutador_listviewservers As Boolean = True
    Dim List_Vars_to_cal_ping As New List(Of UDP_SendTime_and_Id)
    Dim stopWatch1 As New System.Diagnostics.Stopwatch
    Dim List_Ping_Cal As New List(Of Long)
    Dim Username_list As New List(Of String)
    Dim List_Server_Info As New List(Of Server_Info)
    Dim Cola_Server_info As New Queue(Of Server_Info)
    Dim server_process As Process = New Process() 'the LAN server started with its output shown in the log box

    ''' <summary>
    ''' InitializeComponent must run first, because the form's controls do not exist before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, even if releasing the
        ' designer components throws.
        Try
            ' disposing is False when called from the finalizer, where other managed objects must
            ' not be touched; components stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
