Imports System.Globalization
Imports LightSwitchApplication

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opens workspaces as the host does and adds rows of a test's own, with keys no other test uses: the
''' store lives as long as the test process, so a counter is enough.</summary>
Module Store
    Private lastId As Integer

    Function NewCustomerID() As String
        Return "T" & Threading.Interlocked.Increment(lastId).ToString(CultureInfo.InvariantCulture)
    End Function

    Function OpenData() As LightSwitchApplication.NorthwindData
        Return Application.Current.CreateDataWorkspace().NorthwindData
    End Function

    ''' <summary>Saves a customer with one order of two lines (products 1 and 2) and returns the order's key.</summary>
    Function AddCustomerWithOrder(customerID As String) As Integer
        Dim data = OpenData()
        Dim customer = data.Customers.AddNew()
        customer.CustomerID = customerID
        customer.CompanyName = "Company " & customerID
        Dim order = data.Orders.AddNew()
        order.Customer = customer
        For product = 1 To 2
            Dim line = data.Order_Details.AddNew()
            line.Order = order
            line.ProductID = product
            line.Quantity = CShort(product * 10)
            line.UnitPrice = product + 0.5D
        Next
        data.SaveChanges()
        Return order.OrderID
    End Function
End Module
