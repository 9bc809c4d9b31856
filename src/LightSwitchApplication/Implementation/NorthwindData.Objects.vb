' Connects the NorthwindData source to the LightSwitch server runtime through Entity Framework.
' The exported DataServiceFactory creates a NorthwindDataService and pairs it with a
' NorthwindDataServiceImplementation. That implementation builds an object context from embedded
' csdl, ssdl and msl metadata and creates entity objects on request. __TypeMapping tells the
' runtime which Entity Framework class backs each entity definition type, and the type switches
' here handle Customer, Order_Detail and Order. Customer is an EntityObject whose setters report
' each change to Entity Framework and, through OnPropertyChanged, to the host given by Initialize;
' its private members expose the same values through the details interface the model layer calls.
Imports Microsoft.LightSwitch
Imports Microsoft.LightSwitch.Internal

Namespace LightSwitchApplication.Implementation

    ''' <summary>
    ''' Binds NorthwindDataObjectContext to the data service framework; its one override resolves
    ''' which service in a workspace belongs to this data source.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0")> _
    Public Class NorthwindDataDataService
        Inherits Global.Microsoft.LightSwitch.ServerGenerated.Implementation.DataService(Of Global.NorthwindData.Implementation.NorthwindDataObjectContext)

        ''' <summary>
        ''' CType throws InvalidCastException if the workspace is not the application's
        ''' DataWorkspace; otherwise the workspace's NorthwindData member is the service returned.
        ''' </summary>
        Protected Overrides Function GetDataService(dataWorkspace As IDataWorkspace) As IDataService
            Return CType(dataWorkspace, Global.LightSwitchApplication.DataWorkspace).NorthwindData
        End Function
    End Class

    ''' <summary>
    ''' DataServiceFactory.CreateDataServiceImplementation creates this class for a
    ''' NorthwindDataService and passes that service to the base constructor; the overrides below
    ''' supply the object context and the entity instances the base class works with.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class NorthwindDataServiceImplementation
        Inherits Global.Microsoft.LightSwitch.ServerGenerated.Implementation.DataServiceImplementation(Of Global.NorthwindData.Implementation.NorthwindDataObjectContext)

        Public Sub New(dataService As IDataService)
            MyBase.New(dataService)
        End Sub

        ''' <summary>
        ''' Matching uses Is, which is exact type identity, so a subclass of one of the three
        ''' implementation classes is not caught here and falls through to the base CreateObject
        ''' like any other type.
        ''' </summary>
        Protected Overrides Function CreateObject(type As System.Type) As Object
            If type Is GetType(Global.NorthwindData.Implementation.Customer) Then
                Return New Global.NorthwindData.Implementation.Customer()
            End If
            If type Is GetType(Global.NorthwindData.Implementation.Order_Detail) Then
                Return New Global.NorthwindData.Implementation.Order_Detail()
            End If
            If type Is GetType(Global.NorthwindData.Implementation.Order) Then
                Return New Global.NorthwindData.Implementation.Order()
            End If

            Return MyBase.CreateObject(type)
        End Function

        Protected Overrides Function CreateObjectContext() As Global.NorthwindData.Implementation.NorthwindDataObjectContext
            Dim assemblyName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
            Dim dataSourceName As String = "NorthwindData"
            Dim metadataParts As String() = {"res://", assemblyName, "/NorthwindData.csdl|res://", assemblyName, "/NorthwindData.ssdl|res://", assemblyName, "/NorthwindData.msl"}
            ' The data source name, the metadata string and the SqlClient provider name go to the
            ' base GetEntityConnectionString, and a new context is constructed on the connection
            ' string it returns, one context per call.
            Return New Global.NorthwindData.Implementation.NorthwindDataObjectContext(Me.GetEntityConnectionString(dataSourceName, String.Concat(metadataParts), "System.Data.SqlClient", True))
        End Function

        ''' <summary>
        ''' Compares T with the unqualified Customer, Order_Detail and Order types and returns a new
        ''' instance of the matching NorthwindData.Implementation class;
        ''' __TypeMapping.GetImplementationType below holds the same pairs, so the switches in this
        ''' file must be kept in step.
        ''' </summary>
        Protected Overrides Function CreateEntityImplementation(Of T As Class)() As IEntityImplementation
            If GetType(T).Equals(GetType(Customer)) Then
                Return New Global.NorthwindData.Implementation.Customer
            End If
            If GetType(T).Equals(GetType(Order_Detail)) Then
                Return New Global.NorthwindData.Implementation.Order_Detail
            End If
            If GetType(T).Equals(GetType(Order)) Then
                Return New Global.NorthwindData.Implementation.Order
            End If

            ' Unlike CreateObject there is no base fallback: any other T yields Nothing rather
            ' than an exception.
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Data service factory.
    ''' </summary>
    <Global.System.ComponentModel.Composition.PartCreationPolicy(Global.System.ComponentModel.Composition.CreationPolicy.Shared), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.ComponentModel.Composition.Export(GetType(IDataServiceFactory))> _
    Public Class DataServiceFactory
        Inherits Global.Microsoft.LightSwitch.ServerGenerated.Implementation.DataServiceFactory

        ''' <summary>
        ''' The class is a MEF export of IDataServiceFactory with a Shared creation policy, so the
        ''' container hands out one factory instance. Only the exact NorthwindDataService type is
        ''' created here, through its parameterless constructor; every other type goes to the base
        ''' factory.
        ''' </summary>
        Protected Overrides Function CreateDataService(dataServiceType As Global.System.Type) As IDataService
            If dataServiceType.Equals(GetType(Global.LightSwitchApplication.NorthwindDataService)) Then
                Return New Global.LightSwitchApplication.NorthwindDataService()
            End If

            Return MyBase.CreateDataService(dataServiceType)
        End Function

        ''' <summary>
        ''' Uses the same type test as CreateDataService, but on GetType(TDataService) rather than
        ''' the runtime type of dataService, so a call made with a wider type argument such as
        ''' IDataService is passed to the base instead of getting
        ''' NorthwindDataServiceImplementation.
        ''' </summary>
        Protected Overrides Function CreateDataServiceImplementation(Of TDataService As IDataService)(dataService As TDataService) As IDataServiceImplementation
            If GetType(TDataService).Equals(GetType(Global.LightSwitchApplication.NorthwindDataService)) Then
                Return New Global.LightSwitchApplication.Implementation.NorthwindDataServiceImplementation(dataService)
            End If

            Return MyBase.CreateDataServiceImplementation(dataService)
        End Function
    End Class

    'Generated type mapping between entity definitions and runtime implementations.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Composition.PartCreationPolicy(Global.System.ComponentModel.Composition.CreationPolicy.Shared), Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.ComponentModel.Composition.Export(GetType(ITypeMappingProvider))> _
    Public Class __TypeMapping
        Implements ITypeMappingProvider

        ''' <summary>
        ''' Private, yet reachable through ITypeMappingProvider, which this MEF-exported shared
        ''' class implements. Maps each entity definition type to the Entity Framework class that
        ''' backs it and returns Nothing for unmapped types.
        ''' </summary>
        Private Function GetImplementationType(definitionType As System.Type) As System.Type Implements ITypeMappingProvider.GetImplementationType

            If GetType(Customer).Equals(definitionType) Then
                Return GetType(Global.NorthwindData.Implementation.Customer)
            End If
            If GetType(Order_Detail).Equals(definitionType) Then
                Return GetType(Global.NorthwindData.Implementation.Order_Detail)
            End If
            If GetType(Order).Equals(definitionType) Then
                Return GetType(Global.NorthwindData.Implementation.Order)
            End If

            Return Nothing
        End Function
    End Class

End Namespace

Namespace NorthwindData.Implementation

    ''' <summary>
    ''' Entity Framework entity for the LightSwitchApplication.Customer conceptual type named in
    ''' EdmEntityTypeAttribute. DataContract with IsReference True makes the serializer keep object
    ''' identity, so a Customer reached through several Orders is written once and cycles do not
    ''' recurse.
    ''' </summary>
    <Global.System.Serializable(), Global.System.Data.Entity.Core.Objects.DataClasses.EdmEntityTypeAttribute(NamespaceName:="LightSwitchApplication", Name:="Customer"), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.LightSwitch.BuildTasks.CodeGen", "11.3.0.0"), Global.System.Runtime.Serialization.DataContract(IsReference:=True)> _
    Public Class Customer
        Inherits Global.System.Data.Entity.Core.Objects.DataClasses.EntityObject
        Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation

#Region "Primitive Properties"

        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), Global.System.Runtime.Serialization.DataMember()> _
        Public Property CustomerID() As String
            Get
                Return _CustomerID
            End Get
            Set
                ' Only this setter returns early on an unchanged value, comparing ordinally:
                ' reassigning the same key, including Nothing to Nothing, raises no notifications,
                ' while a case-only change such as abc to ABC still counts as a change.
                If String.Equals(_CustomerID, value, StringComparison.Ordinal) Then
                    Return
                End If

                ' Changing is reported before the field is written and Changed after, so the
                ' change tracker sees the old value first and the new one second.
                ReportPropertyChanging("CustomerID")
                _CustomerID = value
                ReportPropertyChanged("CustomerID")
            End Set
        End Property
        Private _CustomerID As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), Global.System.Runtime.Serialization.DataMember()> _
        Public Property CompanyName() As String
            Get
                Return _CompanyName
            End Get
            Set

                ' This setter and the ones below it have no equality guard, so assigning the
                ' current value still reports a change to Entity Framework and, through
                ' OnPropertyChanged, to the host.
                ReportPropertyChanging("CompanyName")
                _CompanyName = value
                ReportPropertyChanged("CompanyName")
            End Set
        End Property
        Private _CompanyName As String
        ''' <summary>
        ''' From ContactName through Fax the properties are nullable in the metadata and follow the
        ''' same field-backed pattern; each reports under its own name string, which must name this
        ''' scalar property for tracking to apply to it.
        ''' </summary>
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property ContactName() As String
            Get
                Return _ContactName
            End Get
            Set

                ReportPropertyChanging("ContactName")
                _ContactName = value
                ReportPropertyChanged("ContactName")
            End Set
        End Property
        Private _ContactName As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property ContactTitle() As String
            Get
                Return _ContactTitle
            End Get
            Set

                ReportPropertyChanging("ContactTitle")
                _ContactTitle = value
                ReportPropertyChanged("ContactTitle")
            End Set
        End Property
        Private _ContactTitle As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property Address() As String
            Get
                Return _Address
            End Get
            Set

                ReportPropertyChanging("Address")
                _Address = value
                ReportPropertyChanged("Address")
            End Set
        End Property
        Private _Address As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property City() As String
            Get
                Return _City
            End Get
            Set

                ReportPropertyChanging("City")
                _City = value
                ReportPropertyChanged("City")
            End Set
        End Property
        Private _City As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property Region() As String
            Get
                Return _Region
            End Get
            Set

                ReportPropertyChanging("Region")
                _Region = value
                ReportPropertyChanged("Region")
            End Set
        End Property
        Private _Region As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property PostalCode() As String
            Get
                Return _PostalCode
            End Get
            Set

                ReportPropertyChanging("PostalCode")
                _PostalCode = value
                ReportPropertyChanged("PostalCode")
            End Set
        End Property
        Private _PostalCode As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property Country() As String
            Get
                Return _Country
            End Get
            Set

                ReportPropertyChanging("Country")
                _Country = value
                ReportPropertyChanged("Country")
            End Set
        End Property
        Private _Country As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property Phone() As String
            Get
                Return _Phone
            End Get
            Set

                ReportPropertyChanging("Phone")
                _Phone = value
                ReportPropertyChanged("Phone")
            End Set
        End Property
        Private _Phone As String
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True), Global.System.Runtime.Serialization.DataMember()> _
        Public Property Fax() As String
            Get
                Return _Fax
            End Get
            Set

                ReportPropertyChanging("Fax")
                _Fax = value
                ReportPropertyChanged("Fax")
            End Set
        End Property
        Private _Fax As String

#End Region

#Region "Navigation Properties"

        ''' <summary>
        ''' Collection end of the FK_Orders_Customers relationship, read from the
        ''' RelationshipManager on each get rather than from a field. XmlIgnore and SoapIgnore leave
        ''' it out of XML serialization, while DataMember keeps it in data contract serialization.
        ''' </summary>
        <Global.System.Data.Entity.Core.Objects.DataClasses.EdmRelationshipNavigationPropertyAttribute("LightSwitchApplication", "FK_Orders_Customers", "Orders"), Global.System.Xml.Serialization.XmlIgnoreAttribute(), Global.System.Runtime.Serialization.DataMember(), Global.System.Xml.Serialization.SoapIgnore()> _
        Public Property Orders() As Global.System.Data.Entity.Core.Objects.DataClasses.EntityCollection(Of Order)
            Get
                Return CType(Me, Global.System.Data.Entity.Core.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Order)("LightSwitchApplication.FK_Orders_Customers", "Orders")
            End Get
            Set
                ' A Nothing value is ignored, so this setter cannot clear the relationship; a
                ' non-Nothing collection is attached through InitializeRelatedCollection, which is
                ' how a deserializer setting this DataMember supplies it.
                If value IsNot Nothing Then
                    CType(Me, Global.System.Data.Entity.Core.Objects.DataClasses.IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Order)("LightSwitchApplication.FK_Orders_Customers", "Orders", value)
                End If
            End Set
        End Property

#End Region

#Region "Static Creator"

        ''' <summary>Create a new Customer object.</summary>
        ''' <param name="customerID">Initial value of the CustomerID property.</param>
        ''' <param name="companyName">Initial value of the CompanyName property.</param>
        Public Shared Function CreateCustomer(ByVal customerID As String, ByVal companyName As String) As Customer
            ' Only the two non-nullable properties are set, through their setters, so change
            ' notifications fire; __host is still Nothing here, so nothing is forwarded to a host.
            Dim customer As New Customer()
            customer.CustomerID = customerID
            customer.CompanyName = companyName
            Return customer
        End Function

#End Region

#Region "IEntityInterface"

        ''' <summary>
        ''' Host given through Initialize; Nothing until then, which is why OnPropertyChanged checks
        ''' it before use.
        ''' </summary>
        Private __host As Microsoft.LightSwitch.Internal.IEntityImplementationHost

        Private Sub Initialize(host As Microsoft.LightSwitch.Internal.IEntityImplementationHost) Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Initialize
            __host = host
        End Sub
        Private ReadOnly Property Host As Microsoft.LightSwitch.Internal.IEntityImplementationHost Implements Microsoft.LightSwitch.Internal.IEntityImplementation.Host
            Get
                Return __host
            End Get
        End Property

#End Region

#Region "Model Properties"

        ''' <summary>
        ''' Each model property below forwards to the public property of the same name, so writes
        ''' made through the details interface pass through the same setters and notifications as
        ''' direct writes.
        ''' </summary>
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_CustomerID() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.CustomerID
            Get
                Return Me.CustomerID
            End Get
            Set
                Me.CustomerID = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_CompanyName() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.CompanyName
            Get
                Return Me.CompanyName
            End Get
            Set
                Me.CompanyName = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_ContactName() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.ContactName
            Get
                Return Me.ContactName
            End Get
            Set
                Me.ContactName = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_ContactTitle() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.ContactTitle
            Get
                Return Me.ContactTitle
            End Get
            Set
                Me.ContactTitle = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Address() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Address
            Get
                Return Me.Address
            End Get
            Set
                Me.Address = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_City() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.City
            Get
                Return Me.City
            End Get
            Set
                Me.City = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Region() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Region
            Get
                Return Me.Region
            End Get
            Set
                Me.Region = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_PostalCode() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.PostalCode
            Get
                Return Me.PostalCode
            End Get
            Set
                Me.PostalCode = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Country() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Country
            Get
                Return Me.Country
            End Get
            Set
                Me.Country = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Phone() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Phone
            Get
                Return Me.Phone
            End Get
            Set
                Me.Phone = value
            End Set
        End Property
        Private Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Fax() As String Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Fax
            Get
                Return Me.Fax
            End Get
            Set
                Me.Fax = value
            End Set
        End Property
        ''' <summary>
        ''' Exposes the Orders collection read-only as a non-generic IEnumerable.
        ''' </summary>
        Private ReadOnly Property LightSwitchApplication_Customer_DetailsClass_IImplementation_Orders() As System.Collections.IEnumerable Implements Global.LightSwitchApplication.Customer.DetailsClass.IImplementation.Orders
            Get
                Return Me.Orders
            End Get
        End Property

#End Region

#Region "On Property Changed"

        ''' <summary>
        ''' Runs after ReportPropertyChanged; the base call raises PropertyChanged for Entity
        ''' Framework listeners first, then the same property name is forwarded to the host.
        ''' </summary>
        Protected Overloads Overrides Sub OnPropertyChanged(propertyName As String)
            MyBase.OnPropertyChanged(propertyName)

            ' An instance not yet initialized, such as one just built by CreateCustomer, has no
            ' host, so the forward is skipped for it.
            If Me.__host IsNot Nothing Then
                Me.__host.RaisePropertyChanged(propertyName)
            End If
        End Sub

#End Region

    End Class

End Namespace
