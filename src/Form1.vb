' Declares the designer-side half of Form1, a Windows Forms window that shows player rank and
' honor progress, a server list with an edit panel, link labels and an embedded Gecko browser. The
' rest is form-level state for a UDP client, the server picked from the list, ping bookkeeping, a
' worker thread, language choice and three encrypted URL strings. No methods appear here, so every
' field starts at its type's default, Nothing, 0 or False, until other code assigns it. The
' Imports apply only to this file.
Imports IWshRuntimeLibrary
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Media
Imports System.Net.Mail
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handlers in the other part of the partial class
    ''' can attach with Handles clauses. Renaming a field here breaks any Handles clause that names
    ''' it.
    ''' </summary>
    Friend WithEvents LabelTotalGoal As System.Windows.Forms.Label
    Friend WithEvents LabelPointsNextRank As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LabelRank As System.Windows.Forms.Label
    Friend WithEvents PictureBoxNextRank As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTotalScore As System.Windows.Forms.Label
    Friend WithEvents LabelPointNextLevel As System.Windows.Forms.Label
    Friend WithEvents LabelHonor As System.Windows.Forms.Label
    Friend WithEvents LabelNextRank As System.Windows.Forms.Label
    Friend WithEvents ProgressBarRankProg As System.Windows.Forms.ProgressBar
    Friend WithEvents ImageListRank As System.Windows.Forms.ImageList
    Friend WithEvents PictureBoxCurrentRankP As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPlayerName As System.Windows.Forms.Label
    Friend WithEvents ColumnHeaderHonor As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderMD5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxEditServer As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxPlayerAdminPassEdit As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGamePassEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBoxServerNameEdit As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSaveEdit As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPortEdit As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIP_addrEdit As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBoxEditServer As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonUpdateMapList As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ButtonAccount As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly, unlike code that runs on Newhilo.
    ''' </summary>
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelUpdateStats As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelMoreDetailsPlayer As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonBorraNombreUsuario As System.Windows.Forms.Button
    Friend WithEvents ColumnHeaderMapFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkLabelHOGsite As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel82ndDallas As System.Windows.Forms.LinkLabel
    Friend WithEvents ColumnHeaderPB As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelCommChannel_1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelServerName As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelCommChannel_2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelServerWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBoxAutoDownloadMaps As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeaderTool As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelObancredito0 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LabelObancredito1 As System.Windows.Forms.Label
    Friend WithEvents LabelObancredito2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTheme As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This control comes from the external Gecko library rather than System.Windows.Forms, so the
    ''' project must reference that assembly for the form to build.
    ''' </summary>
    Friend WithEvents GeckoWebBrowser1 As Gecko.GeckoWebBrowser

    ''' <summary>
    ''' This holds a reference to one of the list's ColumnHeader objects and is Nothing until first
    ''' assigned, so code that reads it must allow for Nothing.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' A UdpClient owns an operating-system socket. It is Nothing until constructed, and it should
    ''' be closed before it is replaced or the form goes away.
    ''' </summary>
    Dim QR_UDP_Client As UdpClient
    ''' <summary>
    ''' UdpClient.Receive takes its IPEndPoint argument ByRef and overwrites it with the sender's
    ''' address, so after a receive this holds the remote host rather than whatever was set before.
    ''' </summary>
    Dim endPointRecive As IPEndPoint
    Dim ArmyOpsexePath As String
    Dim UDP_Port As Integer
    Dim UsersFilePath As String
    Dim pagecode As String 'variable to use in "Set_server_extra_info(Byref xxxhtmlxxx)"
    Dim ID_Ping_code As Integer 'unique identifier for each ping sent, when reading PingReply use this to get the Sendtime from a list
    Dim Selected_server_Name As String 'used to store server name obtained when a cell is clicked on listviewservers
    Dim Selected_Server_IP As String 'used to store server ip obtained when a cell is clicked on listviewservers
    ''' <summary>
    ''' As an Integer this reads 0 until a server is selected. Unlike the two string fields above,
    ''' it cannot be Nothing, so 0 is the only sign that nothing has been picked.
    ''' </summary>
    Dim Selected_ServerGame_Port As Integer
    ''' <summary>
    ''' Controls belong to the UI thread, so code running on this thread must go through Invoke or
    ''' BeginInvoke to update them.
    ''' </summary>
    Dim Newhilo As System.Threading.Thread 'thread for diferent purposes , checking updates,, etc
    ''' <summary>
    ''' A Long is 64-bit, so it holds millisecond counts well beyond the Integer range.
    ''' </summary>
    Dim Ping_ As Long
    Dim Language As String 'Code for Language , at this time values coule be EN,DE,ES,KO,HO
    Dim Is_resizing As Boolean  'used in ListviewServers_Resize_event,. determinates if listviewservers is resizing, sub should do only once , variable , sub should do only once
    ''' <summary>
    ''' These three strings stay Nothing until assigned, so any code that reads them first gets
    ''' Nothing rather than a usable address.
    ''' </summary>
    Dim encrypted_login_url As String
    Dim encrypted_update_stats_url As String
    Dim encrypted_player_details_url As String

    ''' <summary>
    ''' Unlike the Dim fields above, which are Private, this field is Public, so code outside the
    ''' form can read or replace it.
    ''' </summary>
    Public Vars_to_cal_ping As UDP_SendTime_and_Id

End Class
