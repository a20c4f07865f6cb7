' Stand-in for the cash-flow web service, which can't be reached here. It listens on 127.0.0.1
' only and answers the client's ten SOAP 1.1 operations (document/literal, wrapped), computing
' each answer from the companies in Data.xml beside it.
Imports System.Net

''' <summary>
''' Each request is handled in a thread-pool callback that re-arms the listener before doing any
''' work, so requests can overlap, and a closed listener ends the loop. The first element of the
''' SOAP body names the operation, and Answer builds the result from company data loaded once at
''' construction. Any exception becomes a 500 fault that carries its message.
''' </summary>
Public Class WelmeviaTazrimStandIn

    Private Shared ReadOnly ServiceNs As XNamespace = "http://api.quadaza.co.il"
    Private Shared ReadOnly SoapNs As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Private ReadOnly companies As XElement = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data.xml"))
    Private ReadOnly listener As New HttpListener

    Public Sub New(port As Integer)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Start()
        listener.Start()
        listener.BeginGetContext(AddressOf OnRequest, Nothing)
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub OnRequest(result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(result)
        Catch ex As ObjectDisposedException
            Return
        End Try
        listener.BeginGetContext(AddressOf OnRequest, Nothing)

        Dim body As XElement
        Try
            Dim operation = XDocument.Load(context.Request.InputStream).Root.Element(SoapNs + "Body").Elements().First()
            Dim name = operation.Name.LocalName
            body = New XElement(ServiceNs + (name & "Response"), New XElement(ServiceNs + (name & "Result"), Answer(name, operation)))
        Catch ex As Exception
            context.Response.StatusCode = 500
            body = New XElement(SoapNs + "Fault",
                                New XElement("faultcode", "soap:Client"),
                                New XElement("faultstring", ex.Message))
        End Try
        context.Response.ContentType = "text/xml; charset=utf-8"
        Dim envelope As New XElement(SoapNs + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", SoapNs), New XElement(SoapNs + "Body", body))
        Using writer As New IO.StreamWriter(context.Response.OutputStream, New Text.UTF8Encoding(False))
            envelope.Save(writer, SaveOptions.DisableFormatting)
        End Using
    End Sub

    ' The greeting is made from the name sent; every other operation returns the records of the
    ' company that owns the token, filtered on the one element that the operation may send.
    Private Function Answer(name As String, operation As XElement) As Object
        If name = "SayHelloWelmeviaTazrim" Then
            Return "Hello, " & CStr(operation.Element(ServiceNs + "name")) & "!"
        End If

        Dim token = CStr(operation.Element(ServiceNs + "token"))
        Dim company = companies.Elements("Company").FirstOrDefault(Function(c) token <> "" AndAlso c.@token = token)
        If company Is Nothing Then
            Throw New ArgumentException("Unknown token.")
        End If

        Dim section As String, filter As String = Nothing
        Select Case name
            Case "WelmeviaCustomerDocuments", "WelmeviaCustomerDocumentsByType"
                section = "CustomerDocuments" : filter = "documentType"
            Case "WelmeviaBankOpenJournals", "WelmeviaBankOpenJournals2"
                section = "BankOpenJournals" : filter = "BankAccountId"
            Case "WelmeviaCheckOpenJournals"
                section = "CheckOpenJournals" : filter = "CheckAccountId"
            Case "WelmeviaSuppliersOpenJournals", "WelmeviaCustomersOpenJournals", "WelmeviaCashBoxReport", "WelmeviaDepositCashBoxReport"
                section = name.Substring("Welmevia".Length)
            Case Else
                Throw New ArgumentException("Unknown operation " & name & ".")
        End Select

        Dim sent = If(filter Is Nothing, Nothing, operation.Element(ServiceNs + filter))
        Dim records = company.Element(section).Elements()
        If sent IsNot Nothing Then
            records = records.Where(Function(r) CStr(r.Attribute(filter)) = sent.Value)
        End If
        Return New XElement(section, records)
    End Function

End Class
