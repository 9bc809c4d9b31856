Imports System.ComponentModel
Imports Microsoft.LightSwitch
Imports Microsoft.LightSwitch.Details.Framework
Imports Microsoft.LightSwitch.Details.Framework.Base
Imports Microsoft.LightSwitch.Framework
Imports Microsoft.LightSwitch.Framework.Base
Imports Microsoft.LightSwitch.Internal

Namespace LightSwitchApplication
	
	''' <summary>The application's Customer entity.</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
	Public NotInheritable Class Customer
		Inherits EntityObject(Of Customer, Customer.DetailsClass)
		
		''' <summary>
		''' Customer is an entity whose field values do not live on the object itself but in a
		''' paired DetailsClass instance, reached through the shared EntityDetails helpers. Each
		''' public property passes a shared Entry from PropertySetProperties to GetValue, SetValue
		''' or GetQuery, and that Entry names the property and carries the callbacks for it. These
		''' callbacks are the Data field stub, the read-only test, validation, change notification,
		''' and the get and set delegates that move values to and from the implementation entity
		''' described by IImplementation. Program.vb builds one through Customers.AddNew, assigns
		''' CustomerID and CompanyName, saves, and later reads the saved Customer and its Orders
		''' back.
		''' </summary>
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			' Chains with Nothing as the entity set, so a Customer built without a set still goes
			' through the set-taking constructor, including its Initialize call.
			Me.New(Nothing)
		End Sub
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Sub New(ByVal entitySet As EntitySet(Of Customer))
			MyBase.New(entitySet)
			' Initialize runs only after MyBase.New has taken entitySet, so the details object is
			' set up against a fully constructed base entity; both constructors reach this line
			' exactly once per instance.
			EntityDetails(Of Customer, Customer.DetailsClass).Initialize(Me)
		End Sub
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Private ReadOnly Property Application() As Microsoft.LightSwitch.IApplication(Of DataWorkspace)
			Get
				' Returns the shared instance built by Application.vb's private constructor, so
				' every Customer sees the same application object.
				Return Global.LightSwitchApplication.Application.Current
			End Get
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Private ReadOnly Property DataWorkspace() As DataWorkspace
			Get
				' Walks from this entity to its entity set, then to that set's data service, then
				' to its workspace; CType throws InvalidCastException if that workspace is not
				' this application's DataWorkspace type.
				Return CType(Me.Details.EntitySet.Details.DataService.Details.DataWorkspace,DataWorkspace)
			End Get
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property CustomerID() As String
			Get
				' The CustomerID Entry is the key that tells the shared helper which property and
				' which Data field to read; Program.vb prints stored.CustomerID through this
				' getter after reloading the customer.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.CustomerID)
			End Get
			Set
				' Program.vb writes args(0) through this setter on a freshly added Customer,
				' before SaveChanges and before it reads the customer back by that same ID.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.CustomerID, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property CompanyName() As String
			Get
				' Reads through the CompanyName Entry; this is the second value Program.vb prints
				' for the reloaded customer.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.CompanyName)
			End Get
			Set
				' Program.vb assigns args(1) here; like every setter in this class, it hands the
				' value and its Entry to SetValue instead of storing it in a field of its own.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.CompanyName, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ContactName() As String
			Get
				' Reads through the ContactName Entry; Program.vb never assigns this property.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ContactName)
			End Get
			Set
				' The Entry passed here must be the ContactName one, because the Entry decides
				' which Data field and which implementation member the value belongs to.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ContactName, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property ContactTitle() As String
			Get
				' The same getter shape as the properties above, keyed by the ContactTitle Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.ContactTitle)
			End Get
			Set
				' Passing the wrong Entry here would write the value into another property's
				' storage, so the Entry name has to match the property name.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.ContactTitle, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Address() As String
			Get
				' Reads through the Address Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.Address)
			End Get
			Set
				' Writes through the Address Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.Address, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property City() As String
			Get
				' Reads through the City Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.City)
			End Get
			Set
				' Writes through the City Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.City, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Region() As String
			Get
				' Reads through the Region Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.Region)
			End Get
			Set
				' Writes through the Region Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.Region, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property PostalCode() As String
			Get
				' Reads through the PostalCode Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.PostalCode)
			End Get
			Set
				' Writes through the PostalCode Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.PostalCode, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Country() As String
			Get
				' Reads through the Country Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.Country)
			End Get
			Set
				' Writes through the Country Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.Country, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Phone() As String
			Get
				' Reads through the Phone Entry.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.Phone)
			End Get
			Set
				' Writes through the Phone Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.Phone, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public Property Fax() As String
			Get
				' Reads through the Fax Entry, which is the last of the string-valued properties.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of String)(Me, DetailsClass.PropertySetProperties.Fax)
			End Get
			Set
				' Writes through the Fax Entry.
				EntityDetails(Of Customer, Customer.DetailsClass).SetValue(Of String)(Me, DetailsClass.PropertySetProperties.Fax, value)
			End Set
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Orders() As EntityCollection(Of Order)
			Get
				' Passing the collection Entry to GetValue(Of Order) yields the EntityCollection
				' of this customer's orders. Program.vb loops over stored.Orders on the reloaded
				' customer, but it links the new order by setting order.Customer rather than
				' adding it to this collection.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetValue(Of Order)(Me, DetailsClass.PropertySetProperties.Orders)
			End Get
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property OrdersQuery() As IDataServiceQueryable(Of Order)
			Get
				' Builds on the same Orders Entry as the Orders property but returns an
				' IDataServiceQueryable, so callers can compose a query over this customer's
				' orders instead of taking the EntityCollection.
				Return EntityDetails(Of Customer, Customer.DetailsClass).GetQuery(Of Order)(Me, DetailsClass.PropertySetProperties.Orders)
			End Get
		End Property
		
		<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
		<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
		<DebuggerNonUserCodeAttribute()>  _
		Public NotInheritable Class DetailsClass
			Inherits EntityDetails(Of Customer, Customer.DetailsClass, Customer.DetailsClass.IImplementation, Customer.DetailsClass.PropertySet, EntityCommandSet(Of Customer, Customer.DetailsClass), EntityMethodSet(Of Customer, Customer.DetailsClass))
			
			''' <summary>
			''' Assigned once in the shared constructor; it bundles the create, created and
			''' allow-save-with-errors callbacks for the Customer type.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private Shared ReadOnly __CustomerEntry As EntityDetails(Of Customer, Customer.DetailsClass).Entry
			
			''' <summary>
			''' Per-instance storage for CustomerID; it is private, and shared code reaches it only
			''' through _CustomerID_Stub. The remaining Data fields follow the same rule for their
			''' own properties.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _CustomerID As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for CompanyName, reached through _CompanyName_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _CompanyName As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for ContactName, reached through _ContactName_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ContactName As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for ContactTitle, reached through _ContactTitle_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _ContactTitle As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for Address, reached through _Address_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Address As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for City, reached through _City_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _City As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for Region, reached through _Region_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Region As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for PostalCode, reached through _PostalCode_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _PostalCode As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for Country, reached through _Country_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Country As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for Phone, reached through _Phone_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Phone As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Storage for Fax, reached through _Fax_Stub.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Fax As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data
			
			''' <summary>
			''' Collection storage for the Orders relationship; its type is EntityCollectionProperty
			''' Data rather than EntityStorageProperty Data, and _Orders_Stub and
			''' _Orders_GetReferencedEntities both use it.
			''' </summary>
			<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
			Private _Orders As EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order).Data
			
			Shared Sub New()
				' Wires the three type-level callbacks into a single Entry. Because this runs in
				' the shared constructor, it happens before any DetailsClass member is first used.
				__CustomerEntry = New EntityDetails(Of Customer, Customer.DetailsClass).Entry(AddressOf __Customer_CreateNew, AddressOf __Customer_Created, AddressOf __Customer_AllowSaveWithErrors)
				' Reading a shared field of PropertySetProperties forces that class's shared field
				' initializers to have run. Every property Entry therefore exists once
				' DetailsClass is initialized. The local variable itself is never used again.
				Dim initializeEntry As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = PropertySetProperties.CustomerID
			End Sub
			
			''' <summary>
			''' The factory behind the Entry; it routes through the entity-set constructor, so new
			''' instances are bound to es and pass through Initialize.
			''' </summary>
			Private Shared Function __Customer_CreateNew(ByVal es As EntitySet(Of Customer)) As Customer
				Return New Customer(es)
			End Function
			
			''' <summary>
			''' The post-creation callback; its body is empty, so nothing is done to a Customer
			''' after it is created.
			''' </summary>
			Private Shared Sub __Customer_Created(ByVal e As Customer)
			End Sub
			
			Private Shared Function __Customer_AllowSaveWithErrors(ByVal e As Customer) As Boolean
				' In Visual Basic, Nothing assigned to a Boolean is False, so this callback
				' returns False for every Customer.
				Dim result As Boolean = Nothing
				
				Return result
			End Function
			
			''' <summary>
			''' Parameterless, as the EntityDetails generic arguments use this class as a type
			''' parameter; all of its Data fields start at their default values.
			''' </summary>
			Public Sub New()
			End Sub
			
			''' <summary>
			''' Overloads re-exposes the base Commands with the concrete EntityCommandSet type, so
			''' callers need no cast.
			''' </summary>
			Overloads Public ReadOnly Property Commands() As EntityCommandSet(Of Customer, Customer.DetailsClass)
				Get
					Return MyBase.Commands
				End Get
			End Property
			
			''' <summary>
			''' Re-exposes the base Methods with the concrete EntityMethodSet type.
			''' </summary>
			Overloads Public ReadOnly Property Methods() As EntityMethodSet(Of Customer, Customer.DetailsClass)
				Get
					Return MyBase.Methods
				End Get
			End Property
			
			''' <summary>
			''' Re-exposes the base Properties typed as this entity's PropertySet, giving callers
			''' the named property accessors below.
			''' </summary>
			Overloads Public ReadOnly Property Properties() As Customer.DetailsClass.PropertySet
				Get
					Return MyBase.Properties
				End Get
			End Property
			
			<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
			<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
			<DebuggerNonUserCodeAttribute()>  _
			Public NotInheritable Class PropertySet
				Inherits EntityPropertySet(Of Customer, Customer.DetailsClass)
				
				Public Sub New()
					MyBase.New()
				End Sub
				
				Public ReadOnly Property CustomerID() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' GetItem is keyed by the shared Entry; TryCast yields Nothing instead of
						' throwing if the item found is not a String storage property.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.CustomerID),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property CompanyName() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the CompanyName Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.CompanyName),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property ContactName() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the ContactName Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ContactName),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property ContactTitle() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the ContactTitle Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.ContactTitle),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Address() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the Address Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Address),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property City() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the City Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.City),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Region() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the Region Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Region),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property PostalCode() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the PostalCode Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.PostalCode),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Country() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the Country Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Country),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Phone() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the Phone Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Phone),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Fax() As EntityStorageProperty(Of Customer, Customer.DetailsClass, String)
					Get
						' The same lookup, keyed by the Fax Entry.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Fax),EntityStorageProperty(Of Customer, Customer.DetailsClass, String))
					End Get
				End Property
				
				Public ReadOnly Property Orders() As EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order)
					Get
						' Casts to the collection property type, because the Orders Entry
						' describes a relationship rather than a stored string.
						Return TryCast(Me.GetItem(DetailsClass.PropertySetProperties.Orders),EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order))
					End Get
				End Property
				
			End Class
			
			<System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")>  _
			<EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
			<DebuggerNonUserCodeAttribute()>  _
			Friend Class PropertySetProperties
				
				''' <summary>
				''' The arguments after the property name give the callbacks in a fixed order: stub,
				''' read-only test, validation, get implementation value, set implementation value,
				''' and value changed. Each must point at the methods for the same property.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly CustomerID As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("CustomerID", AddressOf _CustomerID_Stub, AddressOf _CustomerID_ComputeIsReadOnly, AddressOf _CustomerID_Validate, AddressOf _CustomerID_GetImplementationValue, AddressOf _CustomerID_SetImplementationValue, AddressOf _CustomerID_OnValueChanged)
				
				''' <summary>
				''' The CompanyName Entry, wired to the _CompanyName_ callbacks in the same fixed
				''' order.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly CompanyName As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("CompanyName", AddressOf _CompanyName_Stub, AddressOf _CompanyName_ComputeIsReadOnly, AddressOf _CompanyName_Validate, AddressOf _CompanyName_GetImplementationValue, AddressOf _CompanyName_SetImplementationValue, AddressOf _CompanyName_OnValueChanged)
				
				''' <summary>
				''' The ContactName Entry, wired to the _ContactName_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ContactName As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("ContactName", AddressOf _ContactName_Stub, AddressOf _ContactName_ComputeIsReadOnly, AddressOf _ContactName_Validate, AddressOf _ContactName_GetImplementationValue, AddressOf _ContactName_SetImplementationValue, AddressOf _ContactName_OnValueChanged)
				
				''' <summary>
				''' The ContactTitle Entry, wired to the _ContactTitle_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly ContactTitle As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("ContactTitle", AddressOf _ContactTitle_Stub, AddressOf _ContactTitle_ComputeIsReadOnly, AddressOf _ContactTitle_Validate, AddressOf _ContactTitle_GetImplementationValue, AddressOf _ContactTitle_SetImplementationValue, AddressOf _ContactTitle_OnValueChanged)
				
				''' <summary>
				''' The Address Entry, wired to the _Address_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Address As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("Address", AddressOf _Address_Stub, AddressOf _Address_ComputeIsReadOnly, AddressOf _Address_Validate, AddressOf _Address_GetImplementationValue, AddressOf _Address_SetImplementationValue, AddressOf _Address_OnValueChanged)
				
				''' <summary>
				''' The City Entry, wired to the _City_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly City As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("City", AddressOf _City_Stub, AddressOf _City_ComputeIsReadOnly, AddressOf _City_Validate, AddressOf _City_GetImplementationValue, AddressOf _City_SetImplementationValue, AddressOf _City_OnValueChanged)
				
				''' <summary>
				''' The Region Entry, wired to the _Region_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Region As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("Region", AddressOf _Region_Stub, AddressOf _Region_ComputeIsReadOnly, AddressOf _Region_Validate, AddressOf _Region_GetImplementationValue, AddressOf _Region_SetImplementationValue, AddressOf _Region_OnValueChanged)
				
				''' <summary>
				''' The PostalCode Entry, wired to the _PostalCode_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly PostalCode As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("PostalCode", AddressOf _PostalCode_Stub, AddressOf _PostalCode_ComputeIsReadOnly, AddressOf _PostalCode_Validate, AddressOf _PostalCode_GetImplementationValue, AddressOf _PostalCode_SetImplementationValue, AddressOf _PostalCode_OnValueChanged)
				
				''' <summary>
				''' The Country Entry, wired to the _Country_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Country As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("Country", AddressOf _Country_Stub, AddressOf _Country_ComputeIsReadOnly, AddressOf _Country_Validate, AddressOf _Country_GetImplementationValue, AddressOf _Country_SetImplementationValue, AddressOf _Country_OnValueChanged)
				
				''' <summary>
				''' The Phone Entry, wired to the _Phone_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Phone As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("Phone", AddressOf _Phone_Stub, AddressOf _Phone_ComputeIsReadOnly, AddressOf _Phone_Validate, AddressOf _Phone_GetImplementationValue, AddressOf _Phone_SetImplementationValue, AddressOf _Phone_OnValueChanged)
				
				''' <summary>
				''' The Fax Entry, wired to the _Fax_ callbacks.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Fax As EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry = New EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Entry("Fax", AddressOf _Fax_Stub, AddressOf _Fax_ComputeIsReadOnly, AddressOf _Fax_Validate, AddressOf _Fax_GetImplementationValue, AddressOf _Fax_SetImplementationValue, AddressOf _Fax_OnValueChanged)
				
				''' <summary>
				''' A collection Entry takes only three callbacks: the stub, the referenced-entities
				''' lookup, and the accessor for the implementation's collection.
				''' </summary>
				<DebuggerBrowsable(DebuggerBrowsableState.Never)>  _
				Public Shared ReadOnly Orders As EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order).Entry = New EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order).Entry("Orders", AddressOf _Orders_Stub, AddressOf _Orders_GetReferencedEntities, AddressOf _Orders_GetEntityCollection)
				
				Public Sub New()
					MyBase.New()
				End Sub
				
				Private Shared Sub _CustomerID_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Hands this instance's private _CustomerID Data, together with sf, to the
					' callback c. This lets shared Entry code work on storage that belongs to a
					' particular DetailsClass instance.
					c(d, d._CustomerID, sf)
					
				End Sub
				
				Private Shared Function _CustomerID_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False, so this hook reports CustomerID as not read-only for
					' every Customer.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' Adds nothing to r, so this hook reports no validation results for CustomerID.
				''' </summary>
				Private Shared Sub _CustomerID_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _CustomerID_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads straight from the implementation entity; this is the point where a
					' CustomerID value crosses from IImplementation into the details layer.
					Return d.ImplementationEntity.CustomerID
				End Function
				
				Private Shared Sub _CustomerID_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes v onto the implementation entity without any check or conversion.
					d.ImplementationEntity.CustomerID = v
				End Sub
				
				''' <summary>
				''' The change callback for CustomerID; its body is empty, so a change triggers no
				''' extra work here.
				''' </summary>
				Private Shared Sub _CustomerID_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _CompanyName_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the CompanyName Data field to c, in the same way as the CustomerID
					' stub.
					c(d, d._CompanyName, sf)
					
				End Sub
				
				Private Shared Function _CompanyName_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False, so the hook reports CompanyName as not read-only.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				''' <summary>
				''' Adds no results for CompanyName.
				''' </summary>
				Private Shared Sub _CompanyName_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _CompanyName_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads CompanyName from the implementation entity.
					Return d.ImplementationEntity.CompanyName
				End Function
				
				Private Shared Sub _CompanyName_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes CompanyName to the implementation entity as given.
					d.ImplementationEntity.CompanyName = v
				End Sub
				
				Private Shared Sub _CompanyName_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _ContactName_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the ContactName Data field to c.
					c(d, d._ContactName, sf)
					
				End Sub
				
				Private Shared Function _ContactName_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _ContactName_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _ContactName_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads ContactName from the implementation entity.
					Return d.ImplementationEntity.ContactName
				End Function
				
				Private Shared Sub _ContactName_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes ContactName to the implementation entity.
					d.ImplementationEntity.ContactName = v
				End Sub
				
				Private Shared Sub _ContactName_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _ContactTitle_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the ContactTitle Data field to c.
					c(d, d._ContactTitle, sf)
					
				End Sub
				
				Private Shared Function _ContactTitle_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _ContactTitle_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _ContactTitle_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads ContactTitle from the implementation entity.
					Return d.ImplementationEntity.ContactTitle
				End Function
				
				Private Shared Sub _ContactTitle_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes ContactTitle to the implementation entity.
					d.ImplementationEntity.ContactTitle = v
				End Sub
				
				Private Shared Sub _ContactTitle_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Address_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Address Data field to c.
					c(d, d._Address, sf)
					
				End Sub
				
				Private Shared Function _Address_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _Address_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _Address_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads Address from the implementation entity.
					Return d.ImplementationEntity.Address
				End Function
				
				Private Shared Sub _Address_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes Address to the implementation entity.
					d.ImplementationEntity.Address = v
				End Sub
				
				Private Shared Sub _Address_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _City_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the City Data field to c.
					c(d, d._City, sf)
					
				End Sub
				
				Private Shared Function _City_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _City_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _City_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads City from the implementation entity.
					Return d.ImplementationEntity.City
				End Function
				
				Private Shared Sub _City_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes City to the implementation entity.
					d.ImplementationEntity.City = v
				End Sub
				
				Private Shared Sub _City_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Region_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Region Data field to c.
					c(d, d._Region, sf)
					
				End Sub
				
				Private Shared Function _Region_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _Region_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _Region_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads Region from the implementation entity.
					Return d.ImplementationEntity.Region
				End Function
				
				Private Shared Sub _Region_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes Region to the implementation entity.
					d.ImplementationEntity.Region = v
				End Sub
				
				Private Shared Sub _Region_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _PostalCode_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the PostalCode Data field to c.
					c(d, d._PostalCode, sf)
					
				End Sub
				
				Private Shared Function _PostalCode_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _PostalCode_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _PostalCode_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads PostalCode from the implementation entity.
					Return d.ImplementationEntity.PostalCode
				End Function
				
				Private Shared Sub _PostalCode_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes PostalCode to the implementation entity.
					d.ImplementationEntity.PostalCode = v
				End Sub
				
				Private Shared Sub _PostalCode_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Country_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Country Data field to c.
					c(d, d._Country, sf)
					
				End Sub
				
				Private Shared Function _Country_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _Country_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _Country_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads Country from the implementation entity.
					Return d.ImplementationEntity.Country
				End Function
				
				Private Shared Sub _Country_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes Country to the implementation entity.
					d.ImplementationEntity.Country = v
				End Sub
				
				Private Shared Sub _Country_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Phone_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Phone Data field to c.
					c(d, d._Phone, sf)
					
				End Sub
				
				Private Shared Function _Phone_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _Phone_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _Phone_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads Phone from the implementation entity.
					Return d.ImplementationEntity.Phone
				End Function
				
				Private Shared Sub _Phone_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes Phone to the implementation entity.
					d.ImplementationEntity.Phone = v
				End Sub
				
				Private Shared Sub _Phone_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Fax_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityStorageProperty(Of Customer, Customer.DetailsClass, String).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Fax Data field to c.
					c(d, d._Fax, sf)
					
				End Sub
				
				Private Shared Function _Fax_ComputeIsReadOnly(ByVal e As Customer) As Boolean
					' Evaluates to False.
					Dim result As Boolean = Nothing
					
					Return result
				End Function
				
				Private Shared Sub _Fax_Validate(ByVal e As Customer, ByVal r As EntityValidationResultsBuilder)
					
				End Sub
				
				Private Shared Function _Fax_GetImplementationValue(ByVal d As Customer.DetailsClass) As String
					' Reads Fax from the implementation entity.
					Return d.ImplementationEntity.Fax
				End Function
				
				Private Shared Sub _Fax_SetImplementationValue(ByVal d As Customer.DetailsClass, ByVal v As String)
					' Writes Fax to the implementation entity.
					d.ImplementationEntity.Fax = v
				End Sub
				
				Private Shared Sub _Fax_OnValueChanged(ByVal e As Customer)
					
				End Sub
				
				Private Shared Sub _Orders_Stub(ByVal c As Microsoft.LightSwitch.Details.Framework.Base.DetailsCallback(Of Customer.DetailsClass, EntityCollectionProperty(Of Customer, Customer.DetailsClass, Order).Data), ByVal d As Customer.DetailsClass, ByVal sf As Object)
					' Passes the Orders collection Data, rather than a string storage field, to c.
					c(d, d._Orders, sf)
					
				End Sub
				
				Private Shared Function _Orders_GetReferencedEntities(ByVal d As Customer.DetailsClass) As IEnumerable(Of Order)
					' Hands the shared Orders Entry and this instance's _Orders Data to the base
					' GetReferencedEntities, which produces the typed Order sequence for this
					' customer.
					Return d.GetReferencedEntities(Of Order, Order.DetailsClass)(Orders, d._Orders)
				End Function
				
				Private Shared Function _Orders_GetEntityCollection(ByVal d As Customer.DetailsClass) As IEnumerable
					' Returns the implementation's Orders as a non-generic IEnumerable, which
					' matches the read-only Orders member declared by IImplementation.
					Return d.ImplementationEntity.Orders
				End Function
				
			End Class
			
			''' <summary>
			''' The contract the implementation entity must meet. It has eleven read-write String
			''' properties used by the get and set callbacks, and one read-only Orders sequence.
			''' </summary>
			Public Interface IImplementation
				Inherits IEntityImplementation
				
				''' <summary>
				''' Backs _CustomerID_GetImplementationValue and _CustomerID_SetImplementationValue;
				''' the other String members pair with their own callbacks in the same way.
				''' </summary>
				Property CustomerID() As String
				
				Property CompanyName() As String
				
				Property ContactName() As String
				
				Property ContactTitle() As String
				
				Property Address() As String
				
				Property City() As String
				
				Property Region() As String
				
				Property PostalCode() As String
				
				Property Country() As String
				
				Property Phone() As String
				
				Property Fax() As String
				
				''' <summary>
				''' Read-only and untyped; only _Orders_GetEntityCollection reads it.
				''' </summary>
				ReadOnly Property Orders() As IEnumerable
				
			End Interface
			
		End Class
		
	End Class
	
End Namespace
