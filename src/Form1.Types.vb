Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One query sent to a game server: the stopwatch time it went out and its four-digit ID.
    ''' </summary>
    Public Structure UDP_SendTime_and_Id
        Dim timesend As Long
        Dim ID As String
    End Structure

    ''' <summary>
    ''' One reply from a game server, as the listener fills it and the server list shows it.
    ''' </summary>
    Public Structure Server_Info
        Dim IP_Port As String
        Dim coop As String
        Dim Password As String
        Dim Cheats As String
        Dim hostnme As String
        Dim mapname As String
        Dim numplayers As String
        Dim maxplayers As String
        Dim PingC As Long
        Dim map_file_name As String
        Dim map_md5 As String
        Dim punkbuster As String
        Dim Tool As String
    End Structure

    Public Structure HonorProg
        Dim Honor As Integer
        Dim PointsNextLevel As Integer
    End Structure

    ''' <summary>
    ''' One line of the extra-info page: server name, two comm channels and a web site.
    ''' </summary>
    Public Structure srv_extra_info
        Dim server_name As String
        Dim comchannel1 As String
        Dim comchannel2 As String
        Dim web_site As String
    End Structure

    Public Delegate Sub D_LabelTotalScoreCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelTotalGoalCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelTotalLeaderCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelTotalEnemyCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelTotalKIACallBack(ByVal texto As String)
    Public Delegate Sub D_LabelTotalRoeCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelRankCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelNextRankCallBack(ByVal texto As String)
    Public Delegate Sub D_PictureBoxCurrentRankPCallBack(ByVal Imagen As Image)
    Public Delegate Sub D_PictureBoxNextRankCallBack(ByVal Imagen As Image)
    Public Delegate Sub D_LabelPointNextLevelCallBack(ByVal texto As String)
    Public Delegate Sub D_ProgressBarRankProg_MaximumCallBack(ByVal Entero As Integer)
    Public Delegate Sub D_ProgressBarRankProg_ValueCallBack(ByVal Entero As Integer)
    Public Delegate Sub D_LabelPointsNextRankCallBack(ByVal texto As String)
    Public Delegate Sub D_LabelHonorCallBack(ByVal texto As String)

End Class
