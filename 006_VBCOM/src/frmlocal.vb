''' <summary>
''' Stores a local data folder path in the VB settings store (the registry) and shows on Form1's
''' label whether local or Internet data is in use. The load handler fills the text box from that
''' setting, and SaveSettings writes it back. The query buttons reread the saved setting rather than
''' the text box, so unsaved edits don't affect them.
''' </summary>
Public Class frmlocal

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call SaveSettings()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call SaveSettings()
        ' Saving before closing keeps the typed path from being lost.
        Me.Close()

    End Sub
    Sub SaveSettings()
        SaveSetting("SimplyLookup", "Example", "DataPATH", txtDataPATH.Text)
        ' An empty path counts as no local data.
        If txtDataPATH.Text = "" Then
            Form1.LabelLocalDataStatus.Text = "Internet data"
        Else
            Form1.LabelLocalDataStatus.Text = "Local data in " & txtDataPATH.Text
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DataPATH As String
        DataPATH = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        ' An empty setting leaves the lookup's current data path unchanged.
        If DataPATH <> "" Then
            Form1.TelteLixLookup.LMSetDataPath(DataPATH)
        End If
        MsgBox(Form1.TelteLixLookup.LMGetLicienseInfo)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim DataPATH As String
        DataPATH = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If DataPATH <> "" Then
            Form1.TelteLixLookup.LMSetDataPath(DataPATH)
        End If

        ' Shows one message box for each of the codes F, T and Z, in turn.
        MsgBox("Full:" & Form1.TelteLixLookup.LMGetLastUpdateDate("F"))
        MsgBox("Thorough:" & Form1.TelteLixLookup.LMGetLastUpdateDate("T"))
        MsgBox("Postzon:" & Form1.TelteLixLookup.LMGetLastUpdateDate("Z"))
    End Sub

    Private Sub frmlocal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDataPATH.Text = GetSetting("SimplyLookup", "Example", "DataPATH", "")
    End Sub

End Class
