' Shown once when the first unlock code is applied: unlocks are bound to the machine that holds the data.
Public Class frmUnlockWarning
    Inherits Form

    Public Sub New()
        Text = "Unlock codes"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(420, 110)
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(10), _
            .Text = "Unlock codes are bound to the computer or server that holds the address data. " & _
                    "From now on unlocks can only be applied to the data on this machine."})
    End Sub

End Class
