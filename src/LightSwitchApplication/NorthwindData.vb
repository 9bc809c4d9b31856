' Exposes Customers, Orders and Order_Details as typed entity sets of a LightSwitch data service,
' plus six lookups that each return one record by key. Every entity-set property asks
' DataServiceDetails.GetValue for the set registered under a shared entry in
' PropertySetProperties. Every lookup function takes its query object from Details.Methods, builds
' an invocation from the key values and executes it. The entries in MethodSetProperties and
' PropertySetProperties are shared, while each DetailsClass instance holds its own backing field
' per entry. A stub bound into each entry hands the framework that field of whichever details
' instance it is given, and DetailsClass's shared constructor makes sure both entry classes are
' initialized first.
Namespace LightSwitchApplication
    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over the members of this class instead of
    ''' stopping inside them, so breakpoints belong in calling code rather than here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Public Class NorthwindData
        Inherits Global.Microsoft.LightSwitch.Framework.Base.DataService(Of NorthwindData, NorthwindData.DetailsClass)

        ''' <summary>
        ''' EditorBrowsable(Never) hides this constructor from IntelliSense; it does nothing itself,
        ''' so all setup happens in the implicitly called DataService base constructor.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public Sub New()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()> _
        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
        Public ReadOnly Property Customers() As Global.Microsoft.LightSwitch.Framework.EntitySet(Of Customer)
            Get
                ' No field of NorthwindData holds the set: GetValue is given this service and the
                ' shared Customers entry, and the entry's stub leads to the _Customers field of
                ' the details instance.
                Return Global.Microsoft.LightSwitch.Details.Framework.Base.DataServiceDetails(Of NorthwindData, NorthwindData.DetailsClass).GetValue(Of Customer)(Me, NorthwindData.DetailsClass.PropertySetProperties.Customers)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
        <Global.System.Diagnostics.DebuggerNonUserCode()> _
        Public ReadOnly Property Order_Details() As Global.Microsoft.LightSwitch.Framework.EntitySet(Of Order_Detail)
            Get
                ' Same lookup as Customers, keyed by the shared Order_Details entry; the property
                ' and entry names are plural while the entity type Order_Detail is singular.
                Return Global.Microsoft.LightSwitch.Details.Framework.Base.DataServiceDetails(Of NorthwindData, NorthwindData.DetailsClass).GetValue(Of Order_Detail)(Me, NorthwindData.DetailsClass.PropertySetProperties.Order_Details)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCode()> _
        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
        Public ReadOnly Property Orders() As Global.Microsoft.LightSwitch.Framework.EntitySet(Of Order)
            Get
                ' Same lookup as Customers, keyed by the shared Orders entry and returning the set
                ' of Order entities.
                Return Global.Microsoft.LightSwitch.Details.Framework.Base.DataServiceDetails(Of NorthwindData, NorthwindData.DetailsClass).GetValue(Of Order)(Me, NorthwindData.DetailsClass.PropertySetProperties.Orders)
            End Get
        End Property

        ''' <summary>
        ''' Fetches one customer by its string key: Details.Methods.Customers_Single gives the typed
        ''' query object, CreateInvocation binds CustomerID as its only argument, and Execute runs
        ''' it and returns the Customer.
        ''' </summary>
        Public Function Customers_Single(CustomerID As String) As Customer
            Return Me.Details.Methods.Customers_Single.CreateInvocation(CustomerID).Execute()
        End Function

        ''' <summary>
        ''' The argument path matches Customers_Single exactly; only the query entry differs, so any
        ''' difference in how a missing CustomerID is handled comes from the query behind
        ''' Customers_SingleOrDefault, not from this function.
        ''' </summary>
        Public Function Customers_SingleOrDefault(CustomerID As String) As Customer
            Return Me.Details.Methods.Customers_SingleOrDefault.CreateInvocation(CustomerID).Execute()
        End Function

        ''' <summary>
        ''' Order_Detail is looked up by two keys, so OrderID and ProductID go into the invocation
        ''' in that order; both are Nullable(Of Integer) and are forwarded as given, even when they
        ''' have no value.
        ''' </summary>
        Public Function Order_Details_Single(OrderID As System.Nullable(Of Integer), ProductID As System.Nullable(Of Integer)) As Order_Detail
            Return Me.Details.Methods.Order_Details_Single.CreateInvocation(OrderID, ProductID).Execute()
        End Function

        ''' <summary>
        ''' Same two-key path as Order_Details_Single, in the same order, but through the
        ''' Order_Details_SingleOrDefault query entry.
        ''' </summary>
        Public Function Order_Details_SingleOrDefault(OrderID As System.Nullable(Of Integer), ProductID As System.Nullable(Of Integer)) As Order_Detail
            Return Me.Details.Methods.Order_Details_SingleOrDefault.CreateInvocation(OrderID, ProductID).Execute()
        End Function

        ''' <summary>
        ''' Orders are keyed by a single nullable integer, which is passed unchanged to the
        ''' Orders_Single query.
        ''' </summary>
        Public Function Orders_Single(OrderID As System.Nullable(Of Integer)) As Order
            Return Me.Details.Methods.Orders_Single.CreateInvocation(OrderID).Execute()
        End Function

        ''' <summary>
        ''' Identical to Orders_Single apart from the query entry invoked.
        ''' </summary>
        Public Function Orders_SingleOrDefault(OrderID As System.Nullable(Of Integer)) As Order
            Return Me.Details.Methods.Orders_SingleOrDefault.CreateInvocation(OrderID).Execute()
        End Function

        ''' <summary>
        ''' Per-instance state behind the service: one private Data field for each of the three
        ''' entity sets and each of the six queries. The base class is parameterized with the nested
        ''' PropertySet and MethodSet, which the shadowing Properties and Methods below return.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCode()> _
        <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
        <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
        Public NotInheritable Class DetailsClass
            Inherits Global.Microsoft.LightSwitch.Details.Framework.Base.DataServiceDetails(Of NorthwindData, NorthwindData.DetailsClass, NorthwindData.DetailsClass.PropertySet, NorthwindData.DetailsClass.MethodSet)

            ''' <summary>
            ''' Backing data for the Customers set; no member of this class reads it directly, only
            ''' _Customers_Stub hands it to the framework, and DebuggerBrowsable(Never) keeps it out
            ''' of debugger views.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Customers As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Order_Details As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Orders As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order).Data
            ''' <summary>
            ''' Backing data for the Customers_Single query. Each query field is reached only
            ''' through its stub in MethodSetProperties, so adding a query means adding a field
            ''' here, an entry and a stub there, and a getter in MethodSet.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Customers_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Customers_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Order_Details_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Order_Details_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Orders_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data
            <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Orders_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data

            ''' <summary>
            ''' The shared constructor runs once, before the first DetailsClass instance is created
            ''' or any shared member of it is used, and exists only to start the initialization
            ''' below.
            ''' </summary>
            Shared Sub New()
                ' Reading a Shared ReadOnly field of MethodSetProperties forces that class's
                ' shared initializers to run, so all six method entries and their stub delegates
                ' are built; the local itself is never used afterwards.
                Dim methodEntry As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry = NorthwindData.DetailsClass.MethodSetProperties.Customers_Single
                ' In the same way, this read makes PropertySetProperties build its three
                ' entity-set entries before any details instance needs them.
                Dim propertyEntry As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry = NorthwindData.DetailsClass.PropertySetProperties.Customers
            End Sub

            ''' <summary>
            ''' Empty public constructor; the per-entry fields start as their default values until
            ''' the framework fills them through the stubs.
            ''' </summary>
            Public Sub New()
            End Sub

            ''' <summary>
            ''' Shadows re-exposes the base Methods typed as the nested MethodSet, so calls such as
            ''' Details.Methods.Orders_Single in NorthwindData compile without a cast.
            ''' </summary>
            Public Shadows ReadOnly Property Methods() As NorthwindData.DetailsClass.MethodSet
                Get
                    Return MyBase.Methods
                End Get
            End Property

            ''' <summary>
            ''' Likewise returns the base Properties typed as the nested PropertySet, giving typed
            ''' access to the three entity-set properties.
            ''' </summary>
            Public Shadows ReadOnly Property Properties() As NorthwindData.DetailsClass.PropertySet
                Get
                    Return MyBase.Properties
                End Get
            End Property

            ''' <summary>
            ''' Typed view over the base method set: each property looks up its query by the shared
            ''' entry from MethodSetProperties and narrows it to the concrete
            ''' CreateScalarQueryMethod type.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            <Global.System.Diagnostics.DebuggerNonUserCode()> _
            <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
            Public NotInheritable Class MethodSet
                Inherits Global.Microsoft.LightSwitch.Details.Framework.Base.DataServiceMethodSet(Of NorthwindData, NorthwindData.DetailsClass)

                Public Sub New()
                End Sub

                Public ReadOnly Property Customers_Single() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer)
                    Get
                        ' GetItem returns the item stored under the entry; TryCast gives Nothing
                        ' if that item is not a CreateScalarQueryMethod over Customer, and the
                        ' caller's CreateInvocation call would then raise a
                        ' NullReferenceException.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Customers_Single), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer))
                    End Get
                End Property

                Public ReadOnly Property Customers_SingleOrDefault() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer)
                    Get
                        ' Uses the separate Customers_SingleOrDefault entry; pairing a getter with
                        ' the wrong entry would still compile when the entity type matches, so the
                        ' entry and the property name must be kept in step by hand.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Customers_SingleOrDefault), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer))
                    End Get
                End Property

                Public ReadOnly Property Order_Details_Single() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail)
                    Get
                        ' The type argument Order_Detail must match the type the entry was built
                        ' with, or TryCast returns Nothing.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Order_Details_Single), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail))
                    End Get
                End Property

                Public ReadOnly Property Order_Details_SingleOrDefault() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail)
                    Get
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Order_Details_SingleOrDefault), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail))
                    End Get
                End Property

                Public ReadOnly Property Orders_Single() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order)
                    Get
                        ' Same pattern for Orders_Single; the cast target uses Order, matching the
                        ' entry declared in MethodSetProperties.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Orders_Single), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order))
                    End Get
                End Property

                Public ReadOnly Property Orders_SingleOrDefault() As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order)
                    Get
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.MethodSetProperties.Orders_SingleOrDefault), Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order))
                    End Get
                End Property
            End Class

            ''' <summary>
            ''' Typed view over the base property set, mirroring MethodSet but for the three
            ''' entity-set properties.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
            <Global.System.Diagnostics.DebuggerNonUserCode()> _
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public NotInheritable Class PropertySet
                Inherits Global.Microsoft.LightSwitch.Details.Framework.Base.DataServicePropertySet(Of NorthwindData, NorthwindData.DetailsClass)

                Public Sub New()
                End Sub

                Public ReadOnly Property Customers() As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer)
                    Get
                        ' As in MethodSet, TryCast yields Nothing rather than throwing when the
                        ' stored item has another type, so a mismatch shows up later as a null
                        ' reference.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.PropertySetProperties.Customers), Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer))
                    End Get
                End Property

                Public ReadOnly Property Order_Details() As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail)
                    Get
                        ' Looks up the Order_Details entry and narrows the item to an entity-set
                        ' property over Order_Detail.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.PropertySetProperties.Order_Details), Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail))
                    End Get
                End Property

                Public ReadOnly Property Orders() As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order)
                    Get
                        ' Looks up the Orders entry and narrows the item to an entity-set property
                        ' over Order.
                        Return TryCast(MyBase.GetItem(NorthwindData.DetailsClass.PropertySetProperties.Orders), Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order))
                    End Get
                End Property
            End Class

            ''' <summary>
            ''' Shared registry of the six query entries. Each Entry pairs the query's name with a
            ''' DetailsStub delegate that points at a private shared stub further down.
            ''' </summary>
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            <Global.System.Diagnostics.DebuggerNonUserCode()> _
            <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
            Friend Class MethodSetProperties

                ''' <summary>
                ''' The name string is spelled the same as the field and member it backs. The stub
                ''' delegate is the only link from this shared entry to the per-instance
                ''' _Customers_Single field.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Customers_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry("Customers_Single", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data)(AddressOf _Customers_Single_Stub))
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Customers_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry("Customers_SingleOrDefault", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data)(AddressOf _Customers_SingleOrDefault_Stub))
                ''' <summary>
                ''' Entry for the two-key Order_Detail lookup; its stub is
                ''' _Order_Details_Single_Stub, so the name and the AddressOf target change together
                ''' when renaming.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Order_Details_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry("Order_Details_Single", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data)(AddressOf _Order_Details_Single_Stub))
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Order_Details_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry("Order_Details_SingleOrDefault", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data)(AddressOf _Order_Details_SingleOrDefault_Stub))
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Orders_Single As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry("Orders_Single", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data)(AddressOf _Orders_Single_Stub))
                ''' <summary>
                ''' Last query entry; shared field initializers run in text order, but no entry here
                ''' reads another, so their order does not matter.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Orders_SingleOrDefault As Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry = New Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry("Orders_SingleOrDefault", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data)(AddressOf _Orders_SingleOrDefault_Stub))

                ''' <summary>
                ''' Empty constructor; all of this class's useful content is shared.
                ''' </summary>
                Public Sub New()
                End Sub

                ''' <summary>
                ''' Calls the framework's callback c with the details instance d and d's own
                ''' _Customers_Single field, passing sf through untouched. One shared stub therefore
                ''' serves every DetailsClass instance, and being nested inside DetailsClass lets it
                ''' read the private field.
                ''' </summary>
                Private Shared Sub _Customers_Single_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data), d As NorthwindData.DetailsClass, sf As Object)
                    c.Invoke(d, d._Customers_Single, sf)
                End Sub

                ''' <summary>
                ''' Same forwarding as _Customers_Single_Stub, selecting the
                ''' _Customers_SingleOrDefault field of d.
                ''' </summary>
                Private Shared Sub _Customers_SingleOrDefault_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data), d As NorthwindData.DetailsClass, sf As Object)
                    c.Invoke(d, d._Customers_SingleOrDefault, sf)
                End Sub

                ''' <summary>
                ''' Selects d._Order_Details_Single; the callback's generic type must match that
                ''' field's Data type, which is why each query has its own stub.
                ''' </summary>
                Private Shared Sub _Order_Details_Single_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data), d As NorthwindData.DetailsClass, sf As Object)
                    c.Invoke(d, d._Order_Details_Single, sf)
                End Sub

                Private Shared Sub _Order_Details_SingleOrDefault_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data), d As NorthwindData.DetailsClass, sf As Object)
                    ' Forwards d's _Order_Details_SingleOrDefault field with sf unchanged.
                    c.Invoke(d, d._Order_Details_SingleOrDefault, sf)
                End Sub

                Private Shared Sub _Orders_Single_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data), d As NorthwindData.DetailsClass, sf As Object)
                    ' Forwards d's _Orders_Single field with sf unchanged.
                    c.Invoke(d, d._Orders_Single, sf)
                End Sub

                Private Shared Sub _Orders_SingleOrDefault_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.CreateScalarQueryMethod(Of NorthwindData, NorthwindData.DetailsClass, Order).Data), d As NorthwindData.DetailsClass, sf As Object)
                    ' Forwards d's _Orders_SingleOrDefault field with sf unchanged; this is the
                    ' last query stub and matches the last entry above.
                    c.Invoke(d, d._Orders_SingleOrDefault, sf)
                End Sub
            End Class

            ''' <summary>
            ''' Shared registry of the three entity-set entries, built the same way as
            ''' MethodSetProperties: a name plus a DetailsStub bound to a private shared stub.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerNonUserCode()> _
            <Global.System.ComponentModel.EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            <Global.System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
            Friend Class PropertySetProperties

                ''' <summary>
                ''' Entry used both by NorthwindData.Customers and by PropertySet.Customers, so the
                ''' two always refer to the same set for a given details instance.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Customers As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry = New Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Entry("Customers", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data)(AddressOf _Customers_Stub))
                ''' <summary>
                ''' Entry behind the Order_Details set; its stub selects the _Order_Details field.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Order_Details As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry = New Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Entry("Order_Details", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data)(AddressOf _Order_Details_Stub))
                ''' <summary>
                ''' Entry behind the Orders set; its stub selects the _Orders field.
                ''' </summary>
                <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Orders As Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry = New Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order).Entry("Orders", New Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsStub(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order).Data)(AddressOf _Orders_Stub))

                Public Sub New()
                End Sub

                ''' <summary>
                ''' Hands the callback c the details instance d together with d's _Customers field,
                ''' with sf passed through; this is how GetValue reaches per-instance storage from a
                ''' shared entry.
                ''' </summary>
                Private Shared Sub _Customers_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Customer).Data), d As NorthwindData.DetailsClass, sf As Object)
                    c.Invoke(d, d._Customers, sf)
                End Sub

                Private Shared Sub _Order_Details_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order_Detail).Data), d As NorthwindData.DetailsClass, sf As Object)
                    ' Same forwarding for d's _Order_Details field.
                    c.Invoke(d, d._Order_Details, sf)
                End Sub

                Private Shared Sub _Orders_Stub(c As Global.Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of NorthwindData.DetailsClass, Global.Microsoft.LightSwitch.Details.Framework.DataServiceEntitySetProperty(Of NorthwindData, NorthwindData.DetailsClass, Order).Data), d As NorthwindData.DetailsClass, sf As Object)
                    ' Same forwarding for d's _Orders field; every one of the nine stubs in this
                    ' file follows this single-call shape and adds no logic of its own.
                    c.Invoke(d, d._Orders, sf)
                End Sub
            End Class
        End Class
    End Class
End Namespace
