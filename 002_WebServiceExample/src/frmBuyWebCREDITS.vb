' Buys credit packs for one customer through the customer portal web service, charging the
' reseller account held in this form's public fields. Each of the three buttons runs the same
' steps: create a new service client, read a price line number from InpLineNoFromPrices, call one
' purchase method, then show either the error text or the price and returned HTML. The buttons
' differ only in which purchase method they call. The caller must set the account fields before
' any button is clicked.
Imports WebServiceExample.CustomerPortal

Public Class frmBuyWebCREDITS

    ''' <summary>
    ''' The reseller ID and password are sent with every purchase call. Their defaults (0 and an
    ''' empty string) are sent unchanged if the caller never sets them.
    ''' </summary>
    Public ResellerAccountID As Long = 0
    Public ResellerAccountPassword As String = ""
    ''' <summary>
    ''' With no initializer this starts at 0, so the caller must assign the customer before buying.
    ''' </summary>
    Public CustomerAccountID As Long

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button1.Click

        ' A new client is created on each click, so no connection state is kept between purchases.
        Dim SC As New WebServiceCustomerPortal

        Dim Response As String = ""
        Dim isok As Boolean

        Dim LineNoFromPrices As Long
        Dim Notes As String
        Dim ResultReturnHTML As String = ""
        Dim TotalResellerPrice As Double


        Notes = ""
        TotalResellerPrice = 0 'Format is "100.50" because it's US code

        ' The text is converted to Long implicitly. Text that is not a number throws here, before
        ' the service is called.
        LineNoFromPrices = InpLineNoFromPrices.Text
        isok = SC.PurchaseWebFullCreditPacks(Notes, LineNoFromPrices, ResultReturnHTML, TotalResellerPrice, _
                                                 CustomerAccountID, _
                                                 ResellerAccountID, _
                                                 ResellerAccountPassword, _
                                                 Response)
        ' On failure only Response is shown, and InpResult keeps whatever it held before.
        If isok = False Then
            MsgBox("Error returned:" & Response)
        Else
            ' The format adds grouping and two decimals, so a price of 1234.5 shows as "1,234.50"
            ' under a culture that uses a comma for grouping and a dot for decimals.
            InpResult.Text = "Payment to us:" & Format(TotalResellerPrice, "#,##0.00") & vbCrLf & ResultReturnHTML
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button2.Click
        Dim SC As New WebServiceCustomerPortal

        Dim Response As String = ""
        Dim isok As Boolean

        Dim LineNoFromPrices As Long
        Dim Notes As String
        Dim ResultReturnHTML As String = ""
        Dim TotalResellerPrice As Double

        Notes = ""
        TotalResellerPrice = 0 'Format is "100.50" because it's US code

        LineNoFromPrices = InpLineNoFromPrices.Text
        ' This follows Button1's flow but buys thoroughfare credit packs instead of full credit
        ' packs.
        isok = SC.PurchaseWebThoroughfareCreditPacks(Notes, LineNoFromPrices, ResultReturnHTML, TotalResellerPrice, _
                                                 CustomerAccountID, _
                                                 ResellerAccountID, _
                                                 ResellerAccountPassword, _
                                                 Response)
        If isok = False Then
            MsgBox("Error returned:" & Response)
        Else
            InpResult.Text = "Payment to us:" & Format(TotalResellerPrice, "#,##0.00") & vbCrLf & ResultReturnHTML
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles Button3.Click

        Dim SC As New WebServiceCustomerPortal

        Dim Response As String = ""
        Dim isok As Boolean

        Dim LineNoFromPrices As Long
        Dim Notes As String
        Dim ResultReturnHTML As String = ""
        Dim TotalResellerPrice As Double


        Notes = ""
        TotalResellerPrice = 0 'Format is "100.50" because it's US code

        LineNoFromPrices = InpLineNoFromPrices.Text
        ' This follows the same flow again, buying PostZon credit packs.
        isok = SC.PurchaseWebPostZonCreditPacks(Notes, LineNoFromPrices, ResultReturnHTML, TotalResellerPrice, _
                                                 CustomerAccountID, _
                                                 ResellerAccountID, _
                                                 ResellerAccountPassword, _
                                                 Response)
        If isok = False Then
            MsgBox("Error returned:" & Response)
        Else
            InpResult.Text = "Payment to us:" & Format(TotalResellerPrice, "#,##0.00") & vbCrLf & ResultReturnHTML
        End If
    End Sub

End Class
