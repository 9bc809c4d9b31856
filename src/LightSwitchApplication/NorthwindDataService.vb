' Declares the server-side data service for the NorthwindData source and registers its per-set and
' per-operation hooks. The nested DetailsClass holds shared EntitySetEntry objects for Customers,
' Order_Details and Orders, an OperationEntry for SaveChanges and a QueryEntry, each built from
' delegates to its private shared methods, which receive the service instance as d. Every
' permission check returns True, every Filter returns Nothing, and the lifecycle, validation and
' query hooks have empty bodies, so the entries add no condition of their own. Application and
' DataWorkspace give hook code access to the current application and to the workspace the service
' belongs to.
Namespace LightSwitchApplication

    Public NotInheritable Class NorthwindDataService
        Inherits NorthwindData

        ''' <summary>
        ''' Parameterless constructor that DataServiceFactory.CreateDataService calls to create a
        ''' new service each time that type is requested.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
        End Sub

#Region "Data service internals"

        ''' <summary>
        ''' Holds shared hook methods and the entries built from them; MustInherit together with the
        ''' private constructor keeps it from being created, and EditorBrowsable Never hides it from
        ''' editor completion lists.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never), Global.System.Diagnostics.DebuggerNonUserCode()> _
        Public MustInherit Class DetailsClass

#Region "Customers Entity Set"

            ''' <summary>
            ''' Permission hooks for Customers: each ignores d and returns True, so inserts,
            ''' updates, deletes and reads of customers are not restricted here; whatever ends up in
            ''' result is the answer __CustomersEntry receives.
            ''' </summary>
            Private Shared Function __Customers_CanInsert(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Customers_CanUpdate(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Customers_CanDelete(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Customers_CanRead(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            ''' <summary>
            ''' The six lifecycle hooks receive the service and the Customer involved; their bodies
            ''' are empty, so no work runs at those points.
            ''' </summary>
            Private Shared Sub __Customers_Inserting(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            Private Shared Sub __Customers_Inserted(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            Private Shared Sub __Customers_Updating(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            Private Shared Sub __Customers_Updated(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            Private Shared Sub __Customers_Deleting(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            Private Shared Sub __Customers_Deleted(ByVal d As NorthwindDataService, ByVal e As Customer)
            End Sub

            ''' <summary>
            ''' Receives a results builder r for the Customer being validated and adds nothing to
            ''' it.
            ''' </summary>
            Private Shared Sub __Customers_Validate(ByVal d As NorthwindDataService, ByVal e As Customer, ByVal r As Microsoft.LightSwitch.EntitySetValidationResultsBuilder)
            End Sub

            ''' <summary>
            ''' Returns Nothing, so no predicate over Customer is supplied for the set.
            ''' </summary>
            Private Shared Function __Customers_Filter(ByVal d As NorthwindDataService) As System.Linq.Expressions.Expression(Of System.Func(Of Customer, Boolean))
                Dim result As System.Linq.Expressions.Expression(Of System.Func(Of Customer, Boolean)) = Nothing

                Return result
            End Function

            ''' <summary>
            ''' Built once, when DetailsClass is first used, as a Shared ReadOnly field. The
            ''' arguments are positional, so the set name and the twelve delegates must stay in this
            ''' order: four permission checks, six lifecycle hooks, then Validate and Filter;
            ''' swapping two of the same signature would still compile but swap their roles.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Private Shared ReadOnly __CustomersEntry As New Microsoft.LightSwitch.Details.Framework.Server.EntitySetEntry(Of NorthwindDataService, Customer)(
            "Customers",
            AddressOf __Customers_CanInsert,
            AddressOf __Customers_CanUpdate,
            AddressOf __Customers_CanDelete,
            AddressOf __Customers_CanRead,
            AddressOf __Customers_Inserting,
            AddressOf __Customers_Inserted,
            AddressOf __Customers_Updating,
            AddressOf __Customers_Updated,
            AddressOf __Customers_Deleting,
            AddressOf __Customers_Deleted,
            AddressOf __Customers_Validate,
            AddressOf __Customers_Filter)

#End Region

#Region "Order_Details Entity Set"

            ''' <summary>
            ''' Order_Details hooks mirror the Customers ones: all four permissions return True for
            ''' any d.
            ''' </summary>
            Private Shared Function __Order_Details_CanInsert(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Order_Details_CanUpdate(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Order_Details_CanDelete(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Order_Details_CanRead(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            ''' <summary>
            ''' Lifecycle hooks for an Order_Detail, with empty bodies.
            ''' </summary>
            Private Shared Sub __Order_Details_Inserting(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Inserted(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Updating(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Updated(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Deleting(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Deleted(ByVal d As NorthwindDataService, ByVal e As Order_Detail)
            End Sub

            Private Shared Sub __Order_Details_Validate(ByVal d As NorthwindDataService, ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntitySetValidationResultsBuilder)
            End Sub

            ''' <summary>
            ''' No predicate is supplied for Order_Details either.
            ''' </summary>
            Private Shared Function __Order_Details_Filter(ByVal d As NorthwindDataService) As System.Linq.Expressions.Expression(Of System.Func(Of Order_Detail, Boolean))
                Dim result As System.Linq.Expressions.Expression(Of System.Func(Of Order_Detail, Boolean)) = Nothing

                Return result
            End Function

            ''' <summary>
            ''' Same positional layout as __CustomersEntry, with Order_Detail as the entity type and
            ''' Order_Details as the set name.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Private Shared ReadOnly __Order_DetailsEntry As New Microsoft.LightSwitch.Details.Framework.Server.EntitySetEntry(Of NorthwindDataService, Order_Detail)(
            "Order_Details",
            AddressOf __Order_Details_CanInsert,
            AddressOf __Order_Details_CanUpdate,
            AddressOf __Order_Details_CanDelete,
            AddressOf __Order_Details_CanRead,
            AddressOf __Order_Details_Inserting,
            AddressOf __Order_Details_Inserted,
            AddressOf __Order_Details_Updating,
            AddressOf __Order_Details_Updated,
            AddressOf __Order_Details_Deleting,
            AddressOf __Order_Details_Deleted,
            AddressOf __Order_Details_Validate,
            AddressOf __Order_Details_Filter)

#End Region

#Region "Orders Entity Set"

            ''' <summary>
            ''' Orders permissions likewise return True unconditionally.
            ''' </summary>
            Private Shared Function __Orders_CanInsert(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Orders_CanUpdate(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Orders_CanDelete(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            Private Shared Function __Orders_CanRead(ByVal d As NorthwindDataService) As Boolean
                Dim result As Boolean = True

                Return result
            End Function

            ''' <summary>
            ''' Order lifecycle and Validate hooks have empty bodies.
            ''' </summary>
            Private Shared Sub __Orders_Inserting(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Inserted(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Updating(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Updated(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Deleting(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Deleted(ByVal d As NorthwindDataService, ByVal e As Order)
            End Sub

            Private Shared Sub __Orders_Validate(ByVal d As NorthwindDataService, ByVal e As Order, ByVal r As Microsoft.LightSwitch.EntitySetValidationResultsBuilder)
            End Sub

            Private Shared Function __Orders_Filter(ByVal d As NorthwindDataService) As System.Linq.Expressions.Expression(Of System.Func(Of Order, Boolean))
                Dim result As System.Linq.Expressions.Expression(Of System.Func(Of Order, Boolean)) = Nothing

                Return result
            End Function

            ''' <summary>
            ''' Third entry with the same layout, registering the Orders set.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Private Shared ReadOnly __OrdersEntry As New Microsoft.LightSwitch.Details.Framework.Server.EntitySetEntry(Of NorthwindDataService, Order)(
            "Orders",
            AddressOf __Orders_CanInsert,
            AddressOf __Orders_CanUpdate,
            AddressOf __Orders_CanDelete,
            AddressOf __Orders_CanRead,
            AddressOf __Orders_Inserting,
            AddressOf __Orders_Inserted,
            AddressOf __Orders_Updating,
            AddressOf __Orders_Updated,
            AddressOf __Orders_Deleting,
            AddressOf __Orders_Deleted,
            AddressOf __Orders_Validate,
            AddressOf __Orders_Filter)

#End Region

#Region "Operations"

            ''' <summary>
            ''' Returns the incoming r unchanged, so this hook passes through whatever the caller
            ''' decided about running SaveChanges rather than adding its own condition.
            ''' </summary>
            Private Shared Function __SaveChanges_CanExecute(ByVal d As NorthwindDataService, ByVal r As Boolean) As Boolean
                Return r
            End Function

            ''' <summary>
            ''' args carries the operation's arguments as an untyped array; Executing and Executed
            ''' do nothing with it.
            ''' </summary>
            Private Shared Sub __SaveChanges_Executing(ByVal d As NorthwindDataService, ByVal args As Object())
            End Sub

            Private Shared Sub __SaveChanges_Executed(ByVal d As NorthwindDataService, ByVal args As Object())
            End Sub

            ''' <summary>
            ''' Receives the exception of a failed save; the empty body does nothing with it.
            ''' </summary>
            Private Shared Sub __SaveChanges_Failed(ByVal d As NorthwindDataService, ByVal args As Object(), ByVal ex As Exception)
            End Sub

            ''' <summary>
            ''' Registers the four SaveChanges delegates in the order CanExecute, Executing,
            ''' Executed, Failed under the operation name SaveChanges.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Private Shared ReadOnly __SaveChangesEntry As New Microsoft.LightSwitch.Details.Framework.Server.OperationEntry(Of NorthwindDataService)(
            "SaveChanges",
            AddressOf __SaveChanges_CanExecute,
            AddressOf __SaveChanges_Executing,
            AddressOf __SaveChanges_Executed,
            AddressOf __SaveChanges_Failed)

#End Region

#Region "Queries"

            ''' <summary>
            ''' Query hooks get descriptors for a query about to run, finished or failed; none is
            ''' acted on.
            ''' </summary>
            Private Shared Sub __Query_Executing(ByVal d As NorthwindDataService, ByVal queryDescriptor As Microsoft.LightSwitch.QueryExecutingDescriptor)
            End Sub

            Private Shared Sub __Query_Executed(ByVal d As NorthwindDataService, ByVal queryDescriptor As Microsoft.LightSwitch.QueryExecutedDescriptor)
            End Sub

            Private Shared Sub __Query_Failed(ByVal d As NorthwindDataService, ByVal queryDescriptor As Microsoft.LightSwitch.QueryExecuteFailedDescriptor)
            End Sub

            ''' <summary>
            ''' Unlike the set entries, QueryEntry takes no name, and its hooks take only a
            ''' descriptor, so they are not bound to one entity set.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Private Shared ReadOnly ___QueryEntry As New Microsoft.LightSwitch.Details.Framework.Server.QueryEntry(Of NorthwindDataService)(
            AddressOf __Query_Executing,
            AddressOf __Query_Executed,
            AddressOf __Query_Failed)

#End Region

            ''' <summary>
            ''' The only constructor, and private, so no code outside DetailsClass can create or
            ''' subclass it.
            ''' </summary>
            Private Sub New()
            End Sub

        End Class

#End Region

#Region "Data service workspace"

        ''' <summary>
        ''' Returns the shared Application.Current on each read, not a value tied to this service
        ''' instance.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.Diagnostics.DebuggerNonUserCode()> _
        Private ReadOnly Property Application() As Global.LightSwitchApplication.Application
            Get
                Return Global.LightSwitchApplication.Application.Current
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCode(), Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
        Private ReadOnly Property DataWorkspace() As Global.LightSwitchApplication.DataWorkspace
            Get
                ' DirectCast throws InvalidCastException if Details.DataWorkspace is not the
                ' application's DataWorkspace; NorthwindDataDataService.GetDataService casts to
                ' the same type.
                Return DirectCast(Me.Details.DataWorkspace, Global.LightSwitchApplication.DataWorkspace)
            End Get
        End Property

#End Region
    End Class

End Namespace
