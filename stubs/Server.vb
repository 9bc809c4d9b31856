' Stand-in for the hosting runtime, which can't be had here: its server side, that is, the entries of
' the server rule hooks, the host's application object, which composes the application's MEF exports,
' and the bases of the generated endpoint, data service implementation and factory.

Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports System.Configuration
Imports System.Data.Entity.Core.EntityClient
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace Microsoft.LightSwitch.Details.Framework.Server

    ''' <summary>The server rules of one entity set, bound by position and registered by name.</summary>
    Public NotInheritable Class EntitySetEntry(Of TDataService, TEntity)
        Implements ISetHooks

        Private ReadOnly canInsert, canUpdate, canDelete, canRead As Func(Of TDataService, Boolean)
        Private ReadOnly inserting, inserted, updating, updated, deleting, deleted As Action(Of TDataService, TEntity)
        Private ReadOnly validate As Action(Of TDataService, TEntity, EntitySetValidationResultsBuilder)
        Private ReadOnly filter As Func(Of TDataService, Expression(Of Func(Of TEntity, Boolean)))

        Public Sub New(name As String,
                       canInsert As Func(Of TDataService, Boolean), canUpdate As Func(Of TDataService, Boolean), canDelete As Func(Of TDataService, Boolean), canRead As Func(Of TDataService, Boolean),
                       inserting As Action(Of TDataService, TEntity), inserted As Action(Of TDataService, TEntity),
                       updating As Action(Of TDataService, TEntity), updated As Action(Of TDataService, TEntity),
                       deleting As Action(Of TDataService, TEntity), deleted As Action(Of TDataService, TEntity),
                       validate As Action(Of TDataService, TEntity, EntitySetValidationResultsBuilder),
                       filter As Func(Of TDataService, Expression(Of Func(Of TEntity, Boolean))))
            Me.canInsert = canInsert
            Me.canUpdate = canUpdate
            Me.canDelete = canDelete
            Me.canRead = canRead
            Me.inserting = inserting
            Me.inserted = inserted
            Me.updating = updating
            Me.updated = updated
            Me.deleting = deleting
            Me.deleted = deleted
            Me.validate = validate
            Me.filter = filter
            EntryRegistry.Register(GetType(TDataService), name, Me)
        End Sub

        Private Function RunCanRead(service As Object) As Boolean Implements ISetHooks.CanRead
            Return canRead(DirectCast(service, TDataService))
        End Function

        Private Function CanChange(service As Object, state As EntityState) As Boolean Implements ISetHooks.CanChange
            Dim can = If(state = EntityState.Added, canInsert, If(state = EntityState.Modified, canUpdate, canDelete))
            Return can(DirectCast(service, TDataService))
        End Function

        ''' <summary>Runs Inserting, Updating or Deleting before the save, or their -ed hooks when done.</summary>
        Private Sub Changing(service As Object, entity As Object, state As EntityState, done As Boolean) Implements ISetHooks.Changing
            Dim hook = If(state = EntityState.Added, If(done, inserted, inserting), If(state = EntityState.Modified, If(done, updated, updating), If(done, deleted, deleting)))
            hook(DirectCast(service, TDataService), DirectCast(entity, TEntity))
        End Sub

        Private Sub RunValidate(service As Object, entity As Object, results As EntitySetValidationResultsBuilder) Implements ISetHooks.Validate
            validate(DirectCast(service, TDataService), DirectCast(entity, TEntity), results)
        End Sub

        Private Function RunFilter(service As Object) As Object Implements ISetHooks.Filter
            Return filter(DirectCast(service, TDataService))
        End Function
    End Class

    Public NotInheritable Class OperationEntry(Of TDataService)
        Implements IOperationHooks

        Private ReadOnly canExecute As Func(Of TDataService, Boolean, Boolean)
        Private ReadOnly executing, executed As Action(Of TDataService, Object())
        Private ReadOnly failed As Action(Of TDataService, Object(), Exception)

        Public Sub New(name As String, canExecute As Func(Of TDataService, Boolean, Boolean), executing As Action(Of TDataService, Object()), executed As Action(Of TDataService, Object()), failed As Action(Of TDataService, Object(), Exception))
            Me.canExecute = canExecute
            Me.executing = executing
            Me.executed = executed
            Me.failed = failed
            EntryRegistry.Register(GetType(TDataService), name, Me)
        End Sub

        ''' <summary>The hook gets the permission worked out before it: every caller may run the operation.</summary>
        Private Function RunCanExecute(service As Object) As Boolean Implements IOperationHooks.CanExecute
            Return canExecute(DirectCast(service, TDataService), True)
        End Function

        Private Sub RunExecuting(service As Object, args As Object()) Implements IOperationHooks.Executing
            executing(DirectCast(service, TDataService), args)
        End Sub

        Private Sub RunExecuted(service As Object, args As Object()) Implements IOperationHooks.Executed
            executed(DirectCast(service, TDataService), args)
        End Sub

        Private Sub RunFailed(service As Object, args As Object(), ex As Exception) Implements IOperationHooks.Failed
            failed(DirectCast(service, TDataService), args, ex)
        End Sub
    End Class

    ''' <summary>The query hooks of a data service, run around each of its reads.</summary>
    Public NotInheritable Class QueryEntry(Of TDataService)
        Implements IQueryHooks

        Private ReadOnly executing As Action(Of TDataService, QueryExecutingDescriptor)
        Private ReadOnly executed As Action(Of TDataService, QueryExecutedDescriptor)
        Private ReadOnly failed As Action(Of TDataService, QueryExecuteFailedDescriptor)

        Public Sub New(executing As Action(Of TDataService, QueryExecutingDescriptor), executed As Action(Of TDataService, QueryExecutedDescriptor), failed As Action(Of TDataService, QueryExecuteFailedDescriptor))
            Me.executing = executing
            Me.executed = executed
            Me.failed = failed
            EntryRegistry.Register(GetType(TDataService), "", Me)
        End Sub

        Private Sub RunExecuting(service As Object, descriptor As QueryExecutingDescriptor) Implements IQueryHooks.Executing
            executing(DirectCast(service, TDataService), descriptor)
        End Sub

        Private Sub RunExecuted(service As Object, descriptor As QueryExecutedDescriptor) Implements IQueryHooks.Executed
            executed(DirectCast(service, TDataService), descriptor)
        End Sub

        Private Sub RunFailed(service As Object, descriptor As QueryExecuteFailedDescriptor) Implements IQueryHooks.Failed
            failed(DirectCast(service, TDataService), descriptor)
        End Sub
    End Class

End Namespace

Namespace Microsoft.LightSwitch.Server

    ''' <summary>
    ''' The host's application object: it composes the MEF exports of the application's assembly and
    ''' makes the data services of each workspace through the exported factory.
    ''' </summary>
    Public MustInherit Class ServerApplication(Of TDataWorkspace As {IDataWorkspace, New})
        Implements IApplication(Of TDataWorkspace)

        Private ReadOnly container As CompositionContainer

        Protected Sub New()
            container = New CompositionContainer(New AssemblyCatalog(Me.GetType().Assembly), True)
        End Sub

        Public Function CreateDataWorkspace() As TDataWorkspace Implements IApplication(Of TDataWorkspace).CreateDataWorkspace
            Return New TDataWorkspace()
        End Function

        Public Function CreateDataService(Of TDataService As IDataService)(dataWorkspace As IDataWorkspace) As TDataService
            Return container.GetExportedValue(Of IDataServiceFactory)().CreateDataService(Of TDataService)(dataWorkspace)
        End Function
    End Class

End Namespace

Namespace Microsoft.LightSwitch.ServerGenerated.Implementation

    ''' <summary>The endpoint the host serves a data source through.</summary>
    Public MustInherit Class DataService(Of TObjectContext As ObjectContext)
        Protected MustOverride Function GetDataService(dataWorkspace As IDataWorkspace) As IDataService

        ''' <summary>The data service of the workspace opened for a request.</summary>
        Public Function OpenDataService(dataWorkspace As IDataWorkspace) As IDataService
            Return GetDataService(dataWorkspace)
        End Function
    End Class

    Public MustInherit Class DataServiceImplementation(Of TObjectContext As ObjectContext)
        Implements IDataServiceImplementation

        Private context As TObjectContext

        Private Shared ReadOnly storeLock As New Object()

        ''' <summary>Attaches the implementation to the data service it works for.</summary>
        Protected Sub New(dataService As IDataService)
            DirectCast(dataService, IStateful).State.Implementation = Me
        End Sub

        ''' <summary>The context, made on first use with lazy loading on; an empty store gets its tables then.</summary>
        Private ReadOnly Property ObjectContext As ObjectContext Implements IDataServiceImplementation.ObjectContext
            Get
                If context Is Nothing Then
                    context = CreateObjectContext()
                    context.ContextOptions.LazyLoadingEnabled = True
                    context.MetadataWorkspace.LoadFromAssembly(Me.GetType().Assembly)
                    ' Making a missing store's tables here, on first use, is this stub's own step;
                    ' LightSwitch's server runtime does not create the database at run time, since
                    ' the database is set up when the application is deployed.
                    SyncLock storeLock
                        If Not context.DatabaseExists() Then context.CreateDatabase()
                    End SyncLock
                End If
                Return context
            End Get
        End Property

        Protected MustOverride Function CreateObjectContext() As TObjectContext

        Protected MustOverride Function CreateEntityImplementation(Of T As Class)() As IEntityImplementation

        Protected Overridable Function CreateObject(type As Type) As Object
            Return Activator.CreateInstance(type)
        End Function

        Private Function CreateImplementation(Of T As Class)() As IEntityImplementation Implements IDataServiceImplementation.CreateEntityImplementation
            Return CreateEntityImplementation(Of T)()
        End Function

        ''' <summary>
        ''' The entity connection string for the connection string setting of that name, with the
        ''' setting's provider where it names one.
        ''' </summary>
        Protected Function GetEntityConnectionString(dataSourceName As String, metadata As String, providerName As String, multipleActiveResultSets As Boolean) As String
            Dim setting = ConfigurationManager.ConnectionStrings(dataSourceName)
            If setting Is Nothing Then Throw New ConfigurationErrorsException("The configuration holds no connection string named " & dataSourceName & ".")
            Dim builder As New EntityConnectionStringBuilder() With {
                .Metadata = metadata,
                .Provider = If(String.IsNullOrEmpty(setting.ProviderName), providerName, setting.ProviderName),
                .ProviderConnectionString = setting.ConnectionString}
            If builder.Provider = "System.Data.SqlClient" Then
                builder.ProviderConnectionString = New SqlConnectionStringBuilder(setting.ConnectionString) With {.MultipleActiveResultSets = multipleActiveResultSets}.ConnectionString
            End If
            Return builder.ConnectionString
        End Function
    End Class

    ''' <summary>Makes the data services; the type mapping comes from the same MEF composition.</summary>
    Public MustInherit Class DataServiceFactory
        Implements IDataServiceFactory

        <Import> Private typeMapping As ITypeMappingProvider

        Private Function Create(Of TDataService As IDataService)(dataWorkspace As IDataWorkspace) As TDataService Implements IDataServiceFactory.CreateDataService
            Dim service = DirectCast(CreateDataService(GetType(TDataService)), TDataService)
            Dim state = DirectCast(service, IStateful).State
            state.DataWorkspace = dataWorkspace
            state.TypeMapping = typeMapping
            CreateDataServiceImplementation(service)
            RuntimeHelpers.RunClassConstructor(GetType(TDataService).GetNestedType("DetailsClass", BindingFlags.Public Or BindingFlags.NonPublic).TypeHandle)
            Return service
        End Function

        Protected Overridable Function CreateDataService(dataServiceType As Type) As IDataService
            Return DirectCast(Activator.CreateInstance(dataServiceType), IDataService)
        End Function

        Protected Overridable Function CreateDataServiceImplementation(Of TDataService As IDataService)(dataService As TDataService) As IDataServiceImplementation
            Throw New NotSupportedException("The application makes no implementation for " & GetType(TDataService).Name & ".")
        End Function
    End Class

End Namespace
