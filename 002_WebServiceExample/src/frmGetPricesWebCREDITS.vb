' Requests the lists of web credit packs on sale for three address products from the customer
' portal web service and shows them in InpResult. Each button creates its own
' WebServiceCustomerPortal proxy. It sends an input string with the reseller credentials taken
' from the form's public fields, and receives the list back as one string. The Boolean result
' picks the path: False shows ErrorString in a message box, and True shows the list followed by
' fixed purchasing guidance. The handlers share nothing but the credentials.
Imports WebServiceExample.CustomerPortal

Public Class frmGetPricesWebCREDITS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These must be assigned by whoever opens the form before any click, because every handler
    ''' sends them unchanged.
    ''' </summary>
    Public ResellerAccountID As Long = 0
    Public ResellerAccountPassword As String = ""

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ErrorString As String = ""
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'NOTE: Web prices are in CREDITS... check with Administrator your CREDIT value!
        'From Price list
        Dim UserdefinedInputToDetermineFullAddress As String = ""
        'Out response from GetPriceForWebFullAddressCreditPacks() WS call
        Dim ListOfCreditPacksOnSaleOut As String = ""
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If ws.GetPriceForWebFullAddressCreditPacks(UserdefinedInputToDetermineFullAddress, ListOfCreditPacksOnSaleOut, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            ' The appended note numbers lines from the top of the returned list, so
            ' LineNoFromPrices=1 is its first line. It also states that the listed prices exclude
            ' VAT and that reseller commission is taken off only when a purchase is made.
            InpResult.Text = ListOfCreditPacksOnSaleOut & vbCrLf & vbCrLf & "When purchasing, set LineNoFromPrices=1 for top line, second line is LineNoFromPrices=2, etc..." & vbCrLf & "Prices are +VAT, less Reseller commission is applied at point of sale"
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim ErrorString As String = ""
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'NOTE: Web prices are in CREDITS... check with Administrator your CREDIT value!
        'From Price list
        Dim UserdefinedInputToDetermineThoroughfareAddress As String = ""
        'Out response from GetPriceForWebThoroughfareAddressCreditPacks() WS call
        Dim ListOfCreditPacksOnSaleOut As String = ""
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If ws.GetPriceForWebThoroughfareAddressCreditPacks(UserdefinedInputToDetermineThoroughfareAddress, ListOfCreditPacksOnSaleOut, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            InpResult.Text = ListOfCreditPacksOnSaleOut & vbCrLf & vbCrLf & "When purchasing, set LineNoFromPrices=1 for top line, second line is LineNoFromPrices=2, etc..." & vbCrLf & "Prices are +VAT, less Reseller commission is applied at point of sale"
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ErrorString As String = ""
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'NOTE: Web prices are in CREDITS... check with Administrator your CREDIT value!
        'From Price list
        Dim UserdefinedInputToDeterminePostZonAddress As String = ""
        'Out response from GetPriceForWebPostZonAddressCreditPacks() WS call
        Dim ListOfCreditPacksOnSaleOut As String = ""
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If ws.GetPriceForWebPostZonAddressCreditPacks(UserdefinedInputToDeterminePostZonAddress, ListOfCreditPacksOnSaleOut, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            ' The guidance text is repeated word for word in each handler, so changing it means
            ' editing all three.
            InpResult.Text = ListOfCreditPacksOnSaleOut & vbCrLf & vbCrLf & "When purchasing, set LineNoFromPrices=1 for top line, second line is LineNoFromPrices=2, etc..." & vbCrLf & "Prices are +VAT, less Reseller commission is applied at point of sale"
        End If
    End Sub
End Class
