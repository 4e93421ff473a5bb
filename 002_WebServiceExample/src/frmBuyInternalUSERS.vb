' Buys internal users of three kinds for one customer through the customer portal web service,
' with one button for each kind. Each handler reads the user count and the renewal check box, and
' sends them with the customer and reseller fields. It then shows either the service's error text
' or the formatted payment. The caller sets the public fields before any button is used; at their
' defaults of 0 and empty they are sent unchanged.
Imports System
Imports System.Web.Services.Protocols
Public Class frmBuyInternalUSERS
    Public ResellerAccountID As Int64 = 0
    Public ResellerAccountPassword As String = ""
    Public CustomerAccountID As Int64 = 0


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shown on every click before the purchase is sent; its text says the charge depends on
        ' the area list in the customer record.
        MsgBox("For your Information:You must set the area list in the customer record before calling this, as it will then charge for the correct number of areas")
        Dim WebService As New WebServiceExample.CustomerPortal.WebServiceCustomerPortal
        Dim ErrorDescription As String = ""
        Dim NumberOfUsers As Int64
        Dim DescriptionToCustomer As String
        Dim PaymentToCustomerPortal As Double = 0
        ' Implicit text-to-Int64 conversion; non-numeric text throws here and no purchase is sent.
        NumberOfUsers = Me.InpNumberOfUsers.Text

        DescriptionToCustomer = ""
        If WebService.PurchaseInternalFullUsers(DescriptionToCustomer, NumberOfUsers, Me.InpRenewal.Checked, PaymentToCustomerPortal, Me.CustomerAccountID, Me.ResellerAccountID, Me.ResellerAccountPassword, ErrorDescription) = False Then
            MsgBox("Error returned:" & ErrorDescription)
        Else
            ' Only the payment is displayed; none of the three handlers shows
            ' DescriptionToCustomer.
            InpResult.Text = ("Payment to us:" & Format(PaymentToCustomerPortal, "#,##0.00") & vbCrLf)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim WebService As New WebServiceExample.CustomerPortal.WebServiceCustomerPortal
        Dim ErrorDescription As String = ""
        Dim NumberOfUsers As Int64
        Dim DescriptionToCustomer As String = ""
        Dim PaymentToCustomerPortal As Double = 0

        NumberOfUsers = Me.InpNumberOfUsers.Text
        ' Same flow as Button1 without the area notice; only the service method differs.
        If WebService.PurchaseInternalThoroughfareUsers(DescriptionToCustomer, NumberOfUsers, Me.InpRenewal.Checked, PaymentToCustomerPortal, Me.CustomerAccountID, Me.ResellerAccountID, Me.ResellerAccountPassword, ErrorDescription) = False Then
            MsgBox("Error returned:" & ErrorDescription)
        Else
            InpResult.Text = ("Payment to us:" & Format(PaymentToCustomerPortal, "#,##0.00") & vbCrLf)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim WebService As New WebServiceExample.CustomerPortal.WebServiceCustomerPortal
        Dim ErrorDescription As String = ""
        Dim NumberOfUsers As Int64
        Dim DescriptionToCustomer As String = ""
        Dim PaymentToCustomerPortal As Double = 0

        NumberOfUsers = Me.InpNumberOfUsers.Text
        ' Third variant, identical apart from the service method called.
        If WebService.PurchaseInternalPostZonUsers(DescriptionToCustomer, NumberOfUsers, Me.InpRenewal.Checked, PaymentToCustomerPortal, Me.CustomerAccountID, Me.ResellerAccountID, Me.ResellerAccountPassword, ErrorDescription) = False Then
            MsgBox("Error returned:" & ErrorDescription)
        Else
            InpResult.Text = ("Payment to us:" & Format(PaymentToCustomerPortal, "#,##0.00") & vbCrLf)

        End If
    End Sub

    Private Sub frmBuyInternalUSERS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
