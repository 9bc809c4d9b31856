' Two Entity Framework entity classes, Order_Detail and Order, hold the columns of an order line
' and of an order and adapt them to the LightSwitch implementation interfaces. Each scalar setter
' brackets its field write with ReportPropertyChanging and ReportPropertyChanged so the change
' tracker sees the old and new value. ReportPropertyChanged then reaches the overridden
' OnPropertyChanged, which forwards the name to the host handed in by Initialize; until Initialize
' runs the host is Nothing and only base-class listeners hear of changes. Order_Detail.Order and
' Order.Order_Details are the two ends of the relationship FK_Order_Details_Orders, resolved
' through the RelationshipManager rather than stored in fields. Private explicit interface
' properties forward to the public ones, and changes to a foreign key or a navigation value raise
' an extra "Order" or "Customer" notification on the host.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Entity.Core.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace NorthwindData.Implementation

    ''' <summary>
    ''' The 'Order_Detail' entity class.
    ''' </summary>
    <Serializable()>
    <DataContract(IsReference:=True)>
    <EdmEntityTypeAttribute(NamespaceName:="LightSwitchApplication", Name:="Order_Detail")>
    <System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Class Order_Detail
        Inherits EntityObject
        Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation

#Region "Primitive Properties"

        ''' <summary>
        ''' There are no comments for OrderID in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                ' Key setters compare first, so assigning the current value raises no notification
                ' at all; the change tracker refuses key changes on an attached entity, and the
                ' guard keeps a same-value assignment away from that check.
                If (Me._OrderID <> value) Then
                    ' Changing must come before the write so the tracker can capture the original
                    ' value; Changed after the write records the new one and leads on to
                    ' OnPropertyChanged.
                    Me.ReportPropertyChanging("OrderID")
                    Me._OrderID = value
                    Me.ReportPropertyChanged("OrderID")
                    ' OrderID is the foreign key behind the Order reference, so a changed value
                    ' means the host's view of Order may be stale; this runs only when the guard
                    ' above saw a real change.
                    Me.OnOrderIDChanged()
                End If
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the key; it is 0 on a new instance until a value is assigned.
        ''' </summary>
        Private _OrderID As Integer

        ''' <summary>
        ''' There are no comments for ProductID in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
        Public Property ProductID() As Integer
            Get
                Return Me._ProductID
            End Get
            Set
                ' Same guard as OrderID, but with no follow-up notification because this class
                ' exposes no navigation keyed by ProductID.
                If (Me._ProductID <> value) Then
                    Me.ReportPropertyChanging("ProductID")
                    Me._ProductID = value
                    Me.ReportPropertyChanged("ProductID")
                End If
            End Set
        End Property
        Private _ProductID As Integer

        ''' <summary>
        ''' There are no comments for UnitPrice in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
        Public Property UnitPrice() As Decimal
            Get
                Return Me._UnitPrice
            End Get
            Set
                ' Non-key setters have no equality check: setting UnitPrice from 14 to 14 still
                ' raises both notifications and reaches the host.
                Me.ReportPropertyChanging("UnitPrice")
                Me._UnitPrice = value
                Me.ReportPropertyChanged("UnitPrice")
            End Set
        End Property
        ''' <summary>
        ''' Decimal field, 0 until assigned; the column is declared non-nullable, so there is no
        ''' Nothing state.
        ''' </summary>
        Private _UnitPrice As Decimal

        ''' <summary>
        ''' There are no comments for Quantity in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
        Public Property Quantity() As Short
            Get
                Return Me._Quantity
            End Get
            Set
                ' Quantity is a 16-bit Short, so only -32768 through 32767 fit; a larger Integer
                ' passed in under Option Strict Off fails with an overflow at the conversion,
                ' before this setter runs.
                Me.ReportPropertyChanging("Quantity")
                Me._Quantity = value
                Me.ReportPropertyChanged("Quantity")
            End Set
        End Property
        Private _Quantity As Short

        ''' <summary>
        ''' There are no comments for Discount in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
        Public Property Discount() As Single
            Get
                Return Me._Discount
            End Get
            Set
                Me.ReportPropertyChanging("Discount")
                ' Discount is a Single, so values such as 0.15 are stored as the nearest binary
                ' float, not exactly.
                Me._Discount = value
                Me.ReportPropertyChanged("Discount")
            End Set
        End Property
        Private _Discount As Single

#End Region

#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for Order in the schema.
        ''' </summary>
        <XmlIgnore()>
        <SoapIgnore()>
        <DataMemberAttribute()>
        <EdmRelationshipNavigationPropertyAttribute("LightSwitchApplication", "FK_Order_Details_Orders", "Orders")>
        Public Property Order() As Order
            Get
                ' Each read looks the reference up again by relationship name and target role
                ' "Orders"; Value is Nothing when no Order is related or loaded.
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Order)("LightSwitchApplication.FK_Order_Details_Orders", "Orders").Value
            End Get
            Set(value As Order)
                ' Assigning an Order relates this detail to it through the reference; assigning
                ' Nothing removes the relationship. This path does not call ReportPropertyChanged,
                ' so the host hears of it only through the interface setter below.
                CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Order)("LightSwitchApplication.FK_Order_Details_Orders", "Orders").Value = value
            End Set
        End Property

        ''' <summary>
        ''' There are no comments for Order in the schema.
        ''' </summary>
        <BrowsableAttribute(False)> _
        <DataMemberAttribute()>
        Public Property OrderReference() As EntityReference(Of Order)
            Get
                ' Returns the EntityReference object itself, letting callers load or inspect the
                ' related Order without touching Value; Browsable(False) keeps it out of property
                ' grids.
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Order)("LightSwitchApplication.FK_Order_Details_Orders", "Orders")
            End Get
            Set(value As EntityReference(Of Order))
                ' Nothing is ignored, leaving the current reference as it was; a non-null
                ' reference, such as one rebuilt by serialization, is bound in its place by
                ' InitializeRelatedReference.
                If (value IsNot Nothing) Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Order)("LightSwitchApplication.FK_Order_Details_Orders", "Orders", value)
                End If
            End Set
        End Property

#End Region

#Region "Explicit IImplementation interface properties"

        ''' <summary>
        ''' The explicit interface properties go through the public properties, not the fields, so
        ''' interface callers get the same key guard and notifications.
        ''' </summary>
        Private Property IImplementation_OrderID() As Integer Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.OrderID
            Get
                Return OrderID
            End Get
            Set(value As Integer)
                OrderID = value
            End Set
        End Property

        Private Property IImplementation_ProductID() As Integer Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.ProductID
            Get
                Return ProductID
            End Get
            Set(value As Integer)
                ProductID = value
            End Set
        End Property

        Private Property IImplementation_UnitPrice() As Decimal Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.UnitPrice
            Get
                Return UnitPrice
            End Get
            Set(value As Decimal)
                UnitPrice = value
            End Set
        End Property

        Private Property IImplementation_Quantity() As Short Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.Quantity
            Get
                Return Quantity
            End Get
            Set(value As Short)
                Quantity = value
            End Set
        End Property

        Private Property IImplementation_Discount() As Single Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.Discount
            Get
                Return Discount
            End Get
            Set(value As Single)
                Discount = value
            End Set
        End Property

        ''' <summary>
        ''' The interface types the order as IEntityImplementation; the getter returns the Order
        ''' entity, which implements it.
        ''' </summary>
        Private Property IImplementation_Order() As Microsoft.LightSwitch.Internal.IEntityImplementation Implements LightSwitchApplication.Order_Detail.DetailsClass.IImplementation.Order
            Get
                Return Me.Order
            End Get
            Set(value As Microsoft.LightSwitch.Internal.IEntityImplementation)
                ' DirectCast throws InvalidCastException when the value is some other
                ' implementation type; Nothing passes the cast and clears the relationship.
                Me.Order = DirectCast(value, Order)
                ' Raised by hand because the navigation setter bypasses ReportPropertyChanged, so
                ' OnPropertyChanged would never forward "Order".
                If (Me.__host IsNot Nothing) Then
                    Me.__host.RaisePropertyChanged("Order")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Maps a foreign-key change onto the navigation name the host tracks, so a changed OrderID
        ''' also refreshes "Order".
        ''' </summary>
        Private Sub OnOrderIDChanged()
            If (Me.__host IsNot Nothing) Then
                Me.__host.RaisePropertyChanged("Order")
            End If
        End Sub

#End Region

#Region "Implemented IEntityImplementation interface members"

        ''' <summary>
        ''' Host that receives forwarded notifications; it stays Nothing until Initialize, and every
        ''' use checks for that first.
        ''' </summary>
        Private __host As Microsoft.LightSwitch.Internal.IEntityImplementationHost

        Private ReadOnly Property IEntityImplementation_Host() As Microsoft.LightSwitch.Internal.IEntityImplementationHost Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Host
            Get
                Return __host
            End Get
        End Property

        ''' <summary>
        ''' Initialize replaces any earlier host; passing Nothing stops all forwarding.
        ''' </summary>
        Private Sub Initialize(host As Microsoft.LightSwitch.Internal.IEntityImplementationHost) Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Initialize
            __host = host
        End Sub

        Protected Overrides Sub OnPropertyChanged(propertyName As String)
            ' The base call comes first so the entity's own PropertyChanged subscribers are
            ' notified before the host.
            MyBase.OnPropertyChanged(propertyName)
            If (__host IsNot Nothing) Then
                __host.RaisePropertyChanged(propertyName)
            End If
        End Sub

#End Region

#Region "Entity Factory Method"
        ''' <summary>
        ''' Create a new Order_Detail object.
        ''' </summary>
        ''' <param name="orderID">Initial value of OrderID.</param>
        ''' <param name="productID">Initial value of ProductID.</param>
        ''' <param name="unitPrice">Initial value of UnitPrice.</param>
        ''' <param name="quantity">Initial value of Quantity.</param>
        ''' <param name="discount">Initial value of Discount.</param>
        Public Shared Function CreateOrder_Detail(orderID As Integer, productID As Integer, unitPrice As Decimal, quantity As Short, discount As Single) As Order_Detail
            ' Builds a detached instance with no host yet, so the notifications raised by the
            ' assignments below reach only base-class listeners.
            Dim newOrderDetail As New Order_Detail()
            ' Because the field starts at 0, CreateOrder_Detail(0, 5, 3D, 2, 0F) skips both
            ' OrderID notifications while ProductID 5 raises them; UnitPrice, Quantity and
            ' Discount always raise.
            newOrderDetail.OrderID = orderID
            newOrderDetail.ProductID = productID
            newOrderDetail.UnitPrice = unitPrice
            newOrderDetail.Quantity = quantity
            newOrderDetail.Discount = discount
            ' Not attached to any context and with no Order related; OrderID here only sets the
            ' key value.
            Return newOrderDetail
        End Function
#End Region

    End Class

    ''' <summary>
    ''' The 'Order' entity class.
    ''' </summary>
    <Serializable()>
    <DataContract(IsReference:=True)>
    <System.CodeDom.Compiler.GeneratedCode("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>
    <System.Diagnostics.DebuggerNonUserCode()>
    <EdmEntityTypeAttribute(NamespaceName:="LightSwitchApplication", Name:="Order")>
    Public Class Order
        Inherits EntityObject
        Implements LightSwitchApplication.Order.DetailsClass.IImplementation

#Region "Primitive Properties"

        ''' <summary>
        ''' There are no comments for OrderID in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                ' Same equality guard as the other key setters; unlike Order_Detail, a changed
                ' OrderID raises no extra navigation notification, though Order_Details depends on
                ' the same key.
                If (Me._OrderID <> value) Then
                    Me.ReportPropertyChanging("OrderID")
                    Me._OrderID = value
                    Me.ReportPropertyChanged("OrderID")
                End If
            End Set
        End Property
        Private _OrderID As Integer

        ''' <summary>
        ''' There are no comments for EmployeeID in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property EmployeeID() As Nullable(Of Integer)
            Get
                Return Me._EmployeeID
            End Get
            Set
                ' Nullable key column: Nothing means no employee is recorded, and the setter
                ' notifies whether or not the value changed.
                Me.ReportPropertyChanging("EmployeeID")
                Me._EmployeeID = value
                Me.ReportPropertyChanged("EmployeeID")
            End Set
        End Property
        ''' <summary>
        ''' Nothing on a new instance; CreateOrder leaves it so.
        ''' </summary>
        Private _EmployeeID As Nullable(Of Integer)

        ''' <summary>
        ''' There are no comments for OrderDate in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property OrderDate() As Nullable(Of Date)
            Get
                Return Me._OrderDate
            End Get
            Set
                ' Nullable date; Nothing means no date is set, and no ordering against
                ' RequiredDate or ShippedDate is enforced here.
                Me.ReportPropertyChanging("OrderDate")
                Me._OrderDate = value
                Me.ReportPropertyChanged("OrderDate")
            End Set
        End Property
        Private _OrderDate As Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for RequiredDate in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property RequiredDate() As Nullable(Of Date)
            Get
                Return Me._RequiredDate
            End Get
            Set
                Me.ReportPropertyChanging("RequiredDate")
                Me._RequiredDate = value
                Me.ReportPropertyChanged("RequiredDate")
            End Set
        End Property
        Private _RequiredDate As Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for ShippedDate in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShippedDate() As Nullable(Of Date)
            Get
                Return Me._ShippedDate
            End Get
            Set
                Me.ReportPropertyChanging("ShippedDate")
                Me._ShippedDate = value
                ' Assigning Nothing clears a shipped date and still raises both notifications.
                Me.ReportPropertyChanged("ShippedDate")
            End Set
        End Property
        Private _ShippedDate As Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for ShipVia in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipVia() As Nullable(Of Integer)
            Get
                Return Me._ShipVia
            End Get
            Set
                ' ShipVia is nullable and unchecked here; any Integer or Nothing is stored.
                Me.ReportPropertyChanging("ShipVia")
                Me._ShipVia = value
                Me.ReportPropertyChanged("ShipVia")
            End Set
        End Property
        Private _ShipVia As Nullable(Of Integer)

        ''' <summary>
        ''' There are no comments for Freight in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property Freight() As Nullable(Of Decimal)
            Get
                Return Me._Freight
            End Get
            Set
                ' Freight is Nullable(Of Decimal), so Nothing is distinct from 0.
                Me.ReportPropertyChanging("Freight")
                Me._Freight = value
                Me.ReportPropertyChanged("Freight")
            End Set
        End Property
        Private _Freight As Nullable(Of Decimal)

        ''' <summary>
        ''' There are no comments for ShipName in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipName() As String
            Get
                Return Me._ShipName
            End Get
            Set
                ' String setters accept Nothing or any length; the schema declares them nullable
                ' and no trimming or validation happens here.
                Me.ReportPropertyChanging("ShipName")
                Me._ShipName = value
                Me.ReportPropertyChanged("ShipName")
            End Set
        End Property
        Private _ShipName As String

        ''' <summary>
        ''' There are no comments for ShipAddress in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipAddress() As String
            Get
                Return Me._ShipAddress
            End Get
            Set
                Me.ReportPropertyChanging("ShipAddress")
                Me._ShipAddress = value
                Me.ReportPropertyChanged("ShipAddress")
            End Set
        End Property
        Private _ShipAddress As String

        ''' <summary>
        ''' There are no comments for ShipCity in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipCity() As String
            Get
                Return Me._ShipCity
            End Get
            Set
                Me.ReportPropertyChanging("ShipCity")
                Me._ShipCity = value
                Me.ReportPropertyChanged("ShipCity")
            End Set
        End Property
        Private _ShipCity As String

        ''' <summary>
        ''' There are no comments for ShipRegion in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipRegion() As String
            Get
                Return Me._ShipRegion
            End Get
            Set
                Me.ReportPropertyChanging("ShipRegion")
                Me._ShipRegion = value
                Me.ReportPropertyChanged("ShipRegion")
            End Set
        End Property
        Private _ShipRegion As String

        ''' <summary>
        ''' There are no comments for ShipPostalCode in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipPostalCode() As String
            Get
                Return Me._ShipPostalCode
            End Get
            Set
                Me.ReportPropertyChanging("ShipPostalCode")
                Me._ShipPostalCode = value
                Me.ReportPropertyChanged("ShipPostalCode")
            End Set
        End Property
        Private _ShipPostalCode As String

        ''' <summary>
        ''' There are no comments for ShipCountry in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property ShipCountry() As String
            Get
                Return Me._ShipCountry
            End Get
            Set
                Me.ReportPropertyChanging("ShipCountry")
                Me._ShipCountry = value
                Me.ReportPropertyChanged("ShipCountry")
            End Set
        End Property
        Private _ShipCountry As String

        ''' <summary>
        ''' There are no comments for CustomerID in the schema.
        ''' </summary>
        <DataMemberAttribute()>
        <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
        Public Property CustomerID() As String
            Get
                Return Me._CustomerID
            End Get
            Set
                ' CustomerID has no equality guard, so even reassigning the same string raises
                ' "CustomerID" and then "Customer" on the host.
                Me.ReportPropertyChanging("CustomerID")
                Me._CustomerID = value
                Me.ReportPropertyChanged("CustomerID")
                ' Placed after ReportPropertyChanged so the host sees the key change before the
                ' navigation change it implies.
                Me.OnCustomerIDChanged()
            End Set
        End Property
        Private _CustomerID As String

#End Region

#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for Order_Details in the schema.
        ''' </summary>
        <XmlIgnore()>
        <SoapIgnore()>
        <DataMemberAttribute()>
        <EdmRelationshipNavigationPropertyAttribute("LightSwitchApplication", "FK_Order_Details_Orders", "Order_Details")>
        Public Property Order_Details() As EntityCollection(Of Order_Detail)
            Get
                ' Each read returns the tracked EntityCollection for the "Order_Details" role; it
                ' can be empty until related details are loaded or added.
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Order_Detail)("LightSwitchApplication.FK_Order_Details_Orders", "Order_Details")
            End Get
            Set
                ' Nothing is ignored; a non-null collection, such as one rebuilt by serialization,
                ' is bound in place of the current one.
                If (value IsNot Nothing) Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Order_Detail)("LightSwitchApplication.FK_Order_Details_Orders", "Order_Details", value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' There are no comments for Customer in the schema.
        ''' </summary>
        <XmlIgnore()>
        <SoapIgnore()>
        <DataMemberAttribute()>
        <EdmRelationshipNavigationPropertyAttribute("LightSwitchApplication", "FK_Orders_Customers", "Customers")>
        Public Property Customer() As Customer
            Get
                ' Reads the related Customer through the "Customers" role of FK_Orders_Customers;
                ' Nothing when none is related or loaded.
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Customer)("LightSwitchApplication.FK_Orders_Customers", "Customers").Value
            End Get
            Set(value As Customer)
                ' Like Order_Detail.Order, this bypasses ReportPropertyChanged, so only the
                ' interface setter notifies the host of it.
                CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Customer)("LightSwitchApplication.FK_Orders_Customers", "Customers").Value = value
            End Set
        End Property

        ''' <summary>
        ''' There are no comments for Customer in the schema.
        ''' </summary>
        <BrowsableAttribute(False)> _
        <DataMemberAttribute()>
        Public Property CustomerReference() As EntityReference(Of Customer)
            Get
                ' Exposes the reference object for loading or inspection, hidden from property
                ' grids.
                Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Customer)("LightSwitchApplication.FK_Orders_Customers", "Customers")
            End Get
            Set(value As EntityReference(Of Customer))
                ' Nothing leaves the existing Customer reference unchanged.
                If (value IsNot Nothing) Then
                    CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Customer)("LightSwitchApplication.FK_Orders_Customers", "Customers", value)
                End If
            End Set
        End Property

#End Region

#Region "Explicit IImplementation interface properties"

        ''' <summary>
        ''' The interface gets OrderID read-only, so interface callers cannot change the key; the
        ''' public property still can.
        ''' </summary>
        Private ReadOnly Property IImplementation_OrderID() As Integer Implements LightSwitchApplication.Order.DetailsClass.IImplementation.OrderID
            Get
                Return OrderID
            End Get
        End Property

        ''' <summary>
        ''' Every writable interface property forwards to its public counterpart so change tracking
        ''' and host notifications stay in one place.
        ''' </summary>
        Private Property IImplementation_EmployeeID() As Nullable(Of Integer) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.EmployeeID
            Get
                Return EmployeeID
            End Get
            Set(value As Nullable(Of Integer))
                EmployeeID = value
            End Set
        End Property

        Private Property IImplementation_OrderDate() As Nullable(Of Date) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.OrderDate
            Get
                Return OrderDate
            End Get
            Set(value As Nullable(Of Date))
                OrderDate = value
            End Set
        End Property

        Private Property IImplementation_RequiredDate() As Nullable(Of Date) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.RequiredDate
            Get
                Return RequiredDate
            End Get
            Set(value As Nullable(Of Date))
                RequiredDate = value
            End Set
        End Property

        Private Property IImplementation_ShippedDate() As Nullable(Of Date) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShippedDate
            Get
                Return ShippedDate
            End Get
            Set(value As Nullable(Of Date))
                ShippedDate = value
            End Set
        End Property

        Private Property IImplementation_ShipVia() As Nullable(Of Integer) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipVia
            Get
                Return ShipVia
            End Get
            Set(value As Nullable(Of Integer))
                ShipVia = value
            End Set
        End Property

        Private Property IImplementation_Freight() As Nullable(Of Decimal) Implements LightSwitchApplication.Order.DetailsClass.IImplementation.Freight
            Get
                Return Freight
            End Get
            Set(value As Nullable(Of Decimal))
                Freight = value
            End Set
        End Property

        Private Property IImplementation_ShipName() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipName
            Get
                Return ShipName
            End Get
            Set(value As String)
                ShipName = value
            End Set
        End Property

        Private Property IImplementation_ShipAddress() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipAddress
            Get
                Return ShipAddress
            End Get
            Set(value As String)
                ShipAddress = value
            End Set
        End Property

        Private Property IImplementation_ShipCity() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipCity
            Get
                Return ShipCity
            End Get
            Set(value As String)
                ShipCity = value
            End Set
        End Property

        Private Property IImplementation_ShipRegion() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipRegion
            Get
                Return ShipRegion
            End Get
            Set(value As String)
                ShipRegion = value
            End Set
        End Property

        Private Property IImplementation_ShipPostalCode() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipPostalCode
            Get
                Return ShipPostalCode
            End Get
            Set(value As String)
                ShipPostalCode = value
            End Set
        End Property

        Private Property IImplementation_ShipCountry() As String Implements LightSwitchApplication.Order.DetailsClass.IImplementation.ShipCountry
            Get
                Return ShipCountry
            End Get
            Set(value As String)
                ShipCountry = value
            End Set
        End Property

        ''' <summary>
        ''' Handed out as a non-generic IEnumerable with no setter; detail rows are added or removed
        ''' through the EntityCollection itself.
        ''' </summary>
        Private ReadOnly Property IImplementation_Order_Details() As System.Collections.IEnumerable Implements LightSwitchApplication.Order.DetailsClass.IImplementation.Order_Details
            Get
                Return Order_Details
            End Get
        End Property

        Private Property IImplementation_Customer() As Microsoft.LightSwitch.Internal.IEntityImplementation Implements LightSwitchApplication.Order.DetailsClass.IImplementation.Customer
            Get
                Return Me.Customer
            End Get
            Set(value As Microsoft.LightSwitch.Internal.IEntityImplementation)
                ' DirectCast fails for any implementation type that is not Customer; Nothing
                ' clears the relationship.
                Me.Customer = DirectCast(value, Customer)
                ' Needed because the Customer setter raises nothing through OnPropertyChanged.
                If (Me.__host IsNot Nothing) Then
                    Me.__host.RaisePropertyChanged("Customer")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Runs after every CustomerID assignment, changed or not, and turns the key change into a
        ''' "Customer" notification for the host.
        ''' </summary>
        Private Sub OnCustomerIDChanged()
            If (Me.__host IsNot Nothing) Then
                Me.__host.RaisePropertyChanged("Customer")
            End If
        End Sub

#End Region

#Region "Implemented IEntityImplementation interface members"

        ''' <summary>
        ''' Separate host field from Order_Detail's; each entity instance is initialized on its own.
        ''' </summary>
        Private __host As Microsoft.LightSwitch.Internal.IEntityImplementationHost

        Private ReadOnly Property IEntityImplementation_Host() As Microsoft.LightSwitch.Internal.IEntityImplementationHost Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Host
            Get
                Return __host
            End Get
        End Property

        ''' <summary>
        ''' Later calls replace the host, and Nothing turns forwarding off.
        ''' </summary>
        Private Sub Initialize(host As Microsoft.LightSwitch.Internal.IEntityImplementationHost) Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Initialize
            __host = host
        End Sub

        Protected Overrides Sub OnPropertyChanged(propertyName As String)
            ' Base listeners first, then the host, matching Order_Detail.
            MyBase.OnPropertyChanged(propertyName)
            If (__host IsNot Nothing) Then
                __host.RaisePropertyChanged(propertyName)
            End If
        End Sub

#End Region

#Region "Entity Factory Method"
        ''' <summary>
        ''' Create a new Order object.
        ''' </summary>
        ''' <param name="orderID">Initial value of OrderID.</param>
        Public Shared Function CreateOrder(orderID As Integer) As Order
            ' The only argument is the key; every nullable column stays Nothing, and Order_Details
            ' starts with no related rows.
            Dim newOrder As New Order()
            ' With OrderID 0 the equality guard skips the notifications; any other value raises
            ' both, but no host exists yet to receive them.
            newOrder.OrderID = orderID
            Return newOrder
        End Function
#End Region

    End Class

End Namespace
