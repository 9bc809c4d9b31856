' Exposes Northwind customers, orders and order details through an Entity Framework ObjectContext.
' A constructor picks the connection: a named configuration entry, a connection string, or an open
' EntityConnection. Each set property builds its ObjectSet on first use and keeps it. Each AddTo
' method queues a new entity under the same set name the matching property uses.
Option Strict Off
Option Explicit On
Option Infer Off

Imports System
Imports System.Data.Entity.Core.EntityClient
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.Core.Objects.DataClasses

Namespace NorthwindData.Implementation
    
    Public Class NorthwindDataObjectContext
        Inherits ObjectContext
        
        Private _Customers As ObjectSet(Of Customer)
        
        Private _Order_Details As ObjectSet(Of Order_Detail)
        
        Private _Orders As ObjectSet(Of Order)
        
        Public Sub New()
            ' The "name=" prefix makes Entity Framework read the connection string from the
            ' application configuration. The second argument is the default container name, so
            ' unqualified set names such as "Customers" resolve against it.
            MyBase.New("name=NorthwindDataObjectContext", "NorthwindDataObjectContext")
        End Sub
        
        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString, "NorthwindDataObjectContext")
        End Sub
        
        Public Sub New(ByVal connection As EntityConnection)
            MyBase.New(connection, "NorthwindDataObjectContext")
        End Sub
        
        Public ReadOnly Property Customers() As ObjectSet(Of Customer)
            Get
                ' The set is built only on first access and then cached, so later calls return the
                ' same ObjectSet instance.
                If (Me._Customers Is Nothing) Then
                    Me._Customers = MyBase.CreateObjectSet(Of Customer)("Customers")
                End If
                Return Me._Customers
            End Get
        End Property
        
        Public ReadOnly Property Order_Details() As ObjectSet(Of Order_Detail)
            Get
                If (Me._Order_Details Is Nothing) Then
                    Me._Order_Details = MyBase.CreateObjectSet(Of Order_Detail)("Order_Details")
                End If
                Return Me._Order_Details
            End Get
        End Property
        
        Public ReadOnly Property Orders() As ObjectSet(Of Order)
            Get
                If (Me._Orders Is Nothing) Then
                    Me._Orders = MyBase.CreateObjectSet(Of Order)("Orders")
                End If
                Return Me._Orders
            End Get
        End Property
        
        Public Sub AddToCustomers(ByVal customer As Customer)
            ' AddObject puts the entity in the Added state, and it is inserted on the next
            ' SaveChanges. The set name must match the one used by the Customers property.
            MyBase.AddObject("Customers", customer)
        End Sub
        
        Public Sub AddToOrder_Details(ByVal order_Detail As Order_Detail)
            MyBase.AddObject("Order_Details", order_Detail)
        End Sub
        
        Public Sub AddToOrders(ByVal order As Order)
            MyBase.AddObject("Orders", order)
        End Sub
    End Class
End Namespace
