' Stand-in for the hosting runtime, which can't be had here: the public types of its core
' namespaces, holding only what the application's files and their host (example, tests) call.

Imports System.Collections.ObjectModel

Namespace Microsoft.LightSwitch

    Public Interface IApplication(Of TDataWorkspace As IDataWorkspace)
        Function CreateDataWorkspace() As TDataWorkspace
    End Interface

    ''' <summary>A unit of work: one data service, and so one object context, per data source.</summary>
    Public Interface IDataWorkspace
    End Interface

    Public Interface IDataService
        ReadOnly Property Details As IDataServiceDetails
    End Interface

    Public Interface IDataServiceDetails
        ReadOnly Property DataWorkspace As IDataWorkspace
    End Interface

    Public Interface IDataServiceQueryable(Of T)
        Inherits IQueryable(Of T)
    End Interface

    ''' <summary>Collects the errors that an entity's property rules find before a save.</summary>
    Public NotInheritable Class EntityValidationResultsBuilder
        Friend ReadOnly Errors As New List(Of String)

        Public Sub AddPropertyError(message As String)
            Errors.Add(message)
        End Sub
    End Class

    ''' <summary>Collects the errors that an entity set's rule finds in an entity before a save.</summary>
    Public NotInheritable Class EntitySetValidationResultsBuilder
        Friend ReadOnly Errors As New List(Of String)

        Public Sub AddEntityError(message As String)
            Errors.Add(message)
        End Sub
    End Class

    Public NotInheritable Class QueryExecutingDescriptor
        Friend Sub New(queryName As String)
            Me.QueryName = queryName
        End Sub

        Public ReadOnly Property QueryName As String
    End Class

    Public NotInheritable Class QueryExecutedDescriptor
        Friend Sub New(queryName As String)
            Me.QueryName = queryName
        End Sub

        Public ReadOnly Property QueryName As String
    End Class

    Public NotInheritable Class QueryExecuteFailedDescriptor
        Friend Sub New(queryName As String, [error] As Exception)
            Me.QueryName = queryName
            Me.Error = [error]
        End Sub

        Public ReadOnly Property QueryName As String
        Public ReadOnly Property [Error] As Exception
    End Class

End Namespace

Namespace Microsoft.LightSwitch.Internal

    ''' <summary>A stored object that an application entity wraps; its host is that entity's details.</summary>
    Public Interface IEntityImplementation
        ReadOnly Property Host As IEntityImplementationHost
        Sub Initialize(host As IEntityImplementationHost)
    End Interface

    Public Interface IEntityImplementationHost
        Sub RaisePropertyChanged(propertyName As String)
    End Interface

    Public Interface ITypeMappingProvider
        Function GetImplementationType(definitionType As Type) As Type
    End Interface

    Public Interface IDataServiceFactory
        Function CreateDataService(Of TDataService As IDataService)(dataWorkspace As IDataWorkspace) As TDataService
    End Interface

    Public Interface IDataServiceImplementation
        ReadOnly Property ObjectContext As ObjectContext
        Function CreateEntityImplementation(Of T As Class)() As IEntityImplementation
    End Interface

End Namespace

Namespace Microsoft.LightSwitch.Security

    Public NotInheritable Class ApplicationPermissions
        Private Sub New()
        End Sub

        ''' <summary>The runtime's built-in permission; the application defines no others.</summary>
        Public Shared ReadOnly Property AllPermissions As New ReadOnlyCollection(Of String)({"Microsoft.LightSwitch.Security:SecurityAdministration"})
    End Class

End Namespace
