' Calls the cash-flow service as a program would: the address comes from App.config, the token
' from the command line.
Module Program

    Sub Main(args As String())
        ' With no command-line argument, this indexing throws before any call is made.
        Dim token = args(0)
        Dim service As New WelmeviaTazrimService()
        Console.WriteLine(service.SayHelloWelmeviaTazrim("example"))
        Console.WriteLine("Customer documents: " & service.WelmeviaCustomerDocuments(token).OuterXml)
        ' Going by the tests, True makes the client send the type, here 1; with False the number
        ' is left out and every document comes back.
        Console.WriteLine("Customer documents of type 1: " & service.WelmeviaCustomerDocumentsByType(token, 1, True).OuterXml)
        Console.WriteLine("Suppliers' open journals: " & service.WelmeviaSuppliersOpenJournals(token).OuterXml)
        Console.WriteLine("Customers' open journals: " & service.WelmeviaCustomersOpenJournals(token).OuterXml)
        ' Account 0 is not sent because the flag is False, so all bank journals are listed, as the
        ' tests show.
        Console.WriteLine("Bank open journals: " & service.WelmeviaBankOpenJournals(token, 0, False).OuterXml)
        Console.WriteLine("Bank open journals (2): " & service.WelmeviaBankOpenJournals2(token, 0, False).OuterXml)
        Console.WriteLine("Check open journals: " & service.WelmeviaCheckOpenJournals(token, 0, False).OuterXml)
        Console.WriteLine("Cash-box report: " & service.WelmeviaCashBoxReport(token).OuterXml)
        Console.WriteLine("Deposit cash-box report: " & service.WelmeviaDepositCashBoxReport(token).OuterXml)
    End Sub

End Module
