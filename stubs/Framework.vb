' Stand-in for the hosting runtime, which can't be had here: the entity, entity set and data service
' types that the application's classes use or derive from.

Imports System.ComponentModel
Imports System.Reflection
Imports Microsoft.LightSwitch.Details.Framework.Base

Namespace Microsoft.LightSwitch.Framework

    ''' <summary>The entities of one set of a data service, read from its context through the read hooks.</summary>
    Public NotInheritable Class EntitySet(Of TEntity As Class)
        Implements IEnumerable(Of TEntity)

        Private Shared ReadOnly CreateObjectSet As MethodInfo = GetType(ObjectContext).GetMethod("CreateObjectSet", {GetType(String)})
        Friend ReadOnly State As ServiceState
        Friend ReadOnly Name As String

        Friend Sub New(state As ServiceState, name As String)
            Me.State = state
            Me.Name = name
        End Sub

        Public ReadOnly Property Details As EntitySetDetails
            Get
                Return New EntitySetDetails(State.Service)
            End Get
        End Property

        Public Function AddNew() As TEntity
            Return EntityType(Of TEntity).AddNew(Me)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of TEntity) Implements IEnumerable(Of TEntity).GetEnumerator
            Return State.Query(Of TEntity)(Name, Function() Wrap(DirectCast(CreateObjectSet.MakeGenericMethod(State.TypeMapping.GetImplementationType(GetType(TEntity))).Invoke(State.Context, {Name}), IEnumerable))).GetEnumerator()
        End Function

        Private Function GetUntypedEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Friend Function FindByKey(keys As Object()) As List(Of TEntity)
            Return State.Query(Of TEntity)(Name, Function() Wrap(State.FindObjects(Name, keys)))
        End Function

        Private Function Wrap(objects As IEnumerable) As List(Of TEntity)
            Return objects.Cast(Of IEntityImplementation)().Select(Function(i) EntityType(Of TEntity).Wrap(i, Me)).ToList()
        End Function
    End Class

    Public NotInheritable Class EntitySetDetails
        Friend Sub New(dataService As IDataService)
            Me.DataService = dataService
        End Sub

        Public ReadOnly Property DataService As IDataService
    End Class

    ''' <summary>The entities related to one entity, read anew each time it is enumerated.</summary>
    Public NotInheritable Class EntityCollection(Of TEntity As Class)
        Implements IEnumerable(Of TEntity)

        Private ReadOnly read As Func(Of IEnumerable(Of TEntity))

        Friend Sub New(read As Func(Of IEnumerable(Of TEntity)))
            Me.read = read
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TEntity) Implements IEnumerable(Of TEntity).GetEnumerator
            Return read().GetEnumerator()
        End Function

        Private Function GetUntypedEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

Namespace Microsoft.LightSwitch.Framework.Base

    Public MustInherit Class DataService(Of TDataService As DataService(Of TDataService, TDetails), TDetails As {DataServiceDetails(Of TDataService, TDetails), New})
        Implements IDataService, IStateful

        Private _details As TDetails
        Private ReadOnly _state As ServiceState

        Protected Sub New()
            _state = New ServiceState(Me)
        End Sub

        Public ReadOnly Property Details As TDetails
            Get
                If _details Is Nothing Then
                    _details = New TDetails()
                    _details.DataService = DirectCast(CObj(Me), TDataService)
                End If
                Return _details
            End Get
        End Property

        Private ReadOnly Property ServiceDetails As IDataServiceDetails Implements IDataService.Details
            Get
                Return Details
            End Get
        End Property

        Friend ReadOnly Property State As ServiceState Implements IStateful.State
            Get
                Return _state
            End Get
        End Property

        Public Sub SaveChanges()
            _state.SaveChanges()
        End Sub
    End Class

    ''' <summary>An application entity; its property values live in the stored object it wraps.</summary>
    Public MustInherit Class EntityObject(Of TEntity As EntityObject(Of TEntity, TDetails), TDetails As {EntityDetails(Of TEntity, TDetails), New})
        Implements INotifyPropertyChanged

        Friend ReadOnly EntitySet As Global.Microsoft.LightSwitch.Framework.EntitySet(Of TEntity)
        Friend _details As TDetails

        Protected Sub New(entitySet As Global.Microsoft.LightSwitch.Framework.EntitySet(Of TEntity))
            Me.EntitySet = entitySet
        End Sub

        Public ReadOnly Property Details As TDetails
            Get
                Return _details
            End Get
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Friend Sub OnPropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>Marks the entity for deletion; the next save of its data service deletes it.</summary>
        Public Sub Delete()
            EntitySet.State.Context.DeleteObject(_details.Implementation)
        End Sub
    End Class

End Namespace
