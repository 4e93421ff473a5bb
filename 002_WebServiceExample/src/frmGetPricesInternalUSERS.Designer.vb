<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetPricesInternalUSERS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.InpNumberOfAreas = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InpNumberOfUsers = New System.Windows.Forms.TextBox()
        Me.NumberOfUsers = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.InpResult = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InpNumberOfAreas
        '
        Me.InpNumberOfAreas.Location = New System.Drawing.Point(197, 40)
        Me.InpNumberOfAreas.Name = "InpNumberOfAreas"
        Me.InpNumberOfAreas.Size = New System.Drawing.Size(48, 20)
        Me.InpNumberOfAreas.TabIndex = 37
        Me.InpNumberOfAreas.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 23)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Restrict to x Postcode areas:"
        '
        'InpNumberOfUsers
        '
        Me.InpNumberOfUsers.Location = New System.Drawing.Point(197, 14)
        Me.InpNumberOfUsers.Name = "InpNumberOfUsers"
        Me.InpNumberOfUsers.Size = New System.Drawing.Size(48, 20)
        Me.InpNumberOfUsers.TabIndex = 35
        Me.InpNumberOfUsers.Text = "1"
        '
        'NumberOfUsers
        '
        Me.NumberOfUsers.Location = New System.Drawing.Point(13, 14)
        Me.NumberOfUsers.Name = "NumberOfUsers"
        Me.NumberOfUsers.Size = New System.Drawing.Size(126, 23)
        Me.NumberOfUsers.TabIndex = 34
        Me.NumberOfUsers.Text = "Number of Users:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(97, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(212, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Get Price for Full Address"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(97, 108)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(212, 22)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Get Price for Thoroughfare Address"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(12, 178)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(366, 106)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(97, 136)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(212, 22)
        Me.Button3.TabIndex = 41
        Me.Button3.Text = "Get Price for PostZon Address"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmGetPricesUSERS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 296)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InpNumberOfAreas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.InpNumberOfUsers)
        Me.Controls.Add(Me.NumberOfUsers)
        Me.Name = "frmGetPricesUSERS"
        Me.Text = "Get Prices for Internal USERS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InpNumberOfAreas As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents InpNumberOfUsers As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfUsers As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
