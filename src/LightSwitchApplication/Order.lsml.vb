Imports System.ComponentModel
Imports Microsoft.LightSwitch
Imports Microsoft.LightSwitch.Details.Framework
Imports Microsoft.LightSwitch.Details.Framework.Base
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Framework.Base
Imports Microsoft.LightSwitch.Internal

Namespace LightSwitchApplication
	
	''' <summary>
	''' Order entity as the application sees it. Each public property reads and writes through
	''' EntityDetails using the matching entry in DetailsClass.PropertySetProperties, so a property,
	''' its entry and its backing data field must be kept in step. The class is NotInheritable, so
	''' custom behaviour belongs in the hooks the entries point to, not in subclasses.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
	Public NotInheritable Class Order
		Inherits EntityObject(Of Order, Order.DetailsClass)
		
		''' <summary>
		''' Parameterless constructor for an order created outside any entity set. It calls the
		''' one-argument constructor, so the Details setup there also runs on this path and is not
		''' repeated here.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			' The entity starts with no entity set.
			Me.New(Nothing)
		End Sub
		
		''' <summary>
		''' Every construction path ends in this constructor. The entity set comes from the caller,
		''' from __Order_CreateNew, or is Nothing when the parameterless overload is used.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Sub New(ByVal entitySet As EntitySet(Of Order))
			' Visual Basic requires the base constructor call to be the first statement of a
			' constructor. That fixes the order that the Initialize call below depends on.
			MyBase.New(entitySet)
			' Runs after the base constructor has stored the entity set, so Details can be set up
			' for this instance. Property getters and setters go through Details, so none of them
			' can be used before this line.
			EntityDetails(Of Order, Order.DetailsClass).Initialize(Me)
		End Sub
		
		''' <summary>
		''' Gives code in this class the running application typed as IApplication(Of
		''' DataWorkspace). Members reached through it therefore come back with this application's
		''' workspace type and need no cast.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Private ReadOnly Property Application() As Microsoft.LightSwitch.IApplication(Of DataWorkspace)
			Get
				' Reads the running application instance, not anything held by this entity.
				Return Global.LightSwitchApplication.Application.Current
			End Get
		End Property
		
		''' <summary>
		''' CType narrows the framework's workspace reference to this application's DataWorkspace
		''' type. If the object were of another reference type, CType would throw
		''' InvalidCastException rather than return Nothing.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Private ReadOnly Property DataWorkspace() As DataWorkspace
			Get
				' Reaches the workspace through the chain of entity set, data service and
				' workspace. Each link comes from the entity set passed to the constructor, so an
				' entity built without one has no workspace to reach.
				Return CType(Me.Details.EntitySet.Details.DataService.Details.DataWorkspace,DataWorkspace)
			End Get
		End Property
		
		''' <summary>
		''' Unlike every other scalar property here, this is a plain Integer, matching
		''' IImplementation.OrderID. Reading it therefore never yields Nothing.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property OrderID() As Integer
			Get
				' Read-only because its entry passes Nothing as the setter. The value only comes
				' from the underlying stored entity, so no code path in this class assigns an
				' OrderID.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of Integer)(Me, DetailsClass.PropertySetProperties.OrderID)
			End Get
		End Property
		
		''' <summary>
		''' Nullable, so an order may carry no employee number at all. Nothing assigned here reaches
		''' the stored entity unchanged through _EmployeeID_SetImplementationValue.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property EmployeeID() As System.Nullable(Of Integer)
			Get
				' Reads through the EmployeeID entry in PropertySetProperties. That entry's getter
				' delegate, _EmployeeID_GetImplementationValue, reads EmployeeID from the stored
				' entity.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Integer))(Me, DetailsClass.PropertySetProperties.EmployeeID)
			End Get
			Set
				' Writes through the same entry. Its setter delegate,
				' _EmployeeID_SetImplementationValue, copies the value onto the stored entity.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Integer))(Me, DetailsClass.PropertySetProperties.EmployeeID, value)
			End Set
		End Property
		
		''' <summary>
		''' Nullable date. The setter delegate in this property's entry passes the value through
		''' BusinessDetails.TruncateDate before storing it. The value read back is what that call
		''' produced, not necessarily the exact Date that was assigned.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property OrderDate() As System.Nullable(Of Date)
			Get
				' The read path, _OrderDate_GetImplementationValue, applies no truncation. Any
				' change to the value was made when it was written.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.OrderDate)
			End Get
			Set
				' A Nothing assigned here still goes through TruncateDate, as it does in every
				' date setter in this class.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.OrderDate, value)
			End Set
		End Property
		
		''' <summary>
		''' Same shape as OrderDate: a nullable date that is written through TruncateDate and read
		''' back as stored.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property RequiredDate() As System.Nullable(Of Date)
			Get
				' Reads through the RequiredDate entry, whose getter delegate returns the stored
				' entity's RequiredDate unchanged.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.RequiredDate)
			End Get
			Set
				' Writes through _RequiredDate_SetImplementationValue, which truncates before
				' storing, as OrderDate's setter does.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.RequiredDate, value)
			End Set
		End Property
		
		''' <summary>
		''' Nullable, so an order can have no shipped date. Nothing is a valid value and still
		''' passes through TruncateDate on its way to the stored entity.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShippedDate() As System.Nullable(Of Date)
			Get
				' Getter delegate _ShippedDate_GetImplementationValue returns the stored
				' ShippedDate as is.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.ShippedDate)
			End Get
			Set
				' Setter delegate _ShippedDate_SetImplementationValue applies the same truncation
				' as the other two dates.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Date))(Me, DetailsClass.PropertySetProperties.ShippedDate, value)
			End Set
		End Property
		
		''' <summary>
		''' A nullable integer that is not linked to any entity in this class. Unlike Customer it is
		''' a plain number, so any integer or Nothing can be stored.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipVia() As System.Nullable(Of Integer)
			Get
				' Reads the stored ShipVia through the ShipVia entry's getter delegate.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Integer))(Me, DetailsClass.PropertySetProperties.ShipVia)
			End Get
			Set
				' Writes through _ShipVia_SetImplementationValue, which assigns the value
				' unchanged.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Integer))(Me, DetailsClass.PropertySetProperties.ShipVia, value)
			End Set
		End Property
		
		''' <summary>
		''' Decimal keeps base-ten fractions exact, so a freight of 12.30 stays 12.30 instead of
		''' becoming a binary approximation. Nothing means that no freight value is stored.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Freight() As System.Nullable(Of Decimal)
			Get
				' Reads through the Freight entry, whose getter returns the stored Freight as is.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of System.Nullable(Of Decimal))(Me, DetailsClass.PropertySetProperties.Freight)
			End Get
			Set
				' Writes through _Freight_SetImplementationValue. The Decimal value goes to the
				' stored entity without rounding.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of System.Nullable(Of Decimal))(Me, DetailsClass.PropertySetProperties.Freight, value)
			End Set
		End Property
		
		''' <summary>
		''' String property. Nothing and an empty string both pass through to the stored entity
		''' unchanged, because nothing in this class converts one into the other or trims text.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipName() As String
			Get
				' Reads through the ShipName entry, whose getter returns the stored ShipName.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipName)
			End Get
			Set
				' Writes through _ShipName_SetImplementationValue, a plain assignment with no
				' length check.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipName, value)
			End Set
		End Property
		
		''' <summary>
		''' Same pattern as ShipName: a string read from and written to the stored entity without
		''' change.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipAddress() As String
			Get
				' Getter delegate _ShipAddress_GetImplementationValue returns the stored
				' ShipAddress.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipAddress)
			End Get
			Set
				' Setter delegate _ShipAddress_SetImplementationValue stores the string exactly as
				' given.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipAddress, value)
			End Set
		End Property
		
		''' <summary>
		''' Another string that passes straight through, with no formatting or case change in this
		''' class.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipCity() As String
			Get
				' Reads the stored ShipCity through its entry.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipCity)
			End Get
			Set
				' Writes ShipCity unchanged through _ShipCity_SetImplementationValue.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipCity, value)
			End Set
		End Property
		
		''' <summary>
		''' String that passes straight through. Nothing here requires it to be set, so it may be
		''' Nothing.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipRegion() As String
			Get
				' Reads the stored ShipRegion through its entry.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipRegion)
			End Get
			Set
				' Writes ShipRegion unchanged through _ShipRegion_SetImplementationValue.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipRegion, value)
			End Set
		End Property
		
		''' <summary>
		''' Held as a String rather than a number, so leading zeros and letters are kept exactly as
		''' given.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipPostalCode() As String
			Get
				' Reads the stored ShipPostalCode through its entry.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipPostalCode)
			End Get
			Set
				' Writes ShipPostalCode unchanged through _ShipPostalCode_SetImplementationValue.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipPostalCode, value)
			End Set
		End Property
		
		''' <summary>
		''' String that passes straight through. Nothing in this class compares it with the other
		''' address parts.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ShipCountry() As String
			Get
				' Reads the stored ShipCountry through its entry.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipCountry)
			End Get
			Set
				' Writes ShipCountry unchanged through _ShipCountry_SetImplementationValue.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ShipCountry, value)
			End Set
		End Property
		
		''' <summary>
		''' Read-only on this class. There is no setter here, and the Order_Details entry in
		''' PropertySetProperties has no setter delegate, so the collection object is only ever
		''' read.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Order_Details() As EntityCollection(Of Order_Detail)
			Get
				' The type argument is the element type Order_Detail, while the result is the
				' whole EntityCollection of lines for this order.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of Order_Detail)(Me, DetailsClass.PropertySetProperties.Order_Details)
			End Get
		End Property
		
		''' <summary>
		''' Offers the same lines as Order_Details, but as an IDataServiceQueryable. A caller can
		''' therefore build a query over them instead of taking the collection.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Order_DetailsQuery() As IDataServiceQueryable(Of Order_Detail)
			Get
				' Uses GetQuery rather than GetValue, with the same Order_Details entry as the
				' collection property above.
				Return EntityDetails(Of Order, Order.DetailsClass).GetQuery(Of Order_Detail)(Me, DetailsClass.PropertySetProperties.Order_Details)
			End Get
		End Property
		
		''' <summary>
		''' The only property of this order that holds a single other entity rather than a value or
		''' a collection.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Customer() As Customer
			Get
				' The entry used here is an EntityReferenceProperty entry. Its getter,
				' _Customer_GetImplementationValue, builds the Customer entity from the stored
				' reference.
				Return EntityDetails(Of Order, Order.DetailsClass).GetValue(Of Customer)(Me, DetailsClass.PropertySetProperties.Customer)
			End Get
			Set
				' Both a Customer and Nothing pass through _Customer_SetImplementationValue. That
				' method hands the value to the DetailsClass SetImplementationValue method
				' together with a lambda that writes onto the stored order.
				EntityDetails(Of Order, Order.DetailsClass).SetValue(Of Customer)(Me, DetailsClass.PropertySetProperties.Customer, value)
			End Set
		End Property
		
		''' <summary>
		''' Per-instance state and metadata for Order. It holds one data field per property and the
		''' shared entries that tell the framework how to read, write, validate and refresh each
		''' one.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public NotInheritable Class DetailsClass
			Inherits EntityDetails(Of Order, Order.DetailsClass, Order.DetailsClass.IImplementation, Order.DetailsClass.PropertySet, EntityCommandSet(Of Order, Order.DetailsClass), EntityMethodSet(Of Order, Order.DetailsClass))
			
			''' <summary>
			''' One entry for the whole type, holding the create, created and save-with-errors
			''' delegates. It is filled by the shared constructor below.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private Shared ReadOnly __OrderEntry As EntityDetails(Of Order, Order.DetailsClass).Entry
			
			''' <summary>
			''' Per-instance storage for OrderID, reached by the framework only through
			''' _OrderID_Stub. Each property below has the same pairing of data field and stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _OrderID As EntityStorageProperty(Of Order, Order.DetailsClass, Integer).Data
			
			''' <summary>
			''' EmployeeID's data field, reached only by _EmployeeID_Stub. Its Data type must equal
			''' the one in that stub's callback, or the call c(d, d._EmployeeID, sf) would not
			''' compile.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _EmployeeID As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Data
			
			''' <summary>
			''' OrderDate's data field, reached only by _OrderDate_Stub. It has the same Data type
			''' as the other two date fields.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _OrderDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data
			
			''' <summary>
			''' RequiredDate's data field, reached only by _RequiredDate_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _RequiredDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data
			
			''' <summary>
			''' ShippedDate's data field, reached only by _ShippedDate_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShippedDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data
			
			''' <summary>
			''' ShipVia's data field. It has the same Data type as _EmployeeID, so only the field
			''' name in the stub tells the two apart.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipVia As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Data
			
			''' <summary>
			''' Freight's data field, reached only by _Freight_Stub. It is the only field here whose
			''' Data type is Nullable(Of Decimal).
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Freight As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal)).Data
			
			''' <summary>
			''' ShipName's data field. The six string fields share one Data type, so a stub paired
			''' with the wrong one of them would still compile.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipName As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' ShipAddress's data field, reached only by _ShipAddress_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipAddress As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' ShipCity's data field, reached only by _ShipCity_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipCity As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' ShipRegion's data field, reached only by _ShipRegion_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipRegion As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' ShipPostalCode's data field, reached only by _ShipPostalCode_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipPostalCode As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' ShipCountry's data field, reached only by _ShipCountry_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ShipCountry As EntityStorageProperty(Of Order, Order.DetailsClass, String).Data
			
			''' <summary>
			''' Collection data rather than storage data, because Order_Details holds many
			''' Order_Detail entities. _Order_Details_GetReferencedEntities passes it to
			''' GetReferencedEntities to track them.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Order_Details As EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail).Data
			
			''' <summary>
			''' Reference data for Customer. The get, set and refresh delegates of the Customer
			''' entry pass it to the matching DetailsClass methods.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Customer As EntityReferenceProperty(Of Order, Order.DetailsClass, Customer).Data
			
			''' <summary>
			''' Visual Basic runs a Shared Sub New once, before the first DetailsClass instance is
			''' created or a shared member is used. __OrderEntry is therefore set before any order
			''' needs it.
			''' </summary>
			Shared Sub New()
				' Registers how the framework creates an Order for an entity set and which hooks
				' run after creation and before saving with errors.
				__OrderEntry = New EntityDetails(Of Order, Order.DetailsClass).Entry(AddressOf __Order_CreateNew, AddressOf __Order_Created, AddressOf __Order_AllowSaveWithErrors)
				' Reading one shared field of PropertySetProperties forces that class to
				' initialize. All property entries then exist before any Order instance asks for
				' them. The local is otherwise unused.
				Dim initializeEntry As EntityStorageProperty(Of Order, Order.DetailsClass, Integer).Entry = PropertySetProperties.OrderID
			End Sub
			
			''' <summary>
			''' Shared, private, and referenced only by __OrderEntry. The entity set passed in goes
			''' to the public constructor, which also runs the Details initialization.
			''' </summary>
			Private Shared Function __Order_CreateNew(ByVal es As EntitySet(Of Order)) As Order
				' Used by the framework to create new orders inside a given entity set, so orders
				' created this way always have one.
				Return New Order(es)
			End Function
			
			''' <summary>
			''' Runs after an order is created. It does nothing, so a new order keeps the defaults
			''' of its underlying stored entity.
			''' </summary>
			Private Shared Sub __Order_Created(ByVal e As Order)
			End Sub
			
			''' <summary>
			''' Shared and tied to the type through __OrderEntry. The answer is therefore the same
			''' for every order, whatever state the order is in.
			''' </summary>
			Private Shared Function __Order_AllowSaveWithErrors(ByVal e As Order) As Boolean
				' Nothing for a Boolean is False. An order with validation errors is therefore not
				' allowed to save through this hook.
				Dim result As Boolean = Nothing
				
				Return result
			End Function
			
			''' <summary>
			''' Empty body. The data fields are not assigned here, so each keeps its type's default
			''' value until something assigns it.
			''' </summary>
			Public Sub New()
			End Sub
			
			''' <summary>
			''' Overloads shadow the base members only to return the Order-specific types. They
			''' return the same objects as MyBase.
			''' </summary>
			Overloads Public ReadOnly Property Commands() As EntityCommandSet(Of Order, Order.DetailsClass)
				Get
					' Returns the command set typed as EntityCommandSet(Of Order,
					' Order.DetailsClass), the fifth type argument of the base class.
					Return MyBase.Commands
				End Get
			End Property
			
			Overloads Public ReadOnly Property Methods() As EntityMethodSet(Of Order, Order.DetailsClass)
				Get
					' Returns the method set typed as EntityMethodSet(Of Order,
					' Order.DetailsClass), the sixth type argument of the base class.
					Return MyBase.Methods
				End Get
			End Property
			
			Overloads Public ReadOnly Property Properties() As Order.DetailsClass.PropertySet
				Get
					' PropertySet is the nested class below and the fourth type argument of the
					' base class. Its per-property getters are therefore available on
					' Details.Properties.
					Return MyBase.Properties
				End Get
			End Property
			
			''' <summary>
			''' Gives typed access to one order's property objects. Each getter looks up the item
			''' stored under a shared entry from PropertySetProperties and casts it to the property
			''' type that matches that entry.
			''' </summary>
			<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
			<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
			<DebuggerNonUserCodeAttribute()>  _
			Public NotInheritable Class PropertySet
				Inherits EntityPropertySet(Of Order, Order.DetailsClass)
				
				''' <summary>
				''' Empty constructor. The per-property items are found through GetItem, not held in
				''' fields of this class.
				''' </summary>
				Public Sub New()
					MyBase.New()
				End Sub
				
				''' <summary>
				''' The GetItem key is the shared OrderID entry, so every getter in this class
				''' depends on PropertySetProperties having been initialized first.
				''' </summary>
				Public ReadOnly Property OrderID() As EntityStorageProperty(Of Order, Order.DetailsClass, Integer)
					Get
						' TryCast yields Nothing instead of throwing if the item under this entry
						' is not of the expected type. Callers must allow for a Nothing result.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.OrderID),EntityStorageProperty(Of Order, Order.DetailsClass, Integer))
					End Get
				End Property
				
				''' <summary>
				''' Same lookup as OrderID, using the EmployeeID entry and a cast to the Nullable(Of
				''' Integer) storage property.
				''' </summary>
				Public ReadOnly Property EmployeeID() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.EmployeeID),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the OrderDate entry. The cast type must match the entry's Date type
				''' argument, or TryCast gives Nothing.
				''' </summary>
				Public ReadOnly Property OrderDate() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.OrderDate),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the RequiredDate entry, cast to the nullable date storage property.
				''' </summary>
				Public ReadOnly Property RequiredDate() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.RequiredDate),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShippedDate entry, cast to the nullable date storage property.
				''' </summary>
				Public ReadOnly Property ShippedDate() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShippedDate),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipVia entry, cast to the nullable integer storage property.
				''' </summary>
				Public ReadOnly Property ShipVia() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipVia),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the Freight entry, cast to the nullable decimal storage property.
				''' </summary>
				Public ReadOnly Property Freight() As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal))
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Freight),EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal)))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipName entry, cast to the string storage property. The other
				''' string getters below do the same with their own entries.
				''' </summary>
				Public ReadOnly Property ShipName() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipName),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipAddress entry.
				''' </summary>
				Public ReadOnly Property ShipAddress() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipAddress),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipCity entry.
				''' </summary>
				Public ReadOnly Property ShipCity() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipCity),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipRegion entry.
				''' </summary>
				Public ReadOnly Property ShipRegion() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipRegion),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipPostalCode entry.
				''' </summary>
				Public ReadOnly Property ShipPostalCode() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipPostalCode),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Lookup by the ShipCountry entry.
				''' </summary>
				Public ReadOnly Property ShipCountry() As EntityStorageProperty(Of Order, Order.DetailsClass, String)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ShipCountry),EntityStorageProperty(Of Order, Order.DetailsClass, String))
					End Get
				End Property
				
				''' <summary>
				''' Returns an EntityCollectionProperty rather than a storage property, matching the
				''' type of the Order_Details entry in PropertySetProperties.
				''' </summary>
				Public ReadOnly Property Order_Details() As EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Order_Details),EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail))
					End Get
				End Property
				
				''' <summary>
				''' Returns an EntityReferenceProperty, matching the Customer entry. A cast to a
				''' storage property type would give Nothing.
				''' </summary>
				Public ReadOnly Property Customer() As EntityReferenceProperty(Of Order, Order.DetailsClass, Customer)
					Get
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Customer),EntityReferenceProperty(Of Order, Order.DetailsClass, Customer))
					End Get
				End Property
				
			End Class
			
			''' <summary>
			''' Friend class holding one shared entry per property. Visual Basic runs its field
			''' initializers in declaration order when the class first initializes, and
			''' DetailsClass's shared constructor triggers that by reading OrderID.
			''' </summary>
			<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
			<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
			<DebuggerNonUserCodeAttribute()>  _
			Friend Class PropertySetProperties
				
				''' <summary>
				''' Entry arguments, in order: the property name, the stub, the read-only check, the
				''' validator, the getter, the setter and the change hook.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly OrderID As EntityStorageProperty(Of Order, Order.DetailsClass, Integer).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, Integer).Entry("OrderID", AddressOf _OrderID_Stub, AddressOf _OrderID_ComputeIsReadOnly, AddressOf _OrderID_Validate, AddressOf _OrderID_GetImplementationValue, Nothing, AddressOf _OrderID_OnValueChanged)
				
				''' <summary>
				''' Same seven positions as OrderID. Here _EmployeeID_SetImplementationValue fills
				''' the setter slot, which makes EmployeeID writable.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly EmployeeID As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Entry("EmployeeID", AddressOf _EmployeeID_Stub, AddressOf _EmployeeID_ComputeIsReadOnly, AddressOf _EmployeeID_Validate, AddressOf _EmployeeID_GetImplementationValue, AddressOf _EmployeeID_SetImplementationValue, AddressOf _EmployeeID_OnValueChanged)
				
				''' <summary>
				''' The setter slot names _OrderDate_SetImplementationValue, the delegate that
				''' applies TruncateDate on every write.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly OrderDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry("OrderDate", AddressOf _OrderDate_Stub, AddressOf _OrderDate_ComputeIsReadOnly, AddressOf _OrderDate_Validate, AddressOf _OrderDate_GetImplementationValue, AddressOf _OrderDate_SetImplementationValue, AddressOf _OrderDate_OnValueChanged)
				
				''' <summary>
				''' Same layout as OrderDate. Its setter slot also points at a truncating delegate.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly RequiredDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry("RequiredDate", AddressOf _RequiredDate_Stub, AddressOf _RequiredDate_ComputeIsReadOnly, AddressOf _RequiredDate_Validate, AddressOf _RequiredDate_GetImplementationValue, AddressOf _RequiredDate_SetImplementationValue, AddressOf _RequiredDate_OnValueChanged)
				
				''' <summary>
				''' Same layout as OrderDate, with the ShippedDate delegates in each position.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShippedDate As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Entry("ShippedDate", AddressOf _ShippedDate_Stub, AddressOf _ShippedDate_ComputeIsReadOnly, AddressOf _ShippedDate_Validate, AddressOf _ShippedDate_GetImplementationValue, AddressOf _ShippedDate_SetImplementationValue, AddressOf _ShippedDate_OnValueChanged)
				
				''' <summary>
				''' Nullable integer entry. Its setter slot holds a plain assignment.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipVia As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Entry("ShipVia", AddressOf _ShipVia_Stub, AddressOf _ShipVia_ComputeIsReadOnly, AddressOf _ShipVia_Validate, AddressOf _ShipVia_GetImplementationValue, AddressOf _ShipVia_SetImplementationValue, AddressOf _ShipVia_OnValueChanged)
				
				''' <summary>
				''' Nullable decimal entry with the Freight delegates in the usual seven positions.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Freight As EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal)).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal)).Entry("Freight", AddressOf _Freight_Stub, AddressOf _Freight_ComputeIsReadOnly, AddressOf _Freight_Validate, AddressOf _Freight_GetImplementationValue, AddressOf _Freight_SetImplementationValue, AddressOf _Freight_OnValueChanged)
				
				''' <summary>
				''' The string "ShipName" is separate from the property name, and nothing at compile
				''' time keeps the two in step.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipName As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipName", AddressOf _ShipName_Stub, AddressOf _ShipName_ComputeIsReadOnly, AddressOf _ShipName_Validate, AddressOf _ShipName_GetImplementationValue, AddressOf _ShipName_SetImplementationValue, AddressOf _ShipName_OnValueChanged)
				
				''' <summary>
				''' String entry for ShipAddress, laid out like ShipName.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipAddress As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipAddress", AddressOf _ShipAddress_Stub, AddressOf _ShipAddress_ComputeIsReadOnly, AddressOf _ShipAddress_Validate, AddressOf _ShipAddress_GetImplementationValue, AddressOf _ShipAddress_SetImplementationValue, AddressOf _ShipAddress_OnValueChanged)
				
				''' <summary>
				''' String entry for ShipCity, laid out like ShipName.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipCity As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipCity", AddressOf _ShipCity_Stub, AddressOf _ShipCity_ComputeIsReadOnly, AddressOf _ShipCity_Validate, AddressOf _ShipCity_GetImplementationValue, AddressOf _ShipCity_SetImplementationValue, AddressOf _ShipCity_OnValueChanged)
				
				''' <summary>
				''' String entry for ShipRegion, laid out like ShipName.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipRegion As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipRegion", AddressOf _ShipRegion_Stub, AddressOf _ShipRegion_ComputeIsReadOnly, AddressOf _ShipRegion_Validate, AddressOf _ShipRegion_GetImplementationValue, AddressOf _ShipRegion_SetImplementationValue, AddressOf _ShipRegion_OnValueChanged)
				
				''' <summary>
				''' String entry for ShipPostalCode, laid out like ShipName.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipPostalCode As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipPostalCode", AddressOf _ShipPostalCode_Stub, AddressOf _ShipPostalCode_ComputeIsReadOnly, AddressOf _ShipPostalCode_Validate, AddressOf _ShipPostalCode_GetImplementationValue, AddressOf _ShipPostalCode_SetImplementationValue, AddressOf _ShipPostalCode_OnValueChanged)
				
				''' <summary>
				''' String entry for ShipCountry, the last storage entry.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ShipCountry As EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry = New EntityStorageProperty(Of Order, Order.DetailsClass, String).Entry("ShipCountry", AddressOf _ShipCountry_Stub, AddressOf _ShipCountry_ComputeIsReadOnly, AddressOf _ShipCountry_Validate, AddressOf _ShipCountry_GetImplementationValue, AddressOf _ShipCountry_SetImplementationValue, AddressOf _ShipCountry_OnValueChanged)
				
				''' <summary>
				''' A collection entry takes only a name, a stub and two read delegates. It has no
				''' read-only check, validator, setter or change hook.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Order_Details As EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail).Entry = New EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail).Entry("Order_Details", AddressOf _Order_Details_Stub, AddressOf _Order_Details_GetReferencedEntities, AddressOf _Order_Details_GetEntityCollection)
				
				''' <summary>
				''' A reference entry takes nine arguments: the name, the stub, the read-only check,
				''' the validator, the core getter returning the stored IEntityImplementation, the
				''' wrapped getter, the setter, the refresh and the change hook.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Customer As EntityReferenceProperty(Of Order, Order.DetailsClass, Customer).Entry = New EntityReferenceProperty(Of Order, Order.DetailsClass, Customer).Entry("Customer", AddressOf _Customer_Stub, AddressOf _Customer_ComputeIsReadOnly, AddressOf _Customer_Validate, AddressOf _Customer_GetCoreImplementationValue, AddressOf _Customer_GetImplementationValue, AddressOf _Customer_SetImplementationValue, AddressOf _Customer_Refresh, AddressOf _Customer_OnValueChanged)
				
				''' <summary>
				''' Empty instance constructor. Every field of this class is Shared, so instances
				''' hold no state of their own.
				''' </summary>
				Public Sub New()
					MyBase.New()
				End Sub
				
				''' <summary>
				''' Shared, so the order's details arrive as the parameter d. The callback type
				''' fixes the field type to integer storage data.
				''' </summary>
				Private Shared Sub _OrderID_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, Integer).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					' Hands this instance's data field for OrderID to the framework callback,
					' together with the state object sf. This is the only path by which the
					' framework reaches that field.
					c(d, d._OrderID, sf)
					
				End Sub
				
				Private Shared Function _OrderID_ComputeIsReadOnly(ByVal e As Order) As Boolean
					' False, so OrderID is never marked read-only by this hook. The property is
					' still read-only because it has no setter.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' Adds nothing to the results builder, so OrderID has no validation rules of its
				''' own here.
				''' </summary>
				Private Shared Sub _OrderID_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Reads d.ImplementationEntity and relies on IImplementation.OrderID, which is why
				''' that interface keeps an OrderID getter.
				''' </summary>
				Private Shared Function _OrderID_GetImplementationValue(ByVal d As Order.DetailsClass) As Integer
					' Reads straight from the underlying stored entity. This class keeps no copy
					' of its own.
					Return d.ImplementationEntity.OrderID
				End Function
				
				''' <summary>
				''' Change hook with no action. Changing this property triggers nothing further on
				''' the order.
				''' </summary>
				Private Shared Sub _OrderID_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Same pattern as _OrderID_Stub. _ShipVia has the same type, so passing it here
				''' would still compile; the field name is the only link between this stub and
				''' EmployeeID.
				''' </summary>
				Private Shared Sub _EmployeeID_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._EmployeeID, sf)
					
				End Sub
				
				Private Shared Function _EmployeeID_ComputeIsReadOnly(ByVal e As Order) As Boolean
					' False, so EmployeeID is never marked read-only by this hook. The other
					' ComputeIsReadOnly functions below behave the same way.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' Empty validator. No rule for EmployeeID is added to the builder r.
				''' </summary>
				Private Shared Sub _EmployeeID_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored value as is, Nothing included.
				''' </summary>
				Private Shared Function _EmployeeID_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Integer)
					Return d.ImplementationEntity.EmployeeID
				End Function
				
				Private Shared Sub _EmployeeID_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Integer))
					' Copied to the stored entity as given, including Nothing, with no range
					' check.
					d.ImplementationEntity.EmployeeID = v
				End Sub
				
				''' <summary>
				''' No action runs after EmployeeID changes.
				''' </summary>
				Private Shared Sub _EmployeeID_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Stub for OrderDate. The other two date fields share its Data type, so the
				''' compiler would not catch a mix-up among the three.
				''' </summary>
				Private Shared Sub _OrderDate_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._OrderDate, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, like every ComputeIsReadOnly function here.
				''' </summary>
				Private Shared Function _OrderDate_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No rules are added, so nothing here compares OrderDate with RequiredDate or
				''' ShippedDate.
				''' </summary>
				Private Shared Sub _OrderDate_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored value as is. Any truncation happened when the value was
				''' written through this class.
				''' </summary>
				Private Shared Function _OrderDate_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Date)
					Return d.ImplementationEntity.OrderDate
				End Function
				
				Private Shared Sub _OrderDate_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Date))
					' The only properties whose setters transform the value are the three dates,
					' which go through TruncateDate. Integers, decimals and strings are assigned
					' unchanged.
					d.ImplementationEntity.OrderDate = BusinessDetails(Of Order, Order.DetailsClass).TruncateDate(v)
				End Sub
				
				''' <summary>
				''' No action runs after OrderDate changes.
				''' </summary>
				Private Shared Sub _OrderDate_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the RequiredDate data field.
				''' </summary>
				Private Shared Sub _RequiredDate_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._RequiredDate, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes RequiredDate read-only.
				''' </summary>
				Private Shared Function _RequiredDate_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for RequiredDate.
				''' </summary>
				Private Shared Sub _RequiredDate_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored RequiredDate unchanged.
				''' </summary>
				Private Shared Function _RequiredDate_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Date)
					Return d.ImplementationEntity.RequiredDate
				End Function
				
				Private Shared Sub _RequiredDate_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Date))
					' Same truncation as OrderDate, so all three dates of an order are stored in
					' the same form.
					d.ImplementationEntity.RequiredDate = BusinessDetails(Of Order, Order.DetailsClass).TruncateDate(v)
				End Sub
				
				''' <summary>
				''' No action runs after RequiredDate changes.
				''' </summary>
				Private Shared Sub _RequiredDate_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShippedDate data field.
				''' </summary>
				Private Shared Sub _ShippedDate_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Date)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShippedDate, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShippedDate read-only.
				''' </summary>
				Private Shared Function _ShippedDate_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShippedDate.
				''' </summary>
				Private Shared Sub _ShippedDate_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShippedDate unchanged, Nothing included.
				''' </summary>
				Private Shared Function _ShippedDate_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Date)
					Return d.ImplementationEntity.ShippedDate
				End Function
				
				Private Shared Sub _ShippedDate_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Date))
					' Same truncation as OrderDate. A Nothing value is passed to TruncateDate too,
					' not skipped here.
					d.ImplementationEntity.ShippedDate = BusinessDetails(Of Order, Order.DetailsClass).TruncateDate(v)
				End Sub
				
				''' <summary>
				''' No action runs after ShippedDate changes.
				''' </summary>
				Private Shared Sub _ShippedDate_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipVia data field.
				''' </summary>
				Private Shared Sub _ShipVia_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Integer)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipVia, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipVia read-only.
				''' </summary>
				Private Shared Function _ShipVia_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShipVia.
				''' </summary>
				Private Shared Sub _ShipVia_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipVia unchanged.
				''' </summary>
				Private Shared Function _ShipVia_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Integer)
					Return d.ImplementationEntity.ShipVia
				End Function
				
				Private Shared Sub _ShipVia_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Integer))
					' No check here that the value matches any carrier. Whatever integer is given
					' is stored.
					d.ImplementationEntity.ShipVia = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipVia changes.
				''' </summary>
				Private Shared Sub _ShipVia_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the Freight data field.
				''' </summary>
				Private Shared Sub _Freight_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, System.Nullable(Of Decimal)).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._Freight, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes Freight read-only.
				''' </summary>
				Private Shared Function _Freight_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No rules are added, so this hook rejects neither a negative freight nor Nothing.
				''' </summary>
				Private Shared Sub _Freight_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored Freight unchanged.
				''' </summary>
				Private Shared Function _Freight_GetImplementationValue(ByVal d As Order.DetailsClass) As Nullable(Of Decimal)
					Return d.ImplementationEntity.Freight
				End Function
				
				Private Shared Sub _Freight_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Nullable(Of Decimal))
					' No rounding or sign check here. A negative or high-precision value reaches
					' the stored entity as given.
					d.ImplementationEntity.Freight = v
				End Sub
				
				''' <summary>
				''' No action runs after Freight changes.
				''' </summary>
				Private Shared Sub _Freight_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipName data field.
				''' </summary>
				Private Shared Sub _ShipName_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipName, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipName read-only.
				''' </summary>
				Private Shared Function _ShipName_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No rules are added, so this hook accepts an empty string or Nothing for
				''' ShipName.
				''' </summary>
				Private Shared Sub _ShipName_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipName unchanged.
				''' </summary>
				Private Shared Function _ShipName_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipName
				End Function
				
				''' <summary>
				''' A plain assignment that stores the string as given.
				''' </summary>
				Private Shared Sub _ShipName_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipName = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipName changes.
				''' </summary>
				Private Shared Sub _ShipName_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipAddress data field.
				''' </summary>
				Private Shared Sub _ShipAddress_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipAddress, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipAddress read-only.
				''' </summary>
				Private Shared Function _ShipAddress_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShipAddress.
				''' </summary>
				Private Shared Sub _ShipAddress_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipAddress unchanged.
				''' </summary>
				Private Shared Function _ShipAddress_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipAddress
				End Function
				
				''' <summary>
				''' Stores the string as given.
				''' </summary>
				Private Shared Sub _ShipAddress_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipAddress = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipAddress changes.
				''' </summary>
				Private Shared Sub _ShipAddress_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipCity data field.
				''' </summary>
				Private Shared Sub _ShipCity_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipCity, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipCity read-only.
				''' </summary>
				Private Shared Function _ShipCity_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShipCity.
				''' </summary>
				Private Shared Sub _ShipCity_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipCity unchanged.
				''' </summary>
				Private Shared Function _ShipCity_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipCity
				End Function
				
				''' <summary>
				''' Stores the string as given.
				''' </summary>
				Private Shared Sub _ShipCity_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipCity = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipCity changes.
				''' </summary>
				Private Shared Sub _ShipCity_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipRegion data field.
				''' </summary>
				Private Shared Sub _ShipRegion_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipRegion, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipRegion read-only.
				''' </summary>
				Private Shared Function _ShipRegion_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShipRegion.
				''' </summary>
				Private Shared Sub _ShipRegion_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipRegion unchanged.
				''' </summary>
				Private Shared Function _ShipRegion_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipRegion
				End Function
				
				''' <summary>
				''' Stores the string as given.
				''' </summary>
				Private Shared Sub _ShipRegion_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipRegion = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipRegion changes.
				''' </summary>
				Private Shared Sub _ShipRegion_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipPostalCode data field.
				''' </summary>
				Private Shared Sub _ShipPostalCode_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipPostalCode, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipPostalCode read-only.
				''' </summary>
				Private Shared Function _ShipPostalCode_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No rules are added, so this hook checks no postal code format.
				''' </summary>
				Private Shared Sub _ShipPostalCode_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipPostalCode unchanged.
				''' </summary>
				Private Shared Function _ShipPostalCode_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipPostalCode
				End Function
				
				''' <summary>
				''' Stores the string as given.
				''' </summary>
				Private Shared Sub _ShipPostalCode_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipPostalCode = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipPostalCode changes.
				''' </summary>
				Private Shared Sub _ShipPostalCode_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				''' <summary>
				''' Hands over the ShipCountry data field.
				''' </summary>
				Private Shared Sub _ShipCountry_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityStorageProperty(Of Order, Order.DetailsClass, String).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._ShipCountry, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes ShipCountry read-only.
				''' </summary>
				Private Shared Function _ShipCountry_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No validation rules for ShipCountry.
				''' </summary>
				Private Shared Sub _ShipCountry_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Returns the stored ShipCountry unchanged.
				''' </summary>
				Private Shared Function _ShipCountry_GetImplementationValue(ByVal d As Order.DetailsClass) As String
					Return d.ImplementationEntity.ShipCountry
				End Function
				
				''' <summary>
				''' Stores the string as given.
				''' </summary>
				Private Shared Sub _ShipCountry_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As String)
					d.ImplementationEntity.ShipCountry = v
				End Sub
				
				''' <summary>
				''' No action runs after ShipCountry changes.
				''' </summary>
				Private Shared Sub _ShipCountry_OnValueChanged(ByVal e As Order)
					
				End Sub
				
				Private Shared Sub _Order_Details_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityCollectionProperty(Of Order, Order.DetailsClass, Order_Detail).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					' Gives the framework this instance's collection data for order lines, in the
					' same way the storage stubs do.
					c(d, d._Order_Details, sf)
					
				End Sub
				
				Private Shared Function _Order_Details_GetReferencedEntities(ByVal d As Order.DetailsClass) As IEnumerable(Of Order_Detail)
					' Turns the stored related objects into Order_Detail entities, using this
					' instance's collection data to track them.
					Return d.GetReferencedEntities(Of Order_Detail, Order_Detail.DetailsClass)(Order_Details, d._Order_Details)
				End Function
				
				Private Shared Function _Order_Details_GetEntityCollection(ByVal d As Order.DetailsClass) As IEnumerable
					' Returns the stored entity's own collection, untyped, as required by
					' IImplementation.Order_Details.
					Return d.ImplementationEntity.Order_Details
				End Function
				
				''' <summary>
				''' Stub for the Customer reference data. It plays the same role as the storage
				''' stubs, but with EntityReferenceProperty data.
				''' </summary>
				Private Shared Sub _Customer_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Order.DetailsClass, EntityReferenceProperty(Of Order, Order.DetailsClass, Customer).Data), ByVal d As Order.DetailsClass, ByVal sf As Object)
					c(d, d._Customer, sf)
					
				End Sub
				
				''' <summary>
				''' Returns False, so this hook never makes Customer read-only.
				''' </summary>
				Private Shared Function _Customer_ComputeIsReadOnly(ByVal e As Order) As Boolean
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' No rules are added, so this hook does not require an order to have a customer,
				''' and Nothing passes it.
				''' </summary>
				Private Shared Sub _Customer_Validate(ByVal e As Order, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				''' <summary>
				''' Fills the core-getter slot, the fifth argument of the Customer entry.
				''' </summary>
				Private Shared Function _Customer_GetCoreImplementationValue(ByVal d As Order.DetailsClass) As IEntityImplementation
					' Unwrapped customer straight from the stored entity, typed only as
					' IEntityImplementation.
					Return d.ImplementationEntity.Customer
				End Function
				
				Private Shared Function _Customer_GetImplementationValue(ByVal d As Order.DetailsClass) As Customer
					' Wrapped Customer entity built from the stored reference. This is what the
					' public Customer property returns.
					Return d.GetImplementationValue(Of Customer, Customer.DetailsClass)(Customer, d._Customer)
				End Function
				
				Private Shared Sub _Customer_SetImplementationValue(ByVal d As Order.DetailsClass, ByVal v As Customer)
					' The lambda is how the new value reaches the stored entity. i is the stored
					' order and ev is the customer's implementation value.
					d.SetImplementationValue(Of Customer, Customer.DetailsClass)(Customer, d._Customer, Sub(i, ev) i.Customer = ev, v)
				End Sub
				
				''' <summary>
				''' Fills the refresh slot of the Customer entry and works on the same _Customer
				''' data as the get and set delegates.
				''' </summary>
				Private Shared Sub _Customer_Refresh(ByVal d As Order.DetailsClass)
					' Re-reads the customer navigation so that the wrapped reference matches the
					' stored entity after a change.
					d.RefreshNavigationProperty(Of Customer)(Customer, d._Customer)
				End Sub
				
				''' <summary>
				''' No action runs after Customer changes.
				''' </summary>
				Private Shared Sub _Customer_OnValueChanged(ByVal e As Order)
					
				End Sub
				
			End Class
			
			''' <summary>
			''' Contract the stored order object must meet. OrderID has no setter, Order_Details is
			''' an untyped IEnumerable, and Customer is exposed as IEntityImplementation rather than
			''' Customer. The getters and setters above depend on exactly these members.
			''' </summary>
			Public Interface IImplementation
				Inherits IEntityImplementation
				
				''' <summary>
				''' No setter, so the stored object never has to accept an OrderID from this class.
				''' </summary>
				ReadOnly Property OrderID() As Integer
				
				''' <summary>
				''' Read by _EmployeeID_GetImplementationValue and written by
				''' _EmployeeID_SetImplementationValue.
				''' </summary>
				Property EmployeeID() As Nullable(Of Integer)
				
				''' <summary>
				''' Written only after TruncateDate, by _OrderDate_SetImplementationValue.
				''' </summary>
				Property OrderDate() As Nullable(Of Date)
				
				Property RequiredDate() As Nullable(Of Date)
				
				Property ShippedDate() As Nullable(Of Date)
				
				''' <summary>
				''' Nullable integer, read and written as is.
				''' </summary>
				Property ShipVia() As Nullable(Of Integer)
				
				''' <summary>
				''' Nullable decimal, read and written as is.
				''' </summary>
				Property Freight() As Nullable(Of Decimal)
				
				''' <summary>
				''' The string members below are each read and written unchanged by their own pair
				''' of delegates.
				''' </summary>
				Property ShipName() As String
				
				Property ShipAddress() As String
				
				Property ShipCity() As String
				
				Property ShipRegion() As String
				
				Property ShipPostalCode() As String
				
				Property ShipCountry() As String
				
				''' <summary>
				''' IEnumerable with no element type. _Order_Details_GetEntityCollection returns it
				''' as is.
				''' </summary>
				ReadOnly Property Order_Details() As IEnumerable
				
				''' <summary>
				''' Typed as IEntityImplementation so that the stored order holds the customer's
				''' stored counterpart. The lambda in _Customer_SetImplementationValue assigns
				''' through this member.
				''' </summary>
				Property Customer() As IEntityImplementation
				
			End Interface
			
		End Class
		
	End Class
	
End Namespace
