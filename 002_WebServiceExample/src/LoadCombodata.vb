' Fetches lookup data for postcode areas, towns and counties from a web service or a cached local
' file, then fills three Windows Forms combo boxes from it. LoadLookupListData must run first. It
' cuts the <A>, <T> and <O> sections into three fields, which the public loadCombo later splits on
' commas through the private overload and ExtractCode. HTMLGetSection is the helper that returns
' the text between two markers.
Imports System.IO
Imports System.Net

Public Class LoadCombodata

#Region "Variables"

    ''' <summary>
    ''' Each field holds one section's raw comma-separated text and stays empty until
    ''' LoadLookupListData runs.
    ''' </summary>
    Private PostcodeAreas As String
    Private Towns As String
    Private Counties As String

#End Region

#Region "Public Methods"

    Public Sub LoadLookupListData(ByVal LookupListFile As String, Optional ByVal refreshListFromServer As Boolean = False)


        '******************************************************************************************
        '* Load the list of reference data from the SimplyLookupAdmin web service.                *
        '******************************************************************************************
        Dim ResponseString As String, Request As WebRequest, Response As WebResponse
        Dim ResponseStream As Stream, Reader As StreamReader, CallURI As String
        ResponseString = ""

        ' The file acts as a cache: the service is called only when the file is missing or a
        ' refresh is asked for, and the reply then overwrites the file.
        If My.Computer.FileSystem.FileExists(LookupListFile) = False Or refreshListFromServer Then
            CallURI = "http://www.simplylookupadmin.co.uk/XMLService/GetLookups.aspx?datatype=1"
            Request = System.Net.WebRequest.Create(CallURI)
            Response = Request.GetResponse()
            ResponseStream = Response.GetResponseStream()
            Reader = New StreamReader(ResponseStream, System.Text.Encoding.ASCII)
            ResponseString = Reader.ReadToEnd()
            Reader.Close()
            Response.Close()
            My.Computer.FileSystem.WriteAllText(LookupListFile, ResponseString, False)
        Else
            ResponseString = My.Computer.FileSystem.ReadAllText(LookupListFile)
        End If

        PostcodeAreas = HTMLGetSection("<A>", " " & ResponseString & " ", "</A>")
        Towns = HTMLGetSection("<T>", " " & ResponseString & " ", "</T>")
        Counties = HTMLGetSection("<O>", " " & ResponseString & " ", "</O>")

    End Sub

    Public Sub loadCombo(ByVal TownCombo As ComboBox, ByVal CountryCombo As ComboBox, ByVal PostCodeCombo As ComboBox)

        ' DataSource is cleared before Items.Clear because Windows Forms refuses changes to Items
        ' while a data source is bound.
        TownCombo.DataSource = Nothing
        CountryCombo.DataSource = Nothing
        PostCodeCombo.DataSource = Nothing
        TownCombo.Items.Clear()
        CountryCombo.Items.Clear()
        PostCodeCombo.Items.Clear()
        loadCombo(Towns, TownCombo)
        loadCombo(Counties, CountryCombo)
        loadCombo(PostcodeAreas, PostCodeCombo)

    End Sub

#End Region

#Region "Private Methods"

    Private Sub loadCombo(ByVal DATA As String, ByVal Combo As ComboBox)
        Dim Line As String, Entries As ArrayList = New ArrayList
        'extract the list entrys and create it as a arraylist.
        Line = ExtractCode(DATA, -1, ",")
        ' Only text followed by a comma becomes an entry, and the loop ends at the first empty
        ' entry, so "Bath,Leeds,,York," yields only Bath and Leeds.
        Do While Line <> ""
            Entries.Add(Trim(Line))
            Line = ExtractCode(DATA, -1, ",")
        Loop
        'Set the comboboxes.
        Combo.DataSource = Entries
        Combo.Text = ""
    End Sub

    Private Function ExtractCode(ByRef Desc As String, Optional ByVal ConsumeCode As Integer = 0, Optional ByVal SepChar As String = ",") As String
        Dim i As Long
        i = InStr(Desc, SepChar)
        If i = 0 Then
            ExtractCode = "" : Exit Function
        Else
            ' Example: Desc "Bath,Leeds," returns "Bath", and with ConsumeCode set Desc becomes
            ' "Leeds,".
            ExtractCode = Left$(Desc, i - 1)
        End If
        ' Each extracted entry and its comma are cut from Desc. DATA is passed ByVal, so the
        ' PostcodeAreas, Towns and Counties fields stay whole for later calls.
        If ConsumeCode <> 0 Then Desc = Right$(Desc, Len(Desc) - Len(ExtractCode) - 1)
    End Function

    Public Function HTMLGetSection(ByVal AttributeName As String, ByRef html As String, Optional ByVal ToEndChr As String = """", Optional ByVal ConsumeHTMLBefore As Integer = 0, Optional ByVal DefaultValue As String = "") As String
        Dim r As String = "", i As Long, j As Long
        If html = "" Then Return r
        ' When the marker is absent InStr gives 0, so i is one below the marker length and the
        ' test fails. If "<A>" is found at position 3, i = 5 and r is the text after position 5,
        ' later cut before ToEndChr.
        i = InStr(html, AttributeName) + Len(AttributeName) - 1
        If i >= Len(AttributeName) Then
            r = Right(html, Len(html) - i)

            j = InStr(r, ToEndChr)
            'IF the attribute is the last one on the page 2 characters will be removed from the html value.
            If j > 0 Then r = Left(r, j - 1)
            If ConsumeHTMLBefore <> 0 Then html = Right(html, Len(html) - (i + (j - 1) + Len(ToEndChr)))
        End If
        ' The default replaces an empty result whether the marker was missing or the section was
        ' empty.
        If DefaultValue <> "" And r = "" Then r = DefaultValue
        Return r
    End Function

#End Region

End Class
