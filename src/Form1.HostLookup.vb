' Resolves a fixed host name, or any name passed in, through DNS to the text of its first address,
' returning an empty string whenever lookup fails.
Imports System.Net
Imports Gecko
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "button1"   'boton de prueba por el momento para algun desastre de debugueo

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
#End Region

#Region "get rapid fire ip adress"
    Private Function Get_Rapidfire_IP_adress() As String

        Try

            Dim entry As IPHostEntry = Dns.GetHostByName("gameserver.example")
            Dim addresses() As IPAddress = entry.AddressList

            ' Only the first address is used; an empty list makes this index throw, which the
            ' Catch turns into the empty result.
            Return addresses(0).ToString

        Catch ex As Exception
            Return ""
        End Try


    End Function
#End Region

#Region "get ip adress from name"
    Private Function Get_IP_adress_From_Domain_Name(ByVal domain As String) As String

        Try

            Dim entry As IPHostEntry = Dns.GetHostByName(domain)
            Dim addresses() As IPAddress = entry.AddressList

            Return addresses(0).ToString

        Catch ex As Exception
            ' Callers see failure only as this empty string, never as an exception.
            Return ""
        End Try

    End Function

#End Region

End Class
