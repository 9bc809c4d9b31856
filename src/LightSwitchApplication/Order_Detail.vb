' Defines an order line entity whose public properties hold an order key, a product key, a unit
' price, a quantity, a discount and a link to a parent Order. Each property getter and setter
' passes Me and a shared Entry from PropertySetProperties to EntityDetails. That Entry carries
' delegates back into this file: a stub that exposes the per-instance Data field in DetailsClass,
' a read-only check, a validator, accessors into the backing IImplementation object and a change
' hook. A read therefore flows from the public property through EntityDetails and the Entry down
' to ImplementationEntity, and a write takes the same path in reverse. With Option Strict Off,
' narrowing conversions into these typed properties compile and are checked only at run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports Microsoft.VisualBasic
Imports Microsoft.LightSwitch
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Framework.Base
Imports Microsoft.LightSwitch.Server
Imports Microsoft.LightSwitch.Details.Framework.Base
Imports System.Linq

Namespace LightSwitchApplication

    '''<summary>
    ''' Represents the Order_Detail entity.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
    Public NotInheritable Class Order_Detail
        Inherits EntityObject(Of Order_Detail, Order_Detail.DetailsClass)
    
        ''' <summary>
        ''' The parameterless constructor builds an entity without an entity set by forwarding
        ''' Nothing, so both construction paths share one initialization sequence.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            ' Delegating keeps the Initialize call in one place, but this constructor itself gives
            ' the instance no entity set, which matters for the DataWorkspace chain below.
            Me.New(Nothing)
    
        End Sub

        ''' <summary>
        ''' Main constructor: the entity set passed here is the one the DataWorkspace property later
        ''' walks through, and the one the CreateNew factory supplies.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal entitySet As EntitySet(Of Order_Detail))
            ' The base constructor must run first so the entity is bound to its set before its
            ' details object is wired up in the next step.
            MyBase.New(entitySet)
            ' Sets up this instance's DetailsClass. Every property accessor below goes through
            ' EntityDetails, so this must finish before any property is read or written.
            EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).Initialize(Me)
        End Sub
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private ReadOnly Property Application() As Global.Microsoft.LightSwitch.IApplication(Of DataWorkspace)
            Get
                ' Returns the shared application object typed for this DataWorkspace; the result
                ' does not depend on any state of this entity.
                Return Global.LightSwitchApplication.Application.Current
    
            End Get
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private ReadOnly Property DataWorkspace() As DataWorkspace
            Get
                ' Walks entity, then entity set, then data service, then workspace, and each hop
                ' dereferences the one before it. On an instance whose Details.EntitySet is
                ' Nothing, for example one built with the parameterless constructor and never
                ' attached, this chain throws NullReferenceException instead of returning Nothing.
                Return Me.Details.EntitySet.Details.DataService.Details.DataWorkspace
    
            End Get
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OrderID() As Integer
            Get
                ' The OrderID Entry routes this read to _OrderID_GetImplementationValue, which
                ' returns ImplementationEntity.OrderID.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Integer)(Me, Order_Detail.DetailsClass.PropertySetProperties.OrderID)
    
            End Get
            Set
                ' The write goes through the same Entry and ends in
                ' _OrderID_SetImplementationValue. The Entry's read-only check for this property
                ' is fixed at False, so it never reports the property as read-only.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Integer)(Me, Order_Detail.DetailsClass.PropertySetProperties.OrderID, value)
            End Set
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ProductID() As Integer
            Get
                ' Same path as OrderID, keyed by the ProductID Entry, ending at
                ' ImplementationEntity.ProductID.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Integer)(Me, Order_Detail.DetailsClass.PropertySetProperties.ProductID)
    
            End Get
            Set
                ' Writes go through the ProductID Entry down to _ProductID_SetImplementationValue,
                ' with no validation of the key in this file.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Integer)(Me, Order_Detail.DetailsClass.PropertySetProperties.ProductID, value)
            End Set
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property UnitPrice() As Decimal
            Get
                ' Decimal keeps base-10 values exactly, so a price such as 19.99 reads back as
                ' 19.99 with no binary rounding.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Decimal)(Me, Order_Detail.DetailsClass.PropertySetProperties.UnitPrice)
    
            End Get
            Set
                ' Routed through the UnitPrice Entry; no range check in this file stops a negative
                ' or zero price from reaching the backing object.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Decimal)(Me, Order_Detail.DetailsClass.PropertySetProperties.UnitPrice, value)
            End Set
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Quantity() As Short
            Get
                ' Quantity is a Short, so the readable range is -32768 to 32767.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Short)(Me, Order_Detail.DetailsClass.PropertySetProperties.Quantity)
    
            End Get
            Set
                ' Under Option Strict Off, assigning an Integer such as 40000 compiles, but the
                ' implicit narrowing to Short throws OverflowException before SetValue is ever
                ' called.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Short)(Me, Order_Detail.DetailsClass.PropertySetProperties.Quantity, value)
            End Set
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Discount() As Single
            Get
                ' Single keeps about seven significant digits. A discount of 0.15 is stored as the
                ' nearest binary float and, when widened to Double, reads back as roughly
                ' 0.1500000060.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Single)(Me, Order_Detail.DetailsClass.PropertySetProperties.Discount)
    
            End Get
            Set
                ' Routed through the Discount Entry; nothing in this file limits the value to any
                ' range.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Single)(Me, Order_Detail.DetailsClass.PropertySetProperties.Discount, value)
            End Set
        End Property
    
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Order() As Order
            Get
                ' Returns an Order entity rather than a raw link. The Order Entry's
                ' GetImplementationValue callback turns the IEntityImplementation stored on the
                ' backing object into that entity.
                Return EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).GetValue(Of Order)(Me, Order_Detail.DetailsClass.PropertySetProperties.Order)
    
            End Get
            Set
                ' Setting Order ends in _Order_SetImplementationValue, whose lambda assigns the
                ' link on the backing object. Passing Nothing takes the same path.
                EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).SetValue(Of Order)(Me, Order_Detail.DetailsClass.PropertySetProperties.Order, value)
            End Set
        End Property
    
        ''' <summary>
        ''' Holds one Data slot per property for this instance, plus a shared entry for the entity
        ''' type. That entry's three delegates create new instances, run after creation and decide
        ''' whether saving with errors is allowed.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public NotInheritable Class DetailsClass
            Inherits EntityDetails(Of Order_Detail, Order_Detail.DetailsClass, Order_Detail.DetailsClass.IImplementation, Order_Detail.DetailsClass.PropertySet, Microsoft.LightSwitch.Details.Framework.EntityCommandSet(Of Order_Detail, Order_Detail.DetailsClass), Microsoft.LightSwitch.Details.Framework.EntityMethodSet(Of Order_Detail, Order_Detail.DetailsClass))
    
            ' Define the entry for this type.
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Shared ReadOnly __Order_DetailEntry As EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).Entry = _
                New EntityDetails(Of Order_Detail, Order_Detail.DetailsClass).Entry( _
                    AddressOf __Order_Detail_CreateNew, _
                    AddressOf __Order_Detail_Created, _
                    AddressOf __Order_Detail_AllowSaveWithErrors)
            
            ''' <summary>
            ''' Per-instance storage slot for OrderID; the framework reaches it only through
            ''' _OrderID_Stub, which hands it to a callback.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _OrderID As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Data
            ''' <summary>
            ''' Per-instance storage slot for ProductID, reached through _ProductID_Stub.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _ProductID As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Data
            ''' <summary>
            ''' Per-instance storage slot for UnitPrice, reached through _UnitPrice_Stub.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _UnitPrice As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal).Data
            ''' <summary>
            ''' Per-instance storage slot for Quantity, reached through _Quantity_Stub.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Quantity As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short).Data
            ''' <summary>
            ''' Per-instance storage slot for Discount, reached through _Discount_Stub.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Discount As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single).Data
            ''' <summary>
            ''' Reference-property slot for Order. Besides the stub, it is passed directly to
            ''' GetImplementationValue, SetImplementationValue and RefreshNavigationProperty in
            ''' PropertySetProperties.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
            Private _Order As Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order).Data
            
            ' Define property entries.
            Shared Sub New()
                ' The local is never read. The access itself forces the shared fields of
                ' PropertySetProperties to initialize, so all six Entry objects are created when
                ' DetailsClass is first initialized rather than later, on first property access.
                Dim initializeEntry As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Entry = Order_Detail.DetailsClass.PropertySetProperties.OrderID
            End Sub
    
            
            '''<summary>
            ''' Creates a new instance of the entity.
            '''</summary>
            Private Shared Function __Order_Detail_CreateNew(ByVal es As EntitySet(Of Order_Detail)) As Order_Detail
                ' Factory used by the entity entry. It builds through the main constructor, so the
                ' new instance is attached to es and has its details initialized in one step.
                Return New Order_Detail(es)
            End Function
    
            ''' <summary>
            ''' Post-creation hook for the entity entry. It takes no action, so a new instance keeps
            ''' the default values its Data slots start with.
            ''' </summary>
            Private Shared Sub __Order_Detail_Created(ByVal e As Order_Detail)
            End Sub
    
            '''<summary>
            ''' Whether or not the entity can be saved with validation errors.
            '''</summary>
            Private Shared Function __Order_Detail_AllowSaveWithErrors(ByVal e As Order_Detail) As Boolean
                ' The answer ignores e, so every Order_Detail instance gets the same result
                ' regardless of its state.
                Dim result = False
                Return result
            End Function
            
            ''' <summary>
            ''' All per-instance state lives in the Data fields, which start at their type defaults.
            ''' </summary>
            Public Sub New()
            End Sub
            
            ''' <summary>
            ''' Gets the set of commands for this entity.
            ''' </summary>
            Public Overloads ReadOnly Property Commands() As Microsoft.LightSwitch.Details.Framework.EntityCommandSet(Of Order_Detail, Order_Detail.DetailsClass)
                Get
                    ' Overloads shadows the base member and returns the same object, typed to this
                    ' entity's command set so callers need no cast.
                    Return MyBase.Commands
                End Get
            End Property
            
            ''' <summary>
            ''' Gets the set of methods for this entity.
            ''' </summary>
            Public Overloads ReadOnly Property Methods() As Microsoft.LightSwitch.Details.Framework.EntityMethodSet(Of Order_Detail, Order_Detail.DetailsClass)
                Get
                    ' Same shadowing as Commands, giving a method set typed to Order_Detail.
                    Return MyBase.Methods
                End Get
            End Property
            
            Public Overloads ReadOnly Property Properties() As Order_Detail.DetailsClass.PropertySet
                Get
                    ' Returns the base property set typed as the nested PropertySet, which exposes
                    ' one strongly typed member per entity property.
                    Return MyBase.Properties
                End Get
            End Property
            
            ''' <summary>
            ''' Gives typed access to each property's runtime object, looking it up in the base set
            ''' by its shared Entry from PropertySetProperties.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
             Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never), _
             Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
            Public NotInheritable Class PropertySet
                Inherits Microsoft.LightSwitch.Details.Framework.Base.EntityPropertySet(Of Order_Detail, Order_Detail.DetailsClass)
                Public Sub New()
                End Sub
            
                Public ReadOnly Property OrderID() As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer)
                    Get
                        ' GetItem is keyed by the shared OrderID Entry. TryCast yields Nothing
                        ' instead of throwing if the stored item is not an Integer storage
                        ' property.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.OrderID), Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer))
                    End Get
                End Property
            
                Public ReadOnly Property ProductID() As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer)
                    Get
                        ' Same lookup as OrderID, keyed by the ProductID Entry.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.ProductID), Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer))
                    End Get
                End Property
            
                Public ReadOnly Property UnitPrice() As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal)
                    Get
                        ' Looks up the UnitPrice item; the Decimal type argument must match the
                        ' Entry's, or TryCast returns Nothing.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.UnitPrice), Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal))
                    End Get
                End Property
            
                Public ReadOnly Property Quantity() As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short)
                    Get
                        ' Looks up the Quantity item; Short here must match the Entry's type
                        ' argument.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.Quantity), Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short))
                    End Get
                End Property
            
                Public ReadOnly Property Discount() As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single)
                    Get
                        ' Looks up the Discount item; Single here must match the Entry's type
                        ' argument.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.Discount), Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single))
                    End Get
                End Property
            
                Public ReadOnly Property Order() As Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order)
                    Get
                        ' Order is a reference property, so it is cast to EntityReferenceProperty
                        ' rather than the EntityStorageProperty used by the other five.
                        Return TryCast(Me.GetItem(Order_Detail.DetailsClass.PropertySetProperties.Order), Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order))
                    End Get
                End Property
            
            End Class
            
            ''' <summary>
            ''' Holds one shared Entry per property, plus the static callbacks that Entry points to.
            ''' Each callback receives the entity or its details object as a parameter, so one set
            ''' of callbacks serves every instance.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), _
             Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never), _
             Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
            Friend Class PropertySetProperties
                Public Sub New()
                End Sub
    
    
                ' Property OrderID
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly OrderID As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Entry( _
                        "OrderID", AddressOf _OrderID_Stub, AddressOf _OrderID_ComputeIsReadOnly, AddressOf _OrderID_Validate, AddressOf _OrderID_GetImplementationValue, AddressOf _OrderID_SetImplementationValue, AddressOf _OrderID_OnValueChanged)
    
                ' Method OrderID_Stub
                Private Shared Sub _OrderID_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Passes this instance's OrderID slot to the callback with the details object,
                    ' and forwards sf untouched.
                    c(d, d._OrderID, sf)
                End Sub
    
                ' Method OrderID_ComputeIsReadOnly
                Private Shared Function _OrderID_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False: OrderID is never computed as read-only, whatever the entity's
                    ' state.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method OrderID_Validate
                Private Shared Sub _OrderID_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method OrderID_GetImplementationValue
                Private Shared Function _OrderID_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Integer
                    ' Bottom of the read chain that the public OrderID getter starts; it reads
                    ' straight from the backing implementation object.
                    Return d.ImplementationEntity.OrderID
                End Function
    
                ' Method OrderID_SetImplementationValue
                Private Shared Sub _OrderID_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Integer)
                    ' Bottom of the write chain for OrderID; it assigns v unchanged, with no check
                    ' of its own.
                    d.ImplementationEntity.OrderID = v
                End Sub
    
                ' Method OrderID_OnValueChanged
                Private Shared Sub _OrderID_OnValueChanged(ByVal e As Order_Detail)
                End Sub
                
                ' Property ProductID
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly ProductID As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Entry( _
                        "ProductID", AddressOf _ProductID_Stub, AddressOf _ProductID_ComputeIsReadOnly, AddressOf _ProductID_Validate, AddressOf _ProductID_GetImplementationValue, AddressOf _ProductID_SetImplementationValue, AddressOf _ProductID_OnValueChanged)
    
                ' Method ProductID_Stub
                Private Shared Sub _ProductID_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Integer).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Same pattern as the OrderID stub, exposing the ProductID slot.
                    c(d, d._ProductID, sf)
                End Sub
    
                ' Method ProductID_ComputeIsReadOnly
                Private Shared Function _ProductID_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False, so ProductID stays editable in every state.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method ProductID_Validate
                Private Shared Sub _ProductID_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method ProductID_GetImplementationValue
                Private Shared Function _ProductID_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Integer
                    ' Raw read of ProductID from the backing object.
                    Return d.ImplementationEntity.ProductID
                End Function
    
                ' Method ProductID_SetImplementationValue
                Private Shared Sub _ProductID_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Integer)
                    ' Raw write of ProductID to the backing object; v is stored as given.
                    d.ImplementationEntity.ProductID = v
                End Sub
    
                ' Method ProductID_OnValueChanged
                Private Shared Sub _ProductID_OnValueChanged(ByVal e As Order_Detail)
                End Sub
                
                ' Property UnitPrice
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly UnitPrice As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal).Entry( _
                        "UnitPrice", AddressOf _UnitPrice_Stub, AddressOf _UnitPrice_ComputeIsReadOnly, AddressOf _UnitPrice_Validate, AddressOf _UnitPrice_GetImplementationValue, AddressOf _UnitPrice_SetImplementationValue, AddressOf _UnitPrice_OnValueChanged)
    
                ' Method UnitPrice_Stub
                Private Shared Sub _UnitPrice_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Decimal).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Exposes the UnitPrice slot to the callback.
                    c(d, d._UnitPrice, sf)
                End Sub
    
                ' Method UnitPrice_ComputeIsReadOnly
                Private Shared Function _UnitPrice_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False, so UnitPrice is never computed as read-only.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method UnitPrice_Validate
                Private Shared Sub _UnitPrice_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method UnitPrice_GetImplementationValue
                Private Shared Function _UnitPrice_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Decimal
                    ' Raw Decimal read from the backing object.
                    Return d.ImplementationEntity.UnitPrice
                End Function
    
                ' Method UnitPrice_SetImplementationValue
                Private Shared Sub _UnitPrice_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Decimal)
                    ' Raw Decimal write. Because the type is Decimal end to end, no precision is
                    ' lost between here and the public property.
                    d.ImplementationEntity.UnitPrice = v
                End Sub
    
                ' Method UnitPrice_OnValueChanged
                Private Shared Sub _UnitPrice_OnValueChanged(ByVal e As Order_Detail)
                End Sub
                
                ' Property Quantity
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Quantity As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short).Entry( _
                        "Quantity", AddressOf _Quantity_Stub, AddressOf _Quantity_ComputeIsReadOnly, AddressOf _Quantity_Validate, AddressOf _Quantity_GetImplementationValue, AddressOf _Quantity_SetImplementationValue, AddressOf _Quantity_OnValueChanged)
    
                ' Method Quantity_Stub
                Private Shared Sub _Quantity_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Short).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Exposes the Quantity slot to the callback.
                    c(d, d._Quantity, sf)
                End Sub
    
                ' Method Quantity_ComputeIsReadOnly
                Private Shared Function _Quantity_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False, so Quantity is never computed as read-only.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method Quantity_Validate
                Private Shared Sub _Quantity_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method Quantity_GetImplementationValue
                Private Shared Function _Quantity_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Short
                    ' Raw Short read. Any Integer-to-Short overflow has already happened in the
                    ' caller before a value can reach this level.
                    Return d.ImplementationEntity.Quantity
                End Function
    
                ' Method Quantity_SetImplementationValue
                Private Shared Sub _Quantity_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Short)
                    ' Raw Short write to the backing object.
                    d.ImplementationEntity.Quantity = v
                End Sub
    
                ' Method Quantity_OnValueChanged
                Private Shared Sub _Quantity_OnValueChanged(ByVal e As Order_Detail)
                End Sub
                
                ' Property Discount
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Discount As Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single).Entry( _
                        "Discount", AddressOf _Discount_Stub, AddressOf _Discount_ComputeIsReadOnly, AddressOf _Discount_Validate, AddressOf _Discount_GetImplementationValue, AddressOf _Discount_SetImplementationValue, AddressOf _Discount_OnValueChanged)
    
                ' Method Discount_Stub
                Private Shared Sub _Discount_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityStorageProperty(Of Order_Detail, Order_Detail.DetailsClass, Single).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Exposes the Discount slot to the callback.
                    c(d, d._Discount, sf)
                End Sub
    
                ' Method Discount_ComputeIsReadOnly
                Private Shared Function _Discount_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False, so Discount is never computed as read-only.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method Discount_Validate
                Private Shared Sub _Discount_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method Discount_GetImplementationValue
                Private Shared Function _Discount_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Single
                    ' Raw Single read from the backing object.
                    Return d.ImplementationEntity.Discount
                End Function
    
                ' Method Discount_SetImplementationValue
                Private Shared Sub _Discount_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Single)
                    ' Raw Single write; v keeps the Single precision it had on arrival.
                    d.ImplementationEntity.Discount = v
                End Sub
    
                ' Method Discount_OnValueChanged
                Private Shared Sub _Discount_OnValueChanged(ByVal e As Order_Detail)
                End Sub
                
                ' Property Order
                <Global.System.Diagnostics.DebuggerBrowsableAttribute(Global.System.Diagnostics.DebuggerBrowsableState.Never)> _
                Public Shared ReadOnly Order As Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order).Entry = _
                    New Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order).Entry( _
                        "Order", AddressOf _Order_Stub, AddressOf _Order_ComputeIsReadOnly, AddressOf _Order_Validate, AddressOf _Order_GetCoreImplementationValue, AddressOf _Order_GetImplementationValue, AddressOf _Order_SetImplementationValue, AddressOf _Order_Refresh, AddressOf _Order_OnValueChanged)
    
                ' Method Order_Stub
                Private Shared Sub _Order_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order_Detail.DetailsClass, Microsoft.LightSwitch.Details.Framework.EntityReferenceProperty(Of Order_Detail, Order_Detail.DetailsClass, Order).Data), ByVal d As Order_Detail.DetailsClass, ByVal sf As Object)
                    ' Exposes the reference slot _Order to the callback, the same slot used by the
                    ' get, set and refresh callbacks below.
                    c(d, d._Order, sf)
                End Sub
    
                ' Method Order_ComputeIsReadOnly
                Private Shared Function _Order_ComputeIsReadOnly(ByVal e As Order_Detail) As Boolean
                    ' Fixed False, so the Order link is never computed as read-only.
                    Dim result As Boolean = False
                    Return result
                End Function
    
                ' Method Order_Validate
                Private Shared Sub _Order_Validate(ByVal e As Order_Detail, ByVal r As Microsoft.LightSwitch.EntityValidationResultsBuilder)
                End Sub
    
                ' Method Order_GetCoreImplementationValue
                Private Shared Function _Order_GetCoreImplementationValue(ByVal d As Order_Detail.DetailsClass) As Microsoft.LightSwitch.Internal.IEntityImplementation
                    ' Returns the raw link as IEntityImplementation, the type
                    ' IImplementation.Order declares, without wrapping it in an Order entity.
                    Return d.ImplementationEntity.Order
                End Function
    
                ' Method Order_GetImplementationValue
                Private Shared Function _Order_GetImplementationValue(ByVal d As Order_Detail.DetailsClass) As Order
                    ' Converts the raw link into an Order entity using Order's details type, with
                    ' the Order Entry as key and d._Order as the per-instance slot.
                    Return d.GetImplementationValue(Of Order, Order.DetailsClass)(Order, d._Order)
                End Function
    
                ' Method Order_SetImplementationValue
                Private Shared Sub _Order_SetImplementationValue(ByVal d As Order_Detail.DetailsClass, ByVal v As Order)
                    ' The lambda performs the actual write to the backing object: given
                    ' implementation i and value ev, it assigns i.Order. SetImplementationValue
                    ' decides what ev is, based on v.
                    d.SetImplementationValue(Of Order, Order.DetailsClass)(Order, d._Order, Sub(i, ev) i.Order = ev, v)
                End Sub
    
                ' Method Order_Refresh
                Private Shared Sub _Order_Refresh(ByVal d As Order_Detail.DetailsClass)
                    ' Refreshes the navigation value held in d._Order, keyed by the Order Entry.
                    ' This is separate from the get and set paths.
                    d.RefreshNavigationProperty(Of Order)(Order, d._Order)
                End Sub
    
                ' Method Order_OnValueChanged
                Private Shared Sub _Order_OnValueChanged(ByVal e As Order_Detail)
                End Sub
            
            End Class
            
            ''' <summary>
            ''' Contract for the backing object. Each GetImplementationValue and
            ''' SetImplementationValue callback above reads or writes exactly one of these members.
            ''' </summary>
            Public Interface IImplementation
                Inherits Microsoft.LightSwitch.Internal.IEntityImplementation
                
                ''' <summary>
                ''' Read by _OrderID_GetImplementationValue and written by
                ''' _OrderID_SetImplementationValue.
                ''' </summary>
                Property OrderID() As Integer
                Property ProductID() As Integer
                Property UnitPrice() As Decimal
                ''' <summary>
                ''' Short here must match the public Quantity property and its Entry, or the
                ''' accessors would need conversions.
                ''' </summary>
                Property Quantity() As Short
                Property Discount() As Single
                ''' <summary>
                ''' Typed as IEntityImplementation rather than Order, so the backing layer links
                ''' backing objects directly. The Order callbacks translate between this raw link
                ''' and the Order entity.
                ''' </summary>
                Property Order() As Microsoft.LightSwitch.Internal.IEntityImplementation
                
            End Interface
            
        End Class
        
    End Class
    
End Namespace
