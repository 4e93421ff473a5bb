' Stand-in for the customer (reseller) portal's SOAP service, a billing service that cannot be had
' here: the price and purchase operations the 002 dialogs call, priced from prices.txt. A purchase
' is only recorded as an unpaid order; nothing is ever paid through it.
Imports System.Xml.Linq

Public Module Portal

    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Orders As Integer

    ' The price table lines whose first field is Name, split into fields.
    Private Function Prices(ByVal Name As String) As List(Of String())
        Return IO.File.ReadAllLines(DataFile("prices.txt")).Where(Function(L) L.StartsWith(Name & "|")).Select(Function(L) L.Split("|"c)).ToList()
    End Function

    Private Function Amount(ByVal Text As String) As Double
        Return Double.Parse(Text, Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Answers one SOAP 1.1 request (document/literal, wrapped) with the operation's response.
    Public Function Answer(ByVal Request As String) As String
        Dim Operation As XElement = XDocument.Parse(Request).Root.Element(Soap + "Body").Elements().First()
        Dim Name As String = Operation.Name.LocalName
        Dim Arg = Function(Field As String) CStr(Operation.Element(Tempuri + Field))
        Dim Kind As String = If(Name.Contains("Full") OrElse Name.Contains("InternalCredit"), "Full", If(Name.Contains("Thoroughfare"), "Thoroughfare", "PostZon"))
        Dim Commission As Double = Amount(Prices("commission")(0)(1)) / 100
        Dim Outputs As New List(Of XElement)
        Dim Out = Sub(Field As String, Value As Object) Outputs.Add(New XElement(Tempuri + Field, Value))
        Dim ErrorDescription As String = ""

        ' Only presence is tested: any non-zero reseller ID with any non-empty password passes,
        ' and no account is looked up.
        If Val(Arg("ResellerAccountID")) = 0 OrElse Arg("ResellerAccountPassword") = "" Then
            ErrorDescription = "Reseller account ID and password are required"
        ElseIf Name.StartsWith("Purchase") AndAlso Val(Arg("CustomerAccountID")) = 0 Then
            ErrorDescription = "Customer account ID is required for a purchase"
        End If
        Dim Ok As Boolean = ErrorDescription = ""

        Select Case True
            Case Name.StartsWith("GetPriceForInternal")
                Dim Customer As Double, Description As String
                If Name.EndsWith("Users") Then
                    Dim Row() As String = Prices("users").First(Function(R) R(1) = Kind)
                    Customer = Val(Arg("NoUsers")) * Amount(Row(2)) + Val(Arg("NoAreas")) * Amount(Row(3))
                    Description = Arg("NoUsers") & " " & Kind & " address user licence(s), " & Arg("NoAreas") & " postcode area(s)"
                Else
                    Customer = Val(Arg("NoOfCredits")) * Amount(Prices("credits").First(Function(R) R(1) = Kind)(2))
                    Description = Arg("NoOfCredits") & " " & Kind & " address credits"
                End If
                Out("PriceToCustomer", Customer)
                Out("PriceToReseller", Math.Round(Customer * (1 - Commission), 2))
                Out("PriceDescToCustomer", Description)
                Out("PriceDescToReseller", Description & ", less " & Commission * 100 & "% commission")
            Case Name.StartsWith("GetPriceForWeb")
                Out("PricesXML", String.Join(vbCrLf, Prices("webpack").Where(Function(R) R(1) = Kind).Select(Function(R, I) String.Format("{0}: {1} {2} address web credits for {3}", I + 1, R(2), Kind, R(3)))))
            Case Name.StartsWith("Purchase")
                Dim Payment As Double = 0, Summary As String = ""
                If Ok Then
                    If Name.StartsWith("PurchaseWeb") Then
                        Dim Packs = Prices("webpack").Where(Function(R) R(1) = Kind).ToList()
                        Dim Line As Integer = CInt(Val(Arg("LineNoFromPrices")))
                        If Line < 1 OrElse Line > Packs.Count Then
                            Ok = False
                            ErrorDescription = "LineNoFromPrices must be from 1 to " & Packs.Count
                        Else
                            Payment = Amount(Packs(Line - 1)(3))
                            Summary = Packs(Line - 1)(2) & " " & Kind & " address web credits"
                        End If
                    ElseIf Name.EndsWith("Users") Then
                        Payment = Val(Arg("NoOfUsers")) * Amount(Prices("users").First(Function(R) R(1) = Kind)(2))
                        Summary = Arg("NoOfUsers") & " " & Kind & " address user licence(s)" & If(Arg("Renewall") = "true", ", renewal", "")
                    Else
                        Payment = Val(Arg("NoOfCredits")) * Amount(Prices("credits").First(Function(R) R(1) = Kind)(2))
                        Summary = Arg("NoOfCredits") & " " & Kind & " address credits"
                    End If
                    Payment = Math.Round(Payment * (1 - Commission), 2)
                End If
                If Ok Then Summary = "Order " & Threading.Interlocked.Increment(Orders) & ": " & Summary & ", unpaid: " & Payment.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " to pay"
                If Not Name.EndsWith("Users") Then Out("SummaryDescription", Summary)
                Out("PaymentNeededToUs", Payment)
            Case Else
                ' Any other operation, such as CustomerCreate or DoCommand, gets Nothing here
                ' instead of a SOAP response, while an ASP.NET web service answers every operation
                ' it declares.
                Return Nothing
        End Select
        Out("ErrorDescription", ErrorDescription)
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap),
            New XElement(Soap + "Body", New XElement(Tempuri + (Name & "Response"), New XElement(Tempuri + (Name & "Result"), Ok), Outputs))).ToString()
    End Function

End Module
