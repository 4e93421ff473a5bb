' Turns one line of pasted address data into a list of addresses and shows a chosen one field by
' field. The click handler splits the text at "}" into "!"-terminated premise records plus a
' shared tail, storing each row as a full "premise!shared" line in a hidden column; a double-click
' reparses that line into labels. All splitting goes through ExtractCode, whose consume mode lets
' repeated calls walk the fields in order.
Imports System.Windows.Forms

Public Class Form1

    Private LinkToBuyMoreCredits As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up listview with two columns
        With ListView1
            .Items.Clear()
            .View = View.Details
            .FullRowSelect = True
            .MultiSelect = False
            ' The zero-width ID column hides the raw line kept as each item's text, while Address
            ' shows the cleaned form; with MultiSelect off, at most one row is selected for the
            ' double-click handler.
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("Address", 1000, HorizontalAlignment.Left)
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Clear listview
        ListView1.Items.Clear()

        Dim WorkLine As String
        Dim SharedFields As String
        Dim PremiseList As String
        Dim ItemLine As String
        Dim posn As Long
        WorkLine = InpData.Text
        ' InStr is 1-based and returns 0 when there is no "}", while Substring is 0-based, so
        ' passing the same posn to Substring starts just after the "}".
        posn = InStr(WorkLine, "}")
        If posn < 2 Then Exit Sub
        SharedFields = WorkLine.SubString(posn)

        ' Needs a "}" after the first character, which is skipped; else nothing is listed. Example:
        ' "{A!B!}rest" gives posn 6, PremiseList "A!B!" and SharedFields "rest".
        PremiseList = WorkLine.Substring(1, posn - 2)


        WorkLine = ExtractCode(PremiseList, True, "!")
        ' Stops at the first empty segment or when no "!" remains, so a last segment without a
        ' trailing "!" is not listed. Every entry gets the same tail after a "!".
        While WorkLine <> ""
            ' Re-joining with "!" lets the double-click handler split premise fields from shared
            ' fields at the first "!".
            ItemLine = WorkLine + "!" + SharedFields
            ' The full line becomes the item text in the hidden column, and the visible sub-item
            ' gets the cleaned version.
            With ListView1.Items.Add(ItemLine, 0)
                .SubItems.Add(CleanToDisplay(ItemLine))
            End With

            WorkLine = ExtractCode(PremiseList, True, "!")
        End While

        TabControl1.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' Joins the first eight "|"-terminated fields with spaces, consuming only the ByVal copy.
    ''' Missing fields add just spaces, which Trim strips. Example: "Co|L1|!Town|Cty|" gives "Co L1
    ''' !Town Cty", and the "!" becomes a space, leaving "Co L1  Town Cty".
    ''' </summary>
    Function CleanToDisplay(ByVal FullAddressLine As String) As String
        Dim WorkLine As String
        Dim Counter As Long = 0
        WorkLine = ""
        For Counter = 1 To 8
            WorkLine = WorkLine + ExtractCode(FullAddressLine, True, "|") + " "
        Next
        WorkLine = WorkLine.Replace("|", " ")
        WorkLine = WorkLine.Replace("!", " ")
        WorkLine = WorkLine.Trim
        CleanToDisplay = WorkLine
    End Function
    ''' <summary>
    ''' Returns the text before the first SepChar, or "" when there is none, so an empty field and a
    ''' missing separator look alike. When ConsumeCode is non-zero (True passes -1), the field and
    ''' one following character are cut from the caller's string: "A|B|" returns "A" and leaves
    ''' "B|".
    ''' </summary>
    Function ExtractCode(ByRef TextToProcess As String, _
                                        Optional ByVal ConsumeCode As Integer = 0, _
                                        Optional ByVal SepChar As String = ",") As String
        Dim Position As Long
        Dim PosLength As Long

        Position = InStr(TextToProcess, SepChar)
        If Position = 0 Then
            ExtractCode = ""
        Else
            ExtractCode = TextToProcess.Substring(0, (Position - 1))
            If ConsumeCode Then
                ' PosLength equals Position, so exactly one separator character is removed;
                ' SepChar must be a single character.
                PosLength = Len(ExtractCode) + 1
                TextToProcess = TextToProcess.Substring(PosLength, Len(TextToProcess) - PosLength)
            End If
        End If
    End Function

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim OriginalLine As String
        Dim PremiseFields As String
        Dim SharedFields As String
        Dim AddressText As String

        ' Reads the item text, the raw premise!shared line, not the cleaned display text.
        OriginalLine = ListView1.Items(ListView1.SelectedItems(0).Index).SubItems(0).Text
        SharedFields = ""
        ' The appended "|" terminates the last field so ExtractCode still returns it.
        PremiseFields = ExtractCode(OriginalLine, True, "!") + "|"
        ' Must follow the line above, which consumed the premise part and its "!", leaving only
        ' the shared tail.
        SharedFields = OriginalLine + "|"

        TabControl1.SelectedIndex = 2
        'Extract Without using array.
        AddressText = "Company:" + ExtractCode(PremiseFields, True, "|") + vbCrLf
        AddressText = AddressText + "Line1:" + ExtractCode(PremiseFields, True, "|") + vbCrLf
        AddressText = AddressText + "Line2:" + ExtractCode(PremiseFields, True, "|") + vbCrLf
        AddressText = AddressText + "Line3:" + ExtractCode(PremiseFields, True, "|") + vbCrLf
        AddressText = AddressText + "Town:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        AddressText = AddressText + "County:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        AddressText = AddressText + "PostCode:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        ' Discards the fourth shared field; without this call, Country and every later label would
        ' shift by one.
        ExtractCode(SharedFields, True, "|")
        AddressText = AddressText + "Country:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        AddressText = AddressText + "DeliveryPointSuffix:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        ExtractCode(SharedFields, True, "|")
        AddressText = AddressText + "Organisation:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        AddressText = AddressText + "MailSort code:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        AddressText = AddressText + "Spare:" + ExtractCode(SharedFields, True, "|") + vbCrLf
        TxtAddress.Text = AddressText

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.address-service.example/frequently_asked_questions.htm#test")
    End Sub
    ''' <summary>
    ''' Returns seven characters for any non-empty input. A length of 8 drops the fifth character, 6
    ''' inserts a space after three, 5 inserts two spaces after two, and other lengths are padded or
    ''' cut. Example: "M1  1AA" shrinks to "M1 1AA" and returns as "M1  1AA".
    ''' </summary>
    Function FormatPostCode(ByVal Postcode As String) As String
        'takes any given postcode and formats it as xxx xxx. 

        Dim LastThree As String

        If Postcode = "" Then : FormatPostCode = Postcode : Exit Function : End If

        'first clean it up from spaces and symbols
        Postcode = Postcode.Replace("  ", " ")
        ' Maps the symbols on the UK keyboard's shifted digit keys back to their digits.
        Postcode = Postcode.Replace("!", "1")
        Postcode = Postcode.Replace("""", "2")
        Postcode = Postcode.Replace("£", "3")
        Postcode = Postcode.Replace("$", "4")
        Postcode = Postcode.Replace("%", "5")
        Postcode = Postcode.Replace("^", "6")
        Postcode = Postcode.Replace("&", "7")
        Postcode = Postcode.Replace("*", "8")
        Postcode = Postcode.Replace("(", "9")
        Postcode = Postcode.Replace(")", "0")

        If Len(Postcode) = 7 Then : FormatPostCode = Postcode : Exit Function : End If
        'Get the last three characters.

        LastThree = Strings.Right(Postcode, 3)

        If Len(Postcode) = 8 Then
            'format to xxx xxx
            FormatPostCode = Strings.Left(Postcode, 4) + LastThree
            Exit Function
        End If

        If Len(Postcode) = 6 Then
            'format to xxx xxx
            FormatPostCode = Strings.Left(Postcode, 3) + " " + LastThree
            Exit Function
        End If

        If Len(Postcode) = 5 Then
            'format to xxx xxx
            FormatPostCode = Strings.Left(Postcode, 2) + "  " + LastThree
            Exit Function
        End If

        FormatPostCode = Strings.Left(Postcode + "      ", 7)

    End Function

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
