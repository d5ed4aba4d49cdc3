' Creates a Gecko profile folder beside the executable if needed, points XPCOM at it, and then
' initializes the engine before the application starts.
Imports Gecko

Namespace My
Partial Class MyApplication
	Protected Overrides Function OnStartup(ByVal eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
		Dim profiledirectory As String = My.Application.Info.DirectoryPath & "\Flibrary\Profile"
		If Not System.IO.Directory.Exists(profiledirectory) Then
			System.IO.Directory.CreateDirectory(profiledirectory)
		End If
		Gecko.Xpcom.ProfileDirectory = profiledirectory
		Gecko.Xpcom.Initialize("Flibrary")
		' Returning True lets startup continue, whereas returning False would cancel it.
		Return True
	End Function

End Class
End Namespace
