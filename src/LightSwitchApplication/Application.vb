Namespace LightSwitchApplication

    ''' <summary>
    ''' The server application. The host keeps one, Current, which opens the data workspaces.
    ''' </summary>
    Public NotInheritable Class Application
        Inherits Global.Microsoft.LightSwitch.Server.ServerApplication(Of DataWorkspace)

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Current() As New Application()
    End Class

End Namespace
