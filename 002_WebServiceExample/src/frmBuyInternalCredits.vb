' Buys internal credit packs for one customer through the customer portal web service, using the
' reseller credentials in the public fields. It then shows either the returned error text or the
' formatted payment and description.
Imports System
Imports System.Web.Services.Protocols
Public Class frmBuyInternalCredits
    Public ResellerAccountID As Int64 = 0
    Public ResellerAccountPassword As String = ""
    Public CustomerAccountID As Int64 = 0

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim WebService As New WebServiceExample.CustomerPortal.WebServiceCustomerPortal

        Dim ErrorDescription As String = ""
        Dim ItemNumber As String
        Dim NumberOfCredits As Int64
        Dim DescriptionToCustomer As String = ""
        Dim PaymentToCustomerPortal As Double = 0

        ' Implicit conversion of the text; non-numeric input throws here, before the service is
        ' called.
        NumberOfCredits = Me.InpNumberOfCredits.Text
        ItemNumber = ""

        'Call the website service
        If WebService.PurchaseInternalCreditPacks(ItemNumber, NumberOfCredits, DescriptionToCustomer, PaymentToCustomerPortal, Me.CustomerAccountID, Me.ResellerAccountID, Me.ResellerAccountPassword, ErrorDescription) = False Then
            MsgBox("Error returned:" & ErrorDescription)
        Else
            ' Format groups thousands and keeps two decimals, so a payment of 1234.5 shows as
            ' 1,234.50.
            InpResult.Text = "Payment to us:" & Format(PaymentToCustomerPortal, "#,##0.00") & vbCrLf & DescriptionToCustomer
        End If
    End Sub

End Class
