Imports LightSwitchApplication
Imports LightSwitchApplication.Implementation

Public Class DataServiceTests

    <Fact>
    Public Sub TheEndpointHandsOnTheServiceOfTheWorkspace()
        Dim workspace = Application.Current.CreateDataWorkspace()
        ' OpenDataService is expected to hand back the workspace's own NorthwindData object rather
        ' than a new service.
        Dim service = New NorthwindDataDataService().OpenDataService(workspace)
        Assert.IsType(Of NorthwindDataService)(service)
        Assert.Same(workspace.NorthwindData, service)
        Assert.Same(workspace, service.Details.DataWorkspace)
        ' A query for a key no row has yields an empty result rather than throwing.
        Assert.Empty(workspace.NorthwindData.Customers.Where(Function(c) c.CustomerID = "no such customer"))
    End Sub

    ''' <summary>A host serves several clients at once: in a fresh application on an empty store, workspaces opened
    ''' together all read.</summary>
    <Fact>
    Public Sub WorkspacesOpenedTogetherAtTheStartAllRead()
        ' A new AppDomain has its own shared state, so the application starts fresh there while
        ' using this domain's setup.
        Dim fresh = AppDomain.CreateDomain("fresh start", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' The callback is Shared, so no instance of this test class has to cross into the
            ' other domain.
            fresh.DoCallBack(AddressOf ReadFromEightThreads)
        Finally
            AppDomain.Unload(fresh)
        End Try
    End Sub

    Private Shared Sub ReadFromEightThreads()
        ' Each task waits at the barrier until all eight arrive, so their first workspace openings
        ' overlap.
        Dim start As New Threading.Barrier(8)
        Dim reads = Enumerable.Range(0, 8).Select(Function(i) Threading.Tasks.Task.Factory.StartNew(
            Sub()
                start.SignalAndWait()
                OpenData().Customers.Count()
            End Sub, Threading.Tasks.TaskCreationOptions.LongRunning)).ToArray()
        ' WaitAll rethrows any task's failure, which fails the callback and so the test.
        Threading.Tasks.Task.WaitAll(reads)
    End Sub

    <Fact>
    Public Sub TheSetsReturnTheStoredRowsAsEntities()
        Dim id = NewCustomerID()
        Dim orderID = AddCustomerWithOrder(id)
        Dim data = OpenData()
        Dim customer = data.Customers.Single(Function(c) c.CustomerID = id)
        Assert.Equal("Company " & id, customer.CompanyName)
        ' Assert.Same expects one object per row within a workspace, so the order's Customer is
        ' the instance the Customers query returned.
        Assert.Same(customer, data.Orders.Single(Function(o) o.OrderID = orderID).Customer)
        ' Sorting makes the check independent of row order; products 1 and 2 are the two lines
        ' AddCustomerWithOrder saves.
        Assert.Equal({1, 2}, data.Order_Details.Where(Function(l) l.OrderID = orderID).Select(Function(l) l.ProductID).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Public Sub KeyLookupsFindTheEntityOfTheirKey()
        Dim id = NewCustomerID()
        Dim orderID = AddCustomerWithOrder(id)
        Dim data = OpenData()
        Assert.Equal(id, data.Customers_Single(id).CustomerID)
        Assert.Same(data.Customers_Single(id), data.Customers_SingleOrDefault(id))
        Assert.Equal(orderID, data.Orders_Single(orderID).OrderID)
        Assert.Same(data.Orders_Single(orderID), data.Orders_SingleOrDefault(orderID))
        ' Quantity 20 comes from product 2 times 10 in AddCustomerWithOrder.
        Assert.Equal(20S, data.Order_Details_Single(orderID, 2).Quantity)
        Assert.Same(data.Order_Details_Single(orderID, 2), data.Order_Details_SingleOrDefault(orderID, 2))
    End Sub

    <Fact>
    Public Sub SingleThrowsWhereSingleOrDefaultGivesNothing()
        Dim data = OpenData()
        Assert.Null(data.Customers_SingleOrDefault("no such customer"))
        Assert.Throws(Of InvalidOperationException)(Function() data.Customers_Single("no such customer"))
        Assert.Null(data.Orders_SingleOrDefault(Nothing))
    End Sub

    <Fact>
    Public Sub OrderLinesAreFoundByBothPartsOfTheirKey()
        Dim orderID = AddCustomerWithOrder(NewCustomerID())
        Dim data = OpenData()
        Assert.Equal(10S, data.Order_Details_Single(orderID, 1).Quantity)
        Assert.Null(data.Order_Details_SingleOrDefault(orderID, 3))
        ' Store-given order keys are positive, so the negated key matches no order even though
        ' product 1 exists.
        Assert.Null(data.Order_Details_SingleOrDefault(-orderID, 1))
    End Sub

    <Fact>
    Public Sub DeletedEntitiesAreGoneAfterTheSave()
        Dim id = NewCustomerID()
        Dim orderID = AddCustomerWithOrder(id)
        Dim data = OpenData()
        data.Order_Details_Single(orderID, 1).Delete()
        ' Each OpenData call below opens a new workspace, so these checks read the store rather
        ' than this workspace's tracked entities.
        data.SaveChanges()
        Assert.Null(OpenData().Order_Details_SingleOrDefault(orderID, 1))
        Assert.NotNull(OpenData().Order_Details_SingleOrDefault(orderID, 2))
        ' The remaining line, its order and the customer are deleted together and written in a
        ' single save.
        data.Order_Details_Single(orderID, 2).Delete()
        data.Orders_Single(orderID).Delete()
        data.Customers_Single(id).Delete()
        data.SaveChanges()
        Assert.Null(OpenData().Orders_SingleOrDefault(orderID))
        Assert.Null(OpenData().Customers_SingleOrDefault(id))
    End Sub

    <Fact>
    Public Sub ASaveTheStoreRefusesFailsAndStoresNothingOfIt()
        Dim id = NewCustomerID()
        Dim data = OpenData()
        Dim valid = data.Customers.AddNew()
        valid.CustomerID = id
        valid.CompanyName = "Valid"
        ' This second customer has a key but no company name, and the test expects the store to
        ' refuse the save.
        data.Customers.AddNew().CustomerID = NewCustomerID()
        Assert.ThrowsAny(Of Exception)(Sub() data.SaveChanges())
        ' The valid customer is absent too, so the refused save stored none of its rows.
        Assert.Null(OpenData().Customers_SingleOrDefault(id))
    End Sub

    <Fact>
    Public Sub ACustomerWithAStoredKeyIsRefused()
        Dim id = NewCustomerID()
        AddCustomerWithOrder(id)
        Dim data = OpenData()
        Dim other = data.Customers.AddNew()
        other.CustomerID = id
        other.CompanyName = "Other"
        Assert.ThrowsAny(Of Exception)(Sub() data.SaveChanges())
        ' The stored row still has its original name, so the failed save changed nothing.
        Assert.Equal("Company " & id, OpenData().Customers_Single(id).CompanyName)
    End Sub

End Class
