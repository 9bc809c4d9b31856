Imports System.Configuration
Imports System.Data.Entity.Core.EntityClient
Imports NorthwindData.Implementation

Public Class ContextAndPermissionTests

    <Fact>
    Public Sub AllPermissionsHoldsTheSecurityAdministrationPermission()
        ' The expected array holds one element, so the test also fails if AllPermissions gains any
        ' other entry.
        Assert.Equal({LightSwitchApplication.Permissions.SecurityAdministration}, LightSwitchApplication.Permissions.AllPermissions)
    End Sub

    <Fact>
    Public Sub TheContextStoresAndReadsRowsThroughEachConstructor()
        ' The same configured connection string feeds the string and EntityConnection constructors
        ' below, so both read the store the first context wrote to.
        Dim connectionString = ConfigurationManager.ConnectionStrings("NorthwindDataObjectContext").ConnectionString
        Dim id = NewCustomerID()
        Using context As New NorthwindDataObjectContext()
            ' Creating the database only when it is missing lets a first run start on an empty
            ' store.
            If Not context.DatabaseExists() Then context.CreateDatabase()
            Dim newOrder = Order.CreateOrder(0)
            newOrder.Customer = Customer.CreateCustomer(id, "Context")
            ' The reads below expect this line back as product 4, unit price 2.5, quantity 6 and
            ' discount 0.1.
            Dim newLine = Order_Detail.CreateOrder_Detail(0, 4, 2.5D, 6S, 0.1F)
            newLine.Order = newOrder
            context.AddToCustomers(newOrder.Customer)
            context.AddToOrders(newOrder)
            context.AddToOrder_Details(newLine)
            context.SaveChanges()
        End Using
        Using context As New NorthwindDataObjectContext(connectionString)
            Assert.Equal("Context", context.Customers.Single(Function(c) c.CustomerID = id).CompanyName)
        End Using
        Using context As New NorthwindDataObjectContext(New EntityConnection(connectionString))
            Dim line = context.Order_Details.Single(Function(l) l.Order.CustomerID = id)
            ' Integer ProductID and Short Quantity widen to Decimal, so one array comparison
            ' checks three columns of different types.
            Assert.Equal({4D, 2.5D, 6D}, {line.ProductID, line.UnitPrice, line.Quantity})
            Assert.Equal(0.1F, line.Discount)
            Assert.Equal(line.OrderID, context.Orders.Single(Function(o) o.CustomerID = id).OrderID)
        End Using
        ' Without any store involved, CreateOrder puts its argument into OrderID.
        Assert.Equal(42, Order.CreateOrder(42).OrderID)
    End Sub

End Class
