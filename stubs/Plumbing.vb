' Stand-in for the hosting runtime, which can't be had here: its inner workings (not public), that
' is, the registry of entries, the reach into per-instance data, and the work of a data service on
' its Entity Framework context: reads through the read hooks, key look-ups and saves.

Imports System.Linq.Expressions
Imports System.Data.Entity.Core
Imports System.Data.Entity.Core.Metadata.Edm
Imports System.Runtime.CompilerServices
Imports Microsoft.LightSwitch.Details.Framework.Base
Imports Microsoft.LightSwitch.Framework

Namespace Microsoft.LightSwitch.Internal

    Friend Interface IEntry
        Function GetItem(details As Object) As Object
    End Interface

    Friend Interface IEntitySetEntry
        ReadOnly Property ElementType As Type
        Function GetEntitySet(details As Object) As Object
    End Interface

    Friend Interface IValidatedEntry
        Sub Validate(entity As Object, results As EntityValidationResultsBuilder)
    End Interface

    Friend Interface IRefreshedEntry
        Sub Refresh(details As Object)
    End Interface

    Friend Interface IEntityHost
        ReadOnly Property Entity As Object
        Sub Validate(results As EntityValidationResultsBuilder)
        Function AllowSaveWithErrors() As Boolean
    End Interface

    Friend Interface ISetHooks
        Function CanRead(service As Object) As Boolean
        Function CanChange(service As Object, state As EntityState) As Boolean
        Sub Changing(service As Object, entity As Object, state As EntityState, done As Boolean)
        Sub Validate(service As Object, entity As Object, results As EntitySetValidationResultsBuilder)
        Function Filter(service As Object) As Object
    End Interface

    Friend Interface IOperationHooks
        Function CanExecute(service As Object) As Boolean
        Sub Executing(service As Object, args As Object())
        Sub Executed(service As Object, args As Object())
        Sub Failed(service As Object, args As Object(), ex As Exception)
    End Interface

    Friend Interface IQueryHooks
        Sub Executing(service As Object, descriptor As QueryExecutingDescriptor)
        Sub Executed(service As Object, descriptor As QueryExecutedDescriptor)
        Sub Failed(service As Object, descriptor As QueryExecuteFailedDescriptor)
    End Interface

    Friend Interface IStateful
        ReadOnly Property State As ServiceState
    End Interface

    ''' <summary>Entries register themselves here by the type that owns them and their name.</summary>
    Friend Module EntryRegistry
        Private ReadOnly entries As New Dictionary(Of Tuple(Of Type, String), Object)

        Friend Sub Register(owner As Type, name As String, entry As Object)
            SyncLock entries
                entries(Tuple.Create(owner, name)) = entry
            End SyncLock
        End Sub

        ''' <summary>The entry of that name and kind on owner or, failing that, on its base types.</summary>
        Friend Function Find(Of T As Class)(owner As Type, name As String) As T
            SyncLock entries
                Dim entry As Object = Nothing
                While owner IsNot Nothing
                    If entries.TryGetValue(Tuple.Create(owner, name), entry) AndAlso TypeOf entry Is T Then Return DirectCast(entry, T)
                    owner = owner.BaseType
                End While
                Return Nothing
            End SyncLock
        End Function

        Friend Function All(Of T As Class)(owner As Type) As List(Of T)
            SyncLock entries
                Dim result As New List(Of T)
                While owner IsNot Nothing
                    Dim current = owner
                    result.AddRange(entries.Where(Function(e) e.Key.Item1 Is current).Select(Function(e) TryCast(e.Value, T)).Where(Function(e) e IsNot Nothing))
                    owner = owner.BaseType
                End While
                Return result
            End SyncLock
        End Function

        ''' <summary>
        ''' Runs an entry's stub, whose callback gets the per-instance data field by reference and
        ''' creates it there on first use.
        ''' </summary>
        Friend Function Reach(Of TDetails, TData As Class)(stub As DetailsStub(Of TDetails, TData), details As TDetails, create As Func(Of TData)) As TData
            Dim state As Object() = {create, Nothing}
            stub(AddressOf Fill(Of TDetails, TData), details, state)
            Return DirectCast(state(1), TData)
        End Function

        Private Sub Fill(Of TDetails, TData As Class)(details As TDetails, ByRef data As TData, state As Object)
            Dim slots = DirectCast(state, Object())
            If data Is Nothing Then data = DirectCast(slots(0), Func(Of TData))()
            slots(1) = data
        End Sub
    End Module

    ''' <summary>How entities of one type are wrapped and added; their details class registers both.</summary>
    Friend NotInheritable Class EntityType(Of TEntity As Class)
        Friend Shared Wrap As Func(Of IEntityImplementation, EntitySet(Of TEntity), TEntity)
        Friend Shared AddNew As Func(Of EntitySet(Of TEntity), TEntity)

        Shared Sub New()
            RuntimeHelpers.RunClassConstructor(GetType(TEntity).BaseType.GetGenericArguments()(1).TypeHandle)
        End Sub
    End Class

    Friend NotInheritable Class DataServiceQueryable(Of T)
        Implements IDataServiceQueryable(Of T)

        Private ReadOnly query As IQueryable(Of T)

        Friend Sub New(items As IEnumerable(Of T))
            ' Any query composed over this queryable runs in memory, with LINQ to Objects, over
            ' the items already read. In the runtime, a data service queryable hands its query on
            ' to the data source.
            query = items.AsQueryable()
        End Sub

        Public ReadOnly Property ElementType As Type Implements IQueryable.ElementType
            Get
                Return query.ElementType
            End Get
        End Property

        Public ReadOnly Property Expression As Expression Implements IQueryable.Expression
            Get
                Return query.Expression
            End Get
        End Property

        Public ReadOnly Property Provider As IQueryProvider Implements IQueryable.Provider
            Get
                Return query.Provider
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return query.GetEnumerator()
        End Function

        Private Function GetUntypedEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return query.GetEnumerator()
        End Function
    End Class

    ''' <summary>What a data service works with: its workspace, implementation and context.</summary>
    Friend NotInheritable Class ServiceState
        Friend ReadOnly Service As IDataService
        Friend DataWorkspace As IDataWorkspace
        Friend Implementation As IDataServiceImplementation
        Friend TypeMapping As ITypeMappingProvider

        Friend Sub New(service As IDataService)
            Me.Service = service
        End Sub

        Friend ReadOnly Property Context As ObjectContext
            Get
                Return Implementation.ObjectContext
            End Get
        End Property

        Friend Function GetEntitySet(Of TEntity As Class)() As EntitySet(Of TEntity)
            Dim entry = All(Of IEntitySetEntry)(Service.GetType()).First(Function(e) e.ElementType Is GetType(TEntity))
            Return DirectCast(entry.GetEntitySet(Service.Details), EntitySet(Of TEntity))
        End Function

        ''' <summary>Reads through the set's CanRead and Filter hooks and the service's query hooks.</summary>
        Friend Function Query(Of TEntity As Class)(setName As String, source As Func(Of IEnumerable(Of TEntity))) As List(Of TEntity)
            Dim hooks = Find(Of ISetHooks)(Service.GetType(), setName)
            Dim queryHooks = Find(Of IQueryHooks)(Service.GetType(), "")
            Try
                If Not hooks.CanRead(Service) Then Throw New UnauthorizedAccessException("Reading " & setName & " is not permitted.")
                queryHooks.Executing(Service, New QueryExecutingDescriptor(setName))
                Dim result = source().ToList()
                Dim filter = TryCast(hooks.Filter(Service), Expression(Of Func(Of TEntity, Boolean)))
                ' The set's Filter expression is compiled and applied in memory, after every row
                ' of the set has been read from the context. The runtime instead adds the filter
                ' to the query it sends to the store.
                If filter IsNot Nothing Then result = result.Where(filter.Compile()).ToList()
                queryHooks.Executed(Service, New QueryExecutedDescriptor(setName))
                Return result
            Catch ex As Exception
                queryHooks.Failed(Service, New QueryExecuteFailedDescriptor(setName, ex))
                Throw
            End Try
        End Function

        ''' <summary>The stored object of the set whose key members, in model order, hold keys.</summary>
        Friend Function FindObjects(setName As String, keys As Object()) As IEnumerable
            Dim container = Context.MetadataWorkspace.GetEntityContainer(Context.DefaultContainerName, DataSpace.CSpace)
            Dim keyMembers = container.GetEntitySetByName(setName, False).ElementType.KeyMembers
            Dim found As Object = Nothing
            If keys.Length = keyMembers.Count AndAlso Not keys.Contains(Nothing) Then
                Context.TryGetObjectByKey(New EntityKey(container.Name & "." & setName, keyMembers.Select(Function(m, i) New EntityKeyMember(m.Name, keys(i)))), found)
            End If
            Return If(found Is Nothing, New Object() {}, New Object() {found})
        End Function

        ''' <summary>
        ''' Saves the context through the SaveChanges operation and, for each changed entity, its
        ''' set's hooks and rules. A refused rule or a store error runs Failed, then reaches the caller.
        ''' </summary>
        Friend Sub SaveChanges()
            Dim serviceType = Service.GetType()
            Dim operation = Find(Of IOperationHooks)(serviceType, "SaveChanges")
            Dim args As Object() = {}
            Try
                If Not operation.CanExecute(Service) Then Throw New UnauthorizedAccessException("SaveChanges is not permitted.")
                operation.Executing(Service, args)
                Context.DetectChanges()
                Dim changes = (From e In Context.ObjectStateManager.GetObjectStateEntries(EntityState.Added Or EntityState.Modified Or EntityState.Deleted)
                               Where Not e.IsRelationship
                               Select e.State, Hooks = Find(Of ISetHooks)(serviceType, e.EntitySet.Name),
                                      Host = DirectCast(DirectCast(e.Entity, IEntityImplementation).Host, IEntityHost)).ToList()
                For Each change In changes
                    If Not change.Hooks.CanChange(Service, change.State) Then Throw New UnauthorizedAccessException(change.State.ToString() & " is not permitted on " & change.Host.Entity.GetType().Name & ".")
                    change.Hooks.Changing(Service, change.Host.Entity, change.State, False)
                    If change.State <> EntityState.Deleted Then
                        Dim setResults As New EntitySetValidationResultsBuilder()
                        Dim entityResults As New EntityValidationResultsBuilder()
                        change.Hooks.Validate(Service, change.Host.Entity, setResults)
                        change.Host.Validate(entityResults)
                        Dim errors = setResults.Errors.Concat(entityResults.Errors).ToList()
                        If errors.Count > 0 AndAlso Not change.Host.AllowSaveWithErrors() Then Throw New InvalidOperationException(String.Join(" ", errors))
                    End If
                Next
                Context.SaveChanges()
                For Each change In changes
                    change.Hooks.Changing(Service, change.Host.Entity, change.State, True)
                Next
                operation.Executed(Service, args)
            Catch ex As Exception
                operation.Failed(Service, args, ex)
                Throw
            End Try
        End Sub
    End Class

End Namespace
