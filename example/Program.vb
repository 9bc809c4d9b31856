Imports System.Globalization
Imports LightSwitchApplication.Implementation

''' <summary>
''' The host's part, and no more: opens a workspace, reaches its NorthwindData service through the
''' endpoint, adds a customer with one order and one order line, saves, then reads the customer back
''' through Customers_Single in a new workspace and prints it with its orders and their lines.
''' </summary>
Module Program
    Function Main(args As String()) As Integer
        If args.Length <> 5 Then
            Console.Error.WriteLine("usage: Example.exe CUSTOMER-ID COMPANY-NAME PRODUCT-ID QUANTITY UNIT-PRICE")
            Return 2
        End If
        Dim endpoint As New NorthwindDataDataService()
        Dim data = DirectCast(endpoint.OpenDataService(Application.Current.CreateDataWorkspace()), LightSwitchApplication.NorthwindData)
        Dim customer = data.Customers.AddNew()
        customer.CustomerID = args(0)
        customer.CompanyName = args(1)
        Dim order = data.Orders.AddNew()
        order.Customer = customer
        order.OrderDate = Date.Now
        Dim line = data.Order_Details.AddNew()
        line.Order = order
        line.ProductID = Integer.Parse(args(2), CultureInfo.InvariantCulture)
        line.Quantity = Short.Parse(args(3), CultureInfo.InvariantCulture)
        line.UnitPrice = Decimal.Parse(args(4), CultureInfo.InvariantCulture)
        data.SaveChanges()

        Dim stored = DirectCast(endpoint.OpenDataService(Application.Current.CreateDataWorkspace()), LightSwitchApplication.NorthwindData).Customers_Single(args(0))
        Console.WriteLine("Customer {0}: {1}", stored.CustomerID, stored.CompanyName)
        For Each storedOrder In stored.Orders
            Console.WriteLine("  Order {0} of {1:yyyy-MM-dd}", storedOrder.OrderID, storedOrder.OrderDate)
            For Each storedLine In storedOrder.Order_Details
                Console.WriteLine("    Product {0}: {1} x {2}", storedLine.ProductID, storedLine.Quantity, storedLine.UnitPrice.ToString("0.00", CultureInfo.InvariantCulture))
            Next
        Next
        Return 0
    End Function
End Module
