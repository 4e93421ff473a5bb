' Fetches internal-user prices for three address products from the customer portal web service and
' shows them in InpResult. Each button handler reads the user and area counts from
' InpNumberOfUsers and InpNumberOfAreas and passes them to the web service together with the
' reseller credentials held in the form's public fields. The call returns a Boolean and is
' expected to fill the price, text and error variables passed to it. On False the handler shows
' ErrorString in a message box; otherwise it writes both prices and their texts. The three
' handlers are identical apart from which web method they call.
Imports WebServiceExample.CustomerPortal

Public Class frmGetPricesInternalUSERS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form never assigns these itself, so the code that opens it must set them before any
    ''' button is clicked; every handler sends them unchanged with each request.
    ''' </summary>
    Public ResellerAccountID As Long = 0
    Public ResellerAccountPassword As String = ""

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Read only when the call returns False, to tell the user why the price request failed.
        Dim ErrorString As String = ""
        ' A new proxy is built on every click, so no connection or state is carried from one
        ' request to the next.
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'From Price list
        Dim FullAddress As String = ""
        Dim NoOfUsers As Long
        Dim NoOfAreas As Long
        'Out response from GetPriceForInternalFullAddressUsers() WS call
        Dim PriceToCustomer As Double = 0 ' full price from Customer Portal back office, INCLUDES reseller commission
        Dim PriceToReseller As Double = 0 ' price the reseller pays
        Dim TextForCustomerForThisPrice As String
        Dim TextForResellerForThisPrice As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        TextForCustomerForThisPrice = ""
        TextForResellerForThisPrice = ""
        ' The text is converted implicitly to Long. Blank or non-numeric input throws
        ' InvalidCastException before the service is reached. A decimal is rounded half-to-even,
        ' so "2.5" becomes 2 and "3.5" becomes 4.
        NoOfUsers = InpNumberOfUsers.Text
        NoOfAreas = InpNumberOfAreas.Text
        ' Only the Boolean result decides the branch; the out values are not checked, so a True
        ' reply with zero prices is shown as is.
        If ws.GetPriceForInternalFullAddressUsers(FullAddress, NoOfUsers, NoOfAreas, PriceToCustomer, PriceToReseller, TextForCustomerForThisPrice, TextForResellerForThisPrice, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            ' The format "#,##0.00" groups thousands and always shows two decimals, so 1234.5
            ' shows as 1,234.50 and 0 as 0.00. A blank line separates the customer block from the
            ' reseller block.
            InpResult.Text = "Price to customer:" & Format(PriceToCustomer, "#,##0.00") & vbCrLf & TextForCustomerForThisPrice & vbCrLf & vbCrLf & "Price to reseller:" & Format(PriceToReseller, "#,##0.00") & vbCrLf & TextForResellerForThisPrice
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim ErrorString As String = ""
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'From Price list
        Dim ThoroughfareAddress As String = ""
        Dim NoOfUsers As Long
        Dim NoOfAreas As Long
        'Out response from GetPriceForInternalThoroughfareAddressUsers() WS call
        Dim PriceToCustomer As Double = 0 ' full price from Customer Portal back office, INCLUDES reseller commission
        Dim PriceToReseller As Double = 0 ' price the reseller pays
        Dim TextForCustomerForThisPrice As String
        Dim TextForResellerForThisPrice As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        TextForCustomerForThisPrice = ""
        TextForResellerForThisPrice = ""
        NoOfUsers = InpNumberOfUsers.Text
        ' The same conversion rules as the first handler apply, so bad text in either box throws
        ' before any request is sent.
        NoOfAreas = InpNumberOfAreas.Text
        ' Same argument order and meaning as the full-address call, with the thoroughfare web
        ' method.
        If ws.GetPriceForInternalThoroughfareAddressUsers(ThoroughfareAddress, NoOfUsers, NoOfAreas, PriceToCustomer, PriceToReseller, TextForCustomerForThisPrice, TextForResellerForThisPrice, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            InpResult.Text = "Price to customer:" & Format(PriceToCustomer, "#,##0.00") & vbCrLf & TextForCustomerForThisPrice & vbCrLf & vbCrLf & "Price to reseller:" & Format(PriceToReseller, "#,##0.00") & vbCrLf & TextForResellerForThisPrice
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim ErrorString As String = ""
        Dim ws As New WebServiceCustomerPortal
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'From Price list
        Dim PostZonAddress As String = ""
        Dim NoOfUsers As Long
        Dim NoOfAreas As Long
        'Out response from GetPriceForInternalPostzonAddressUsers() WS call
        Dim PriceToCustomer As Double = 0 ' full price from Customer Portal back office, INCLUDES reseller commission
        Dim PriceToReseller As Double = 0 ' price the reseller pays
        Dim TextForCustomerForThisPrice As String
        Dim TextForResellerForThisPrice As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        TextForCustomerForThisPrice = ""
        TextForResellerForThisPrice = ""
        NoOfUsers = InpNumberOfUsers.Text
        NoOfAreas = InpNumberOfAreas.Text
        ' Same argument order and meaning as the full-address call, with the PostZon web method.
        If ws.GetPriceForInternalPostzonAddressUsers(PostZonAddress, NoOfUsers, NoOfAreas, PriceToCustomer, PriceToReseller, TextForCustomerForThisPrice, TextForResellerForThisPrice, ResellerAccountID, ResellerAccountPassword, ErrorString) = False Then
            MsgBox("Error returned:" & ErrorString)
        Else
            ' The output layout matches the other two handlers, so all three products read the
            ' same in InpResult.
            InpResult.Text = "Price to customer:" & Format(PriceToCustomer, "#,##0.00") & vbCrLf & TextForCustomerForThisPrice & vbCrLf & vbCrLf & "Price to reseller:" & Format(PriceToReseller, "#,##0.00") & vbCrLf & TextForResellerForThisPrice
        End If

    End Sub
End Class
