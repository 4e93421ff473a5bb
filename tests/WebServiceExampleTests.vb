Imports WebServiceExample

Public Class WebServiceExampleTests

    Public Sub New()
        ' The proxy's URL setting, as the program's .exe.config sets it, points at the stand-in portal.
        Dim Settings = GetType(CustomerPortal.WebServiceCustomerPortal).Assembly.GetType("WebServiceExample.CustomerPortal.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ' The setting is written by name through the ApplicationSettingsBase indexer, which
        ' affects only this process, not the .exe.config.
        CType(Settings, Configuration.ApplicationSettingsBase)("WebServiceExample_WebServiceCustomerPortal_WebServiceCustomerPortal") = ServerURL() & "/WebServiceCustomerPortal.asmx"
    End Sub

    Private Sub Click(ByVal Form As Object, ByVal Handler As String)
        ' Handlers receive Nothing as the sender, so they must not depend on it.
        Form.GetType().GetMethod(Handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Sub ConvertListsEachPremiseAndShowsItsFields()
        Dim Main As New Form1
        Main.Show()
        Click(Main, "Button1_Click")
        Assert.Equal(3, Main.ListView1.Items.Count)
        ' Items(2) is the third premise, the Acme Ltd one whose fields are checked below.
        Main.ListView1.Items(2).Selected = True
        Click(Main, "ListView1_DoubleClick")
        Assert.Contains("Company:Acme Ltd" & vbCrLf & "Line1:5 Victoria Road" & vbCrLf & "Line2:The East Side" & vbCrLf, Main.TxtAddress.Text)
        Assert.Contains("PostCode:PE13 2RN" & vbCrLf & "Country:England" & vbCrLf & "DeliveryPointSuffix:1A" & vbCrLf & "Organisation:Wisbech Town Council" & vbCrLf & "MailSort code:51252", Main.TxtAddress.Text)
        ' Input that starts with "}" has no opening field, so converting it lists nothing and the
        ' three earlier items are gone.
        Main.InpData.Text = "}no opening field"
        Click(Main, "Button1_Click")
        Assert.Equal(0, Main.ListView1.Items.Count)
        Main.Close()
    End Sub

    <Fact>
    Sub InternalUserQuoteComesFromThePriceTable()
        Dim Dialog As New frmGetPricesInternalUSERS With {.ResellerAccountID = 7, .ResellerAccountPassword = "secret"}
        Dialog.InpNumberOfUsers.Text = "2"
        Dialog.InpNumberOfAreas.Text = "1"
        Click(Dialog, "Button1_Click")
        ' 2 users and 1 area quote 270.00 to the customer and 216.00 to the reseller, which is 80%
        ' of the customer price.
        Assert.StartsWith("Price to customer:270.00", Dialog.InpResult.Text)
        Assert.Contains("Price to reseller:216.00", Dialog.InpResult.Text)
    End Sub

    <Fact>
    Sub WebCreditPurchaseIsLeftUnpaid()
        Dim Dialog As New frmBuyWebCREDITS With {.ResellerAccountID = 7, .ResellerAccountPassword = "secret", .CustomerAccountID = 99}
        Dialog.InpLineNoFromPrices.Text = "2"
        Click(Dialog, "Button1_Click")
        Assert.StartsWith("Payment to us:160.00", Dialog.InpResult.Text)
        Assert.Contains("5000 Full address web credits, unpaid", Dialog.InpResult.Text)
    End Sub

    <Fact>
    Sub InternalCreditPurchaseIsPricedAsFullAddressCredits()
        Dim Dialog As New frmBuyInternalCredits With {.ResellerAccountID = 7, .ResellerAccountPassword = "secret", .CustomerAccountID = 99}
        Dialog.InpNumberOfCredits.Text = "1000"
        Click(Dialog, "Button1_Click")
        ' 1000 credits are charged 40.00 and are shown as full-address credits still to be paid.
        Assert.StartsWith("Payment to us:40.00", Dialog.InpResult.Text)
        Assert.Contains("1000 Full address credits, unpaid: 40.00 to pay", Dialog.InpResult.Text)
    End Sub

    <Fact>
    Sub RefusedRequestShowsThePortalsError()
        Dim Dialog As New frmGetPricesWebCREDITS
        ' No reseller ID or password is set, so the portal's refusal reaches the user as a message
        ' box, whose text CloseBoxesDuring returns.
        Dim Boxes = CloseBoxesDuring(Sub() Click(Dialog, "Button1_Click"))
        Assert.Equal({"Error returned:Reseller account ID and password are required"}, Boxes)
    End Sub

End Class
