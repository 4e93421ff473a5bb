''' <summary>
''' Lets the user store a data folder path and query the lookup component on Form1 with it. The path
''' is persisted under the SimplyLookup/Example/DataPATH setting, and Form1's status label is
''' refreshed to match. The info buttons reload the stored path before querying, so they reflect the
''' last save rather than unsaved edits in the text box.
''' </summary>
Public Class frmlocal

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
       
        SaveSettings()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        SaveSettings()

        Me.Close()

    End Sub


    Public Sub SaveSettings()

        Call SaveSetting("SimplyLookup", "Example", "DataPATH", txtDataPATH.Text)


        ' An empty path is saved as-is and is reported as using Internet data rather than a local
        ' folder.
        If txtDataPATH.Text = "" Then
            Form1.LabelLocalDataStatus.Text = "Internet data"
        Else
            Form1.LabelLocalDataStatus.Text = "Local data in " & txtDataPATH.Text
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim DataPATH As String

        DataPATH = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        ' With no stored path, the lookup keeps whatever data path it already had.
        If DataPATH <> "" Then
            Form1.TelteLixLookup.LMSetDataPath(DataPATH)
        End If

        MsgBox(Form1.TelteLixLookup.LMGetLicienseInfo)

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim DataPATH As String

        DataPATH = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If DataPATH <> "" Then
            Form1.TelteLixLookup.LMSetDataPath(DataPATH)
        End If

        ' Each letter code selects a dataset; the message prefixes name them.
        MsgBox("Full:" & Form1.TelteLixLookup.LMGetLastUpdateDate("F"))
        MsgBox("Thorough:" & Form1.TelteLixLookup.LMGetLastUpdateDate("T"))
        MsgBox("Postzon:" & Form1.TelteLixLookup.LMGetLastUpdateDate("Z"))
    End Sub

    Private Sub frmlocal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults to empty when nothing has been saved yet.
        txtDataPATH.Text = GetSetting("SimplyLookup", "Example", "DataPATH", "")


    End Sub
End Class
