<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuyWebCREDITS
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
        Me.InpLineNoFromPrices = New System.Windows.Forms.TextBox
        Me.NumberOfUsers = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.InpResult = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'InpLineNoFromPrices
        '
        Me.InpLineNoFromPrices.Location = New System.Drawing.Point(197, 14)
        Me.InpLineNoFromPrices.Name = "InpLineNoFromPrices"
        Me.InpLineNoFromPrices.Size = New System.Drawing.Size(48, 20)
        Me.InpLineNoFromPrices.TabIndex = 35
        Me.InpLineNoFromPrices.Text = "1"
        '
        'NumberOfUsers
        '
        Me.NumberOfUsers.Location = New System.Drawing.Point(13, 14)
        Me.NumberOfUsers.Name = "NumberOfUsers"
        Me.NumberOfUsers.Size = New System.Drawing.Size(126, 23)
        Me.NumberOfUsers.TabIndex = 34
        Me.NumberOfUsers.Text = "LineNoFromPrices:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(87, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(212, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Purchase Full Credits"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(12, 168)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(366, 75)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 23)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "LineNoFromPrices should correspond to the number of credits on line"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(144, 263)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 23)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = ", to clear orders"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(333, 23)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "After testing please use RESET, on previous window"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(39, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 23)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "returned by the get price functions, 1 being the smallest pack"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 286)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 23)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Invoice is sent to e-mail address on reseller account"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(87, 104)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(212, 22)
        Me.Button2.TabIndex = 52
        Me.Button2.Text = "Purchase Thoroughfare Credits"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(87, 132)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(212, 22)
        Me.Button3.TabIndex = 53
        Me.Button3.Text = "Purchase PostZon Credits"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmBuyWebCREDITS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 321)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InpLineNoFromPrices)
        Me.Controls.Add(Me.NumberOfUsers)
        Me.Name = "frmBuyWebCREDITS"
        Me.Text = "Buy Web Credits"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InpLineNoFromPrices As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfUsers As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
