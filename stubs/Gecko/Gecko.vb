' Stand-in for the Gecko web browser engine (a renderer no registry here serves): only the members the
' browser calls. It renders nothing; Navigate keeps the address and shows it in the control.
Imports System.Windows.Forms

Public Class Xpcom
    Public Shared Property ProfileDirectory As String

    ''' <summary>
    ''' Initialize does nothing in this stub, while Gecko's starts its engine from binDirectory;
    ''' Navigate also loads no page here.
    ''' </summary>
    Public Shared Sub Initialize(ByVal binDirectory As String)
    End Sub
End Class

Public Class GeckoPreferences
    Public Shared ReadOnly Property User As New GeckoPreferences
    Private ReadOnly values As New Dictionary(Of String, Object)

    Default Public Property Item(ByVal name As String) As Object
        Get
            Return If(values.ContainsKey(name), values(name), Nothing)
        End Get
        Set(ByVal value As Object)
            values(name) = value
        End Set
    End Property
End Class

Public Class CertOverrideService
    Private Shared ReadOnly service As New CertOverrideService

    Public Event ValidityOverride As EventHandler(Of Events.CertOverrideEventArgs)

    Public Shared Function GetService() As CertOverrideService
        Return service
    End Function
End Class

Public Class GeckoWebBrowser
    Inherits Control

    Public Property FrameEventsPropagateToMainWindow As Boolean
    Public Property UseHttpActivityObserver As Boolean

    Public Event NSSError As EventHandler(Of Events.GeckoNSSErrorEventArgs)

    Public Sub Navigate(ByVal url As String)
        Text = url
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor)
    End Sub
End Class

Namespace Events
    Public Class CertOverrideEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    Public Class GeckoNSSErrorEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class
End Namespace
