' Quotes the price of a number of internal full-address credits for both customer and reseller
' through the customer portal web service. The single button reads the credit count, calls the
' service with the reseller credentials held in this form's public fields, and shows both prices,
' each followed by its returned HTML text.
Imports WebServiceExample.CustomerPortal

Public Class frmGetPricesInternalCREDITS

    ''' <summary>
    ''' Set these before clicking, because the empty defaults are otherwise sent as the credentials.
    ''' </summary>
    Public ResellerAccountID As Long = 0
    Public ResellerAccountPassword As String = ""

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim SC As New WebServiceCustomerPortal

        Dim Response As String = ""
        Dim isok As Boolean

        Dim NumberOfCredits As Long
        Dim Notes As String = ""
        Dim PriceForCustomer As Double = 0 'Format is "100.50" because it's US code
        Dim PriceForReseller As Double = 0 'Format is "100.50" because it's US code
        Dim ResultReturnHTMLForCustomer As String = ""
        Dim ResultReturnHTMLForReseller As String = ""

        ' Implicit string-to-Long conversion, so non-numeric text throws before any request is
        ' made.
        NumberOfCredits = InpNumberOfCredits.Text


        isok = SC.GetPriceForInternalFullAddressCreditPacks(Notes, _
                                                  NumberOfCredits, _
                                                  PriceForCustomer, _
                                                  PriceForReseller, _
                                                  ResultReturnHTMLForCustomer, _
                                                  ResultReturnHTMLForReseller, _
                                                   ResellerAccountID, _
                                                   ResellerAccountPassword, _
                                                  Response)
        If isok = False Then
            MsgBox("Error returned:" & Response)
        Else
            ' Customer block first, then a blank line, then the reseller block, with each price
            ' formatted like "1,234.50".
            InpResult.Text = "Price to customer:" & Format(PriceForCustomer, "#,##0.00") _
                                & vbCrLf & ResultReturnHTMLForCustomer _
                                & vbCrLf & vbCrLf & "Price to reseller:" & Format(PriceForReseller, "#,##0.00") _
                                & vbCrLf & ResultReturnHTMLForReseller
        End If
    End Sub

End Class
