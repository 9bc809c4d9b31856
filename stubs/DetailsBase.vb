' Stand-in for the hosting runtime, which can't be had here: the details classes that the
' application's data service and entities derive from, and through which they read and write.

Imports Microsoft.LightSwitch.Details.Framework
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Framework.Base

Namespace Microsoft.LightSwitch.Details.Framework.Base

    ''' <summary>Called back with one instance's data field, by reference, so that it may be created there.</summary>
    Public Delegate Sub DetailsCallback(Of TDetails, TData)(details As TDetails, ByRef data As TData, state As Object)

    ''' <summary>Hands the data field of one property of details to the callback.</summary>
    Public Delegate Sub DetailsStub(Of TDetails, TData)(callback As DetailsCallback(Of TDetails, TData), details As TDetails, state As Object)

    Public MustInherit Class DataServiceDetails(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New})
        Implements IDataServiceDetails

        Friend DataService As TDataService

        Public ReadOnly Property DataWorkspace As IDataWorkspace Implements IDataServiceDetails.DataWorkspace
            Get
                Return DataService.State.DataWorkspace
            End Get
        End Property

        Public Shared Function GetValue(Of TEntity As Class)(dataService As TDataService, entry As DataServiceEntitySetProperty(Of TDataService, TDetails, TEntity).Entry) As EntitySet(Of TEntity)
            Return entry.GetItem(dataService.Details).EntitySet
        End Function
    End Class

    Public MustInherit Class DataServiceDetails(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New}, TPropertySet As {DataServicePropertySet(Of TDataService, TDetails), New}, TMethodSet As {DataServiceMethodSet(Of TDataService, TDetails), New})
        Inherits DataServiceDetails(Of TDataService, TDetails)

        Private _methods As TMethodSet
        Private _properties As TPropertySet

        Public ReadOnly Property Methods As TMethodSet
            Get
                If _methods Is Nothing Then _methods = New TMethodSet() With {.Details = Me}
                Return _methods
            End Get
        End Property

        Public ReadOnly Property Properties As TPropertySet
            Get
                If _properties Is Nothing Then _properties = New TPropertySet() With {.Details = Me}
                Return _properties
            End Get
        End Property
    End Class

    Public MustInherit Class DataServiceMethodSet(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New})
        Friend Details As Object

        Protected Function GetItem(entry As Object) As Object
            Return DirectCast(entry, IEntry).GetItem(Details)
        End Function
    End Class

    Public MustInherit Class DataServicePropertySet(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New})
        Friend Details As Object

        Protected Function GetItem(entry As Object) As Object
            Return DirectCast(entry, IEntry).GetItem(Details)
        End Function
    End Class

    Public MustInherit Class BusinessDetails(Of TEntity, TDetails)
        ''' <summary>The date without its time of day; Nothing stays Nothing.</summary>
        Public Shared Function TruncateDate(value As Date?) As Date?
            If value.HasValue Then Return value.Value.Date
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' One entity's details: the stored object it wraps, whose host it is, and the shared helpers
    ''' through which the entity's properties read and write.
    ''' </summary>
    Public MustInherit Class EntityDetails(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New})
        Inherits BusinessDetails(Of TEntity, TDetails)
        Implements IEntityImplementationHost, IEntityHost

        <ThreadStatic> Private Shared pending As IEntityImplementation
        Private Shared typeEntry As Entry
        Friend Entity As TEntity
        Friend Implementation As IEntityImplementation

        ''' <summary>
        ''' Besides the entity set, these stub details offer no entity state and no way to discard
        ''' changes, though the runtime's entity details offer both.
        ''' </summary>
        Public ReadOnly Property EntitySet As EntitySet(Of TEntity)
            Get
                Return Entity.EntitySet
            End Get
        End Property

        Friend ReadOnly Property Self As TDetails
            Get
                Return DirectCast(CObj(Me), TDetails)
            End Get
        End Property

        ''' <summary>
        ''' Gives a new entity its details. In a set, it wraps the stored object being read or, for a
        ''' new entity, a new stored object that is added to the context under the set's name.
        ''' </summary>
        Public Shared Sub Initialize(entity As TEntity)
            Dim details As New TDetails() With {.Entity = entity}
            entity._details = details
            Dim implementation = pending
            pending = Nothing
            If implementation Is Nothing AndAlso entity.EntitySet IsNot Nothing Then
                implementation = entity.EntitySet.State.Implementation.CreateEntityImplementation(Of TEntity)()
                entity.EntitySet.State.Context.AddObject(entity.EntitySet.Name, implementation)
            End If
            details.Implementation = implementation
            implementation?.Initialize(details)
        End Sub

        ''' <summary>The one entity of the set for a stored object, created on first use.</summary>
        Private Shared Function Wrap(implementation As IEntityImplementation, entitySet As EntitySet(Of TEntity)) As TEntity
            If implementation Is Nothing Then Return Nothing
            If implementation.Host Is Nothing Then
                pending = implementation
                typeEntry.CreateNew(entitySet)
            End If
            Return DirectCast(implementation.Host, TDetails).Entity
        End Function

        Private Shared Function AddNew(entitySet As EntitySet(Of TEntity)) As TEntity
            Dim entity = typeEntry.CreateNew(entitySet)
            typeEntry.Created(entity)
            Return entity
        End Function

        Public Shared Function GetValue(Of TValue)(entity As TEntity, entry As EntityStorageProperty(Of TEntity, TDetails, TValue).Entry) As TValue
            Return entry.GetItem(entity.Details).Value
        End Function

        Public Shared Sub SetValue(Of TValue)(entity As TEntity, entry As EntityStorageProperty(Of TEntity, TDetails, TValue).Entry, value As TValue)
            entry.GetItem(entity.Details).Value = value
        End Sub

        Public Shared Function GetValue(Of TRelated As Class)(entity As TEntity, entry As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Entry) As TRelated
            Return entry.GetItem(entity.Details).Value
        End Function

        Public Shared Sub SetValue(Of TRelated As Class)(entity As TEntity, entry As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Entry, value As TRelated)
            entry.GetItem(entity.Details).Value = value
        End Sub

        Public Shared Function GetValue(Of TRelated As Class)(entity As TEntity, entry As EntityCollectionProperty(Of TEntity, TDetails, TRelated).Entry) As EntityCollection(Of TRelated)
            Return entry.GetItem(entity.Details).Collection
        End Function

        ''' <summary>The related entities, read through the read hooks of their entity set.</summary>
        Public Shared Function GetQuery(Of TRelated As Class)(entity As TEntity, entry As EntityCollectionProperty(Of TEntity, TDetails, TRelated).Entry) As IDataServiceQueryable(Of TRelated)
            Dim state = entity.EntitySet.State
            Return New DataServiceQueryable(Of TRelated)(state.Query(state.GetEntitySet(Of TRelated)().Name, Function() entry.GetReferencedEntities(entity.Details)))
        End Function

        ''' <summary>Refreshes the reference property of that name, if any, and tells the entity.</summary>
        Private Sub RaisePropertyChanged(propertyName As String) Implements IEntityImplementationHost.RaisePropertyChanged
            EntryRegistry.Find(Of IRefreshedEntry)(GetType(TEntity), propertyName)?.Refresh(Me)
            Entity.OnPropertyChanged(propertyName)
        End Sub

        Private ReadOnly Property HostedEntity As Object Implements IEntityHost.Entity
            Get
                Return Entity
            End Get
        End Property

        Private Sub Validate(results As EntityValidationResultsBuilder) Implements IEntityHost.Validate
            For Each entry In EntryRegistry.All(Of IValidatedEntry)(GetType(TEntity))
                entry.Validate(Entity, results)
            Next
        End Sub

        Private Function AllowSaveWithErrors() As Boolean Implements IEntityHost.AllowSaveWithErrors
            Return typeEntry.AllowSaveWithErrors(Entity)
        End Function

        Public NotInheritable Class Entry
            Friend ReadOnly CreateNew As Func(Of EntitySet(Of TEntity), TEntity)
            Friend ReadOnly Created As Action(Of TEntity)
            Friend ReadOnly AllowSaveWithErrors As Func(Of TEntity, Boolean)

            Public Sub New(createNew As Func(Of EntitySet(Of TEntity), TEntity), created As Action(Of TEntity), allowSaveWithErrors As Func(Of TEntity, Boolean))
                Me.CreateNew = createNew
                Me.Created = created
                Me.AllowSaveWithErrors = allowSaveWithErrors
                typeEntry = Me
                EntityType(Of TEntity).Wrap = AddressOf Wrap
                EntityType(Of TEntity).AddNew = AddressOf AddNew
            End Sub
        End Class
    End Class

    Public MustInherit Class EntityDetails(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New}, TImplementation As IEntityImplementation, TPropertySet As {EntityPropertySet(Of TEntity, TDetails), New}, TCommandSet As {EntityCommandSet(Of TEntity, TDetails), New}, TMethodSet As {EntityMethodSet(Of TEntity, TDetails), New})
        Inherits EntityDetails(Of TEntity, TDetails)

        Private _properties As TPropertySet
        Private ReadOnly _commands As New TCommandSet()
        Private ReadOnly _methods As New TMethodSet()

        Public ReadOnly Property ImplementationEntity As TImplementation
            Get
                Return DirectCast(Implementation, TImplementation)
            End Get
        End Property

        Public ReadOnly Property Properties As TPropertySet
            Get
                If _properties Is Nothing Then _properties = New TPropertySet() With {.Details = Self}
                Return _properties
            End Get
        End Property

        Public ReadOnly Property Commands As TCommandSet
            Get
                Return _commands
            End Get
        End Property

        Public ReadOnly Property Methods As TMethodSet
            Get
                Return _methods
            End Get
        End Property

        ''' <summary>The entities that wrap the stored objects of the entry's collection.</summary>
        Public Function GetReferencedEntities(Of TRelated As EntityObject(Of TRelated, TRelatedDetails), TRelatedDetails As {EntityDetails(Of TRelated, TRelatedDetails), New})(entry As EntityCollectionProperty(Of TEntity, TDetails, TRelated).Entry, ByRef data As EntityCollectionProperty(Of TEntity, TDetails, TRelated).Data) As IEnumerable(Of TRelated)
            Dim entitySet = Me.EntitySet.State.GetEntitySet(Of TRelated)()
            Return entry.GetEntityCollection(Self).Cast(Of IEntityImplementation)().Select(Function(i) EntityType(Of TRelated).Wrap(i, entitySet)).ToList()
        End Function

        ''' <summary>The entity that wraps the stored object the reference holds, kept until a refresh.</summary>
        Public Function GetImplementationValue(Of TRelated As EntityObject(Of TRelated, TRelatedDetails), TRelatedDetails As {EntityDetails(Of TRelated, TRelatedDetails), New})(entry As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Entry, ByRef data As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Data) As TRelated
            If Not data.Loaded Then
                data.Value = EntityType(Of TRelated).Wrap(entry.GetCoreImplementationValue(Self), EntitySet.State.GetEntitySet(Of TRelated)())
                data.Loaded = True
            End If
            Return data.Value
        End Function

        Public Sub SetImplementationValue(Of TRelated As EntityObject(Of TRelated, TRelatedDetails), TRelatedDetails As {EntityDetails(Of TRelated, TRelatedDetails), New})(entry As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Entry, ByRef data As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Data, setter As Action(Of TImplementation, IEntityImplementation), value As TRelated)
            setter(ImplementationEntity, value?.Details.Implementation)
            data.Value = value
            data.Loaded = True
        End Sub

        Public Sub RefreshNavigationProperty(Of TRelated As Class)(entry As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Entry, ByRef data As EntityReferenceProperty(Of TEntity, TDetails, TRelated).Data)
            If data IsNot Nothing Then data.Loaded = False
        End Sub
    End Class

    Public MustInherit Class EntityPropertySet(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New})
        Friend Details As TDetails

        Protected Function GetItem(entry As Object) As Object
            Return DirectCast(entry, IEntry).GetItem(Details)
        End Function
    End Class

End Namespace
