' The non-modal "please wait" window shown while the manager waits on the web or the licence
' server. Cancel sets CancelFlg, which the waiting loops test.
Public Class FrmSplashFirst
    Inherits Form

    Public CancelFlg As Integer
    Public WithEvents Label1 As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 50)}
    Private WithEvents ButtonCancel As New Button With {.Text = "Cancel", .Location = New Point(297, 70)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(384, 105)
        Controls.Add(Label1)
        Controls.Add(ButtonCancel)
    End Sub

    Private Sub FrmSplashFirst_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Visible Then CancelFlg = 0
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        CancelFlg = True
        Hide()
    End Sub

End Class
