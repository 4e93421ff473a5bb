' Shown when a web-use licence is accepted.
Public Class frmWarningWebUse
    Inherits Form

    ''' <summary>
    ''' The whole dialog is built in code: a window whose fixed border stops resizing, holding only
    ''' one label that fills the client area inside 10-pixel padding.
    ''' </summary>
    Public Sub New()
        Text = "Web use licence"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(420, 110)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(10), _
            .Text = "This is a web-use licence: the credits used are counted on this machine " & _
                    "and reported to the server."})
    End Sub

End Class
