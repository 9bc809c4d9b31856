' Stand-in for the hosting runtime, which can't be had here: the entries that bind the application's
' data service and entity properties to their hooks, and the per-instance property objects.

Imports Microsoft.LightSwitch.Details.Framework.Base
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Framework.Base

Namespace Microsoft.LightSwitch.Details.Framework

    Public NotInheritable Class DataServiceEntitySetProperty(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New}, TEntity As Class)
        Friend ReadOnly EntitySet As EntitySet(Of TEntity)

        Private Sub New(entitySet As EntitySet(Of TEntity))
            Me.EntitySet = entitySet
        End Sub

        Public NotInheritable Class Data
            Friend Item As DataServiceEntitySetProperty(Of TDataService, TDetails, TEntity)
        End Class

        Public NotInheritable Class Entry
            Implements IEntry, IEntitySetEntry

            Private ReadOnly name As String
            Private ReadOnly stub As DetailsStub(Of TDetails, Data)

            Public Sub New(name As String, stub As DetailsStub(Of TDetails, Data))
                Me.name = name
                Me.stub = stub
                EntryRegistry.Register(GetType(TDataService), name, Me)
            End Sub

            Friend Function GetItem(details As TDetails) As DataServiceEntitySetProperty(Of TDataService, TDetails, TEntity)
                Return Reach(stub, details, Function() New Data With {.Item = New DataServiceEntitySetProperty(Of TDataService, TDetails, TEntity)(New EntitySet(Of TEntity)(details.DataService.State, name))}).Item
            End Function

            Private Function GetAnyItem(details As Object) As Object Implements IEntry.GetItem
                Return GetItem(DirectCast(details, TDetails))
            End Function

            Private ReadOnly Property ElementType As Type Implements IEntitySetEntry.ElementType
                Get
                    Return GetType(TEntity)
                End Get
            End Property

            Private Function GetEntitySet(details As Object) As Object Implements IEntitySetEntry.GetEntitySet
                Return GetItem(DirectCast(details, TDetails)).EntitySet
            End Function
        End Class
    End Class

    ''' <summary>A query "&lt;Set&gt;_Single" or "&lt;Set&gt;_SingleOrDefault" that looks an entity up by its key.</summary>
    Public NotInheritable Class CreateScalarQueryMethod(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New}, TEntity As Class)
        Private ReadOnly details As TDetails
        Private ReadOnly name As String

        Private Sub New(details As TDetails, name As String)
            Me.details = details
            Me.name = name
        End Sub

        Public Function CreateInvocation(ParamArray arguments As Object()) As Invocation
            Return New Invocation(Me, arguments)
        End Function

        Public NotInheritable Class Invocation
            Private ReadOnly method As CreateScalarQueryMethod(Of TDataService, TDetails, TEntity)
            Private ReadOnly arguments As Object()

            Friend Sub New(method As CreateScalarQueryMethod(Of TDataService, TDetails, TEntity), arguments As Object())
                Me.method = method
                Me.arguments = arguments
            End Sub

            ''' <summary>The entity whose key members, in model order, hold the arguments; Single throws where none does.</summary>
            Public Function Execute() As TEntity
                Dim setName = method.name.Substring(0, method.name.LastIndexOf("_"c))
                Dim setEntry = EntryRegistry.Find(Of DataServiceEntitySetProperty(Of TDataService, TDetails, TEntity).Entry)(GetType(TDataService), setName)
                Dim found = setEntry.GetItem(method.details).EntitySet.FindByKey(arguments)
                If found.Count = 0 AndAlso method.name.EndsWith("_Single", StringComparison.Ordinal) Then
                    Throw New InvalidOperationException("No entity of " & setName & " has the key (" & String.Join(", ", arguments) & ").")
                End If
                Return found.FirstOrDefault()
            End Function
        End Class

        Public NotInheritable Class Data
            Friend Item As CreateScalarQueryMethod(Of TDataService, TDetails, TEntity)
        End Class

        Public NotInheritable Class Entry
            Implements IEntry

            Private ReadOnly name As String
            Private ReadOnly stub As DetailsStub(Of TDetails, Data)

            Public Sub New(name As String, stub As DetailsStub(Of TDetails, Data))
                Me.name = name
                Me.stub = stub
                EntryRegistry.Register(GetType(TDataService), name, Me)
            End Sub

            Private Function GetItem(details As Object) As Object Implements IEntry.GetItem
                Return Reach(stub, DirectCast(details, TDetails), Function() New Data With {.Item = New CreateScalarQueryMethod(Of TDataService, TDetails, TEntity)(DirectCast(details, TDetails), name)}).Item
            End Function
        End Class
    End Class

    ''' <summary>A stored value of an entity, read and written through its entry's delegates.</summary>
    Public NotInheritable Class EntityStorageProperty(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New}, TValue)
        Private ReadOnly details As TDetails
        Private ReadOnly propertyEntry As Entry

        Private Sub New(details As TDetails, entry As Entry)
            Me.details = details
            propertyEntry = entry
        End Sub

        Public ReadOnly Property IsReadOnly As Boolean
            Get
                Return propertyEntry.SetImplementationValue Is Nothing OrElse propertyEntry.ComputeIsReadOnly(details.Entity)
            End Get
        End Property

        ''' <summary>
        ''' This stub's property object offers only IsReadOnly and Value. The runtime's entity
        ''' property details also track the original value and whether the value has changed, and
        ''' neither exists here.
        ''' </summary>
        Public Property Value As TValue
            Get
                Return propertyEntry.GetImplementationValue(details)
            End Get
            Set(value As TValue)
                If IsReadOnly Then Throw New InvalidOperationException(propertyEntry.Name & " is read-only.")
                propertyEntry.SetImplementationValue(details, value)
                propertyEntry.OnValueChanged(details.Entity)
            End Set
        End Property

        Public NotInheritable Class Data
            Friend Item As EntityStorageProperty(Of TEntity, TDetails, TValue)
        End Class

        Public NotInheritable Class Entry
            Implements IEntry, IValidatedEntry

            Friend ReadOnly Name As String
            Private ReadOnly stub As DetailsStub(Of TDetails, Data)
            Friend ReadOnly ComputeIsReadOnly As Func(Of TEntity, Boolean)
            Private ReadOnly validate As Action(Of TEntity, EntityValidationResultsBuilder)
            Friend ReadOnly GetImplementationValue As Func(Of TDetails, TValue)
            Friend ReadOnly SetImplementationValue As Action(Of TDetails, TValue)
            Friend ReadOnly OnValueChanged As Action(Of TEntity)

            Public Sub New(name As String, stub As DetailsStub(Of TDetails, Data), computeIsReadOnly As Func(Of TEntity, Boolean), validate As Action(Of TEntity, EntityValidationResultsBuilder), getImplementationValue As Func(Of TDetails, TValue), setImplementationValue As Action(Of TDetails, TValue), onValueChanged As Action(Of TEntity))
                Me.Name = name
                Me.stub = stub
                Me.ComputeIsReadOnly = computeIsReadOnly
                Me.validate = validate
                Me.GetImplementationValue = getImplementationValue
                Me.SetImplementationValue = setImplementationValue
                Me.OnValueChanged = onValueChanged
                EntryRegistry.Register(GetType(TEntity), name, Me)
            End Sub

            Friend Function GetItem(details As TDetails) As EntityStorageProperty(Of TEntity, TDetails, TValue)
                Return Reach(stub, details, Function() New Data With {.Item = New EntityStorageProperty(Of TEntity, TDetails, TValue)(details, Me)}).Item
            End Function

            Private Function GetAnyItem(details As Object) As Object Implements IEntry.GetItem
                Return GetItem(DirectCast(details, TDetails))
            End Function

            Private Sub RunValidate(entity As Object, results As EntityValidationResultsBuilder) Implements IValidatedEntry.Validate
                validate(DirectCast(entity, TEntity), results)
            End Sub
        End Class
    End Class

    ''' <summary>A reference from an entity to one related entity.</summary>
    Public NotInheritable Class EntityReferenceProperty(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New}, TRelated As Class)
        Private ReadOnly details As TDetails
        Private ReadOnly propertyEntry As Entry

        Private Sub New(details As TDetails, entry As Entry)
            Me.details = details
            propertyEntry = entry
        End Sub

        Public ReadOnly Property IsReadOnly As Boolean
            Get
                Return propertyEntry.ComputeIsReadOnly(details.Entity)
            End Get
        End Property

        Public Property Value As TRelated
            Get
                Return propertyEntry.GetImplementationValue(details)
            End Get
            Set(value As TRelated)
                If IsReadOnly Then Throw New InvalidOperationException(propertyEntry.Name & " is read-only.")
                propertyEntry.SetImplementationValue(details, value)
                propertyEntry.OnValueChanged(details.Entity)
            End Set
        End Property

        Public NotInheritable Class Data
            Friend Item As EntityReferenceProperty(Of TEntity, TDetails, TRelated)
            Friend Loaded As Boolean
            Friend Value As TRelated
        End Class

        Public NotInheritable Class Entry
            Implements IEntry, IValidatedEntry, IRefreshedEntry

            Friend ReadOnly Name As String
            Private ReadOnly stub As DetailsStub(Of TDetails, Data)
            Friend ReadOnly ComputeIsReadOnly As Func(Of TEntity, Boolean)
            Private ReadOnly validate As Action(Of TEntity, EntityValidationResultsBuilder)
            Friend ReadOnly GetCoreImplementationValue As Func(Of TDetails, IEntityImplementation)
            Friend ReadOnly GetImplementationValue As Func(Of TDetails, TRelated)
            Friend ReadOnly SetImplementationValue As Action(Of TDetails, TRelated)
            Private ReadOnly refresh As Action(Of TDetails)
            Friend ReadOnly OnValueChanged As Action(Of TEntity)

            Public Sub New(name As String, stub As DetailsStub(Of TDetails, Data), computeIsReadOnly As Func(Of TEntity, Boolean), validate As Action(Of TEntity, EntityValidationResultsBuilder), getCoreImplementationValue As Func(Of TDetails, IEntityImplementation), getImplementationValue As Func(Of TDetails, TRelated), setImplementationValue As Action(Of TDetails, TRelated), refresh As Action(Of TDetails), onValueChanged As Action(Of TEntity))
                Me.Name = name
                Me.stub = stub
                Me.ComputeIsReadOnly = computeIsReadOnly
                Me.validate = validate
                Me.GetCoreImplementationValue = getCoreImplementationValue
                Me.GetImplementationValue = getImplementationValue
                Me.SetImplementationValue = setImplementationValue
                Me.refresh = refresh
                Me.OnValueChanged = onValueChanged
                EntryRegistry.Register(GetType(TEntity), name, Me)
            End Sub

            Friend Function GetItem(details As TDetails) As EntityReferenceProperty(Of TEntity, TDetails, TRelated)
                Return Reach(stub, details, Function() New Data With {.Item = New EntityReferenceProperty(Of TEntity, TDetails, TRelated)(details, Me)}).Item
            End Function

            Private Function GetAnyItem(details As Object) As Object Implements IEntry.GetItem
                Return GetItem(DirectCast(details, TDetails))
            End Function

            Private Sub RunValidate(entity As Object, results As EntityValidationResultsBuilder) Implements IValidatedEntry.Validate
                validate(DirectCast(entity, TEntity), results)
            End Sub

            Private Sub RunRefresh(details As Object) Implements IRefreshedEntry.Refresh
                refresh(DirectCast(details, TDetails))
            End Sub
        End Class
    End Class

    ''' <summary>The entities related to an entity through a one-to-many relationship.</summary>
    Public NotInheritable Class EntityCollectionProperty(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New}, TRelated As Class)
        Friend ReadOnly Collection As EntityCollection(Of TRelated)

        Private Sub New(details As TDetails, entry As Entry)
            Collection = New EntityCollection(Of TRelated)(Function() entry.GetReferencedEntities(details))
        End Sub

        Public NotInheritable Class Data
            Friend Item As EntityCollectionProperty(Of TEntity, TDetails, TRelated)
        End Class

        Public NotInheritable Class Entry
            Implements IEntry

            Private ReadOnly stub As DetailsStub(Of TDetails, Data)
            Friend ReadOnly GetReferencedEntities As Func(Of TDetails, IEnumerable(Of TRelated))
            Friend ReadOnly GetEntityCollection As Func(Of TDetails, IEnumerable)

            Public Sub New(name As String, stub As DetailsStub(Of TDetails, Data), getReferencedEntities As Func(Of TDetails, IEnumerable(Of TRelated)), getEntityCollection As Func(Of TDetails, IEnumerable))
                Me.stub = stub
                Me.GetReferencedEntities = getReferencedEntities
                Me.GetEntityCollection = getEntityCollection
                EntryRegistry.Register(GetType(TEntity), name, Me)
            End Sub

            Friend Function GetItem(details As TDetails) As EntityCollectionProperty(Of TEntity, TDetails, TRelated)
                Return Reach(stub, details, Function() New Data With {.Item = New EntityCollectionProperty(Of TEntity, TDetails, TRelated)(details, Me)}).Item
            End Function

            Private Function GetAnyItem(details As Object) As Object Implements IEntry.GetItem
                Return GetItem(DirectCast(details, TDetails))
            End Function
        End Class
    End Class

    Public Class EntityCommandSet(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New})
    End Class

    Public Class EntityMethodSet(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New})
    End Class

End Namespace
