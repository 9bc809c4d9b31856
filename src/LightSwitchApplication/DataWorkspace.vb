Namespace LightSwitchApplication

    ''' <summary>
    ''' A unit of work over the application's data sources. Its NorthwindData service, and with it
    ''' one object context, is made on first use by the application's data service factory.
    ''' </summary>
    Public NotInheritable Class DataWorkspace
        Implements Global.Microsoft.LightSwitch.IDataWorkspace

        Private _NorthwindData As NorthwindData

        Public ReadOnly Property NorthwindData() As NorthwindData
            Get
                If Me._NorthwindData Is Nothing Then
                    Me._NorthwindData = Global.LightSwitchApplication.Application.Current.CreateDataService(Of NorthwindDataService)(Me)
                End If
                Return Me._NorthwindData
            End Get
        End Property
    End Class

End Namespace
