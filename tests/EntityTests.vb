Imports LightSwitchApplication

Public Class EntityTests

    <Fact>
    Public Sub AddedEntitiesAreStoredWithTheirValuesAndReferences()
        Dim id = NewCustomerID()
        Dim data = OpenData()
        Dim customer = data.Customers.AddNew()
        customer.CustomerID = id
        customer.CompanyName = "Added"
        customer.City = "Berlin"
        Dim order = data.Orders.AddNew()
        order.Customer = customer
        order.ShipCity = "Bonn"
        order.Freight = 12.5D
        ' The time of day set here is expected back as the bare date when the order is read from
        ' the store.
        order.OrderDate = #3/4/2024 3:16:17 PM#
        Dim line = data.Order_Details.AddNew()
        line.Order = order
        line.ProductID = 7
        line.Quantity = 3
        line.UnitPrice = 9.99D
        line.Discount = 0.25F
        data.SaveChanges()
        ' OrderID was never set; the save fills it with a store-given positive key.
        Assert.True(order.OrderID > 0)
        ' A fresh workspace reads the rows from the store, not from the entities tracked by data.
        Dim stored = OpenData().Orders_Single(order.OrderID)
        Assert.Equal({"Bonn", id, "Berlin"}, {stored.ShipCity, stored.Customer.CustomerID, stored.Customer.City})
        Assert.Equal(12.5D, stored.Freight.Value)
        Assert.Equal(#3/4/2024#, stored.OrderDate.Value)
        Dim storedLine = stored.Order_Details.Single()
        ' Discount is converted to Decimal for the shared array; 0.25 is exactly representable as
        ' a Single, so the conversion gives exactly 0.25.
        Assert.Equal({7D, 3D, 9.99D, 0.25D}, {storedLine.ProductID, storedLine.Quantity, storedLine.UnitPrice, CDec(storedLine.Discount)})
    End Sub

    <Fact>
    Public Sub OrderDatesKeepTheDateAndDropTheTimeOfDay()
        Dim order = OpenData().Orders.AddNew()
        ' The time is dropped even before saving: 11:59:59 PM on 5 March reads back as midnight of
        ' 5 March, not rounded into 6 March.
        order.RequiredDate = #3/5/2024 11:59:59 PM#
        order.ShippedDate = #3/6/2024 12:00:01 AM#
        ' Assigning Nothing to the nullable date leaves it null rather than a default date.
        order.OrderDate = Nothing
        Assert.Equal(#3/5/2024#, order.RequiredDate.Value)
        Assert.Equal(#3/6/2024#, order.ShippedDate.Value)
        Assert.Null(order.OrderDate)
    End Sub

    <Fact>
    Public Sub OrderIDIsReadOnlyAndGivenByTheStore()
        Dim data = OpenData()
        Dim first = data.Orders.AddNew()
        Dim second = data.Orders.AddNew()
        Assert.True(first.Details.Properties.OrderID.IsReadOnly)
        ' Writing through the property details is rejected with InvalidOperationException,
        ' matching IsReadOnly above.
        Assert.Throws(Of InvalidOperationException)(Sub() first.Details.Properties.OrderID.Value = 5)
        Assert.False(first.Details.Properties.ShipName.IsReadOnly)
        data.SaveChanges()
        ' Two unsaved orders saved together get distinct positive keys.
        Assert.True(first.OrderID > 0 AndAlso second.OrderID > 0 AndAlso first.OrderID <> second.OrderID)
    End Sub

    <Fact>
    Public Sub EditsAreStoredAndAChangeOfTheStoredObjectRaisesPropertyChanged()
        Dim id = NewCustomerID()
        Dim orderID = AddCustomerWithOrder(id)
        Dim data = OpenData()
        Dim customer = data.Customers_Single(id)
        Dim changed As New List(Of String)
        ' The handler records each raised property name, in order.
        AddHandler customer.PropertyChanged, Sub(sender, e) changed.Add(e.PropertyName)
        customer.ContactName = "Maria"
        data.Order_Details_Single(orderID, 1).Quantity = 99
        data.SaveChanges()
        ' Only ContactName appears: neither the order line's change nor the save raised
        ' PropertyChanged on the customer.
        Assert.Equal({"ContactName"}, changed)
        Assert.Equal("Maria", OpenData().Customers_Single(id).ContactName)
        Assert.Equal(99S, OpenData().Order_Details_Single(orderID, 1).Quantity)
    End Sub

    <Fact>
    Public Sub AForeignKeyChangeRefreshesTheReferenceItStandsFor()
        Dim firstOrder = AddCustomerWithOrder(NewCustomerID())
        Dim secondOrder = AddCustomerWithOrder(NewCustomerID())
        Dim data = OpenData()
        Dim line = data.Order_Details.AddNew()
        ' Setting only the foreign key is expected to make the Order reference point at the order
        ' with that key.
        line.OrderID = firstOrder
        Assert.Equal(firstOrder, line.Order.OrderID)
        Dim changed As New List(Of String)
        AddHandler line.PropertyChanged, Sub(sender, e) changed.Add(e.PropertyName)
        line.OrderID = secondOrder
        Assert.Equal(secondOrder, line.Order.OrderID)
        ' The key's notification comes first, then the reference's.
        Assert.Equal({"OrderID", "Order"}, changed)
    End Sub

    <Fact>
    Public Sub RelationsAreFollowedBeforeAndAfterTheSave()
        Dim id = NewCustomerID()
        Dim data = OpenData()
        Dim customer = data.Customers.AddNew()
        customer.CustomerID = id
        customer.CompanyName = "Related"
        Dim order = data.Orders.AddNew()
        order.Customer = customer
        Dim line = data.Order_Details.AddNew()
        line.Order = order
        line.ProductID = 5
        Assert.Same(customer, order.Customer)
        Assert.Same(order, line.Order)
        ' Before any save, both the Orders collection and OrdersQuery already see the new order.
        Assert.Same(order, customer.Orders.Single())
        Assert.Same(order, customer.OrdersQuery.Single())
        Assert.Same(line, order.Order_Details.Single())
        Assert.Same(line, order.Order_DetailsQuery.Single())
        data.SaveChanges()
        Dim stored = OpenData().Customers_Single(id)
        ' After the save, a fresh workspace rebuilds the same links from the store, with each side
        ' giving the same instance.
        Dim storedOrder = stored.Orders.Single()
        Assert.Same(storedOrder, stored.OrdersQuery.Single())
        Assert.Same(stored, storedOrder.Customer)
        Dim storedLine = storedOrder.Order_Details.Single()
        Assert.Same(storedLine, storedOrder.Order_DetailsQuery.Single())
        Assert.Same(storedOrder, storedLine.Order)
    End Sub

    <Fact>
    Public Sub AReferenceSetToNothingClearsTheLink()
        Dim orderID = AddCustomerWithOrder(NewCustomerID())
        Dim data = OpenData()
        Dim order = data.Orders_Single(orderID)
        Dim customer = order.Customer
        ' Clearing the reference also takes the order out of the customer's Orders collection at
        ' once, before any save.
        order.Customer = Nothing
        Assert.Null(order.Customer)
        Assert.Empty(customer.Orders)
        data.SaveChanges()
        ' The cleared link is stored: the order reads back with no customer.
        Assert.Null(OpenData().Orders_Single(orderID).Customer)
    End Sub

End Class
