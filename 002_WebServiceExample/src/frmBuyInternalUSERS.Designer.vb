<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuyInternalUSERS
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
        Me.InpNumberOfUsers = New System.Windows.Forms.TextBox
        Me.NumberOfUsers = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.InpResult = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.InpRenewal = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'InpNumberOfUsers
        '
        Me.InpNumberOfUsers.Location = New System.Drawing.Point(145, 11)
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
        Me.Button1.Location = New System.Drawing.Point(97, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(212, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Purchase Full License"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(97, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(212, 22)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Purchase ThoroughfareUsers License"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(13, 124)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(366, 106)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(97, 96)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(212, 22)
        Me.Button3.TabIndex = 41
        Me.Button3.Text = "Purchase PostZon License"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'InpRenewal
        '
        Me.InpRenewal.AutoSize = True
        Me.InpRenewal.Location = New System.Drawing.Point(215, 14)
        Me.InpRenewal.Name = "InpRenewal"
        Me.InpRenewal.Size = New System.Drawing.Size(134, 17)
        Me.InpRenewal.TabIndex = 42
        Me.InpRenewal.Text = "Renew existing license"
        Me.InpRenewal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(28, 267)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(366, 18)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Please charge the customer at least a few dates before renewal date"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 244)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 23)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "For renewals:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(28, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 18)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "and call the procedure with same number of users, and renewal=True"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 303)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(333, 23)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "After testing please use RESET, on previous window"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(142, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 23)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = ", to clear orders"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 351)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(333, 23)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Invoice is sent to e-mail address on reseller account"
        '
        'frmBuyInternalUSERS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 383)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.InpRenewal)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InpNumberOfUsers)
        Me.Controls.Add(Me.NumberOfUsers)
        Me.Name = "frmBuyInternalUSERS"
        Me.Text = "Buy Internal USERS License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InpNumberOfUsers As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfUsers As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents InpRenewal As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
