''' <summary>
''' Sealed splash form whose load handler only reads the application's title.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.Info.Title <> "" Then
        End If
    End Sub
End Class
