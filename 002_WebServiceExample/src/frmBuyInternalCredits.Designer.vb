<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuyInternalCredits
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
        Me.InpNumberOfCredits = New System.Windows.Forms.TextBox
        Me.NumberOfCredits = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.InpResult = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'InpNumberOfCredits
        '
        Me.InpNumberOfCredits.Location = New System.Drawing.Point(197, 14)
        Me.InpNumberOfCredits.Name = "InpNumberOfCredits"
        Me.InpNumberOfCredits.Size = New System.Drawing.Size(48, 20)
        Me.InpNumberOfCredits.TabIndex = 35
        Me.InpNumberOfCredits.Text = "500"
        '
        'NumberOfCredits
        '
        Me.NumberOfCredits.Location = New System.Drawing.Point(13, 14)
        Me.NumberOfCredits.Name = "NumberOfCredits"
        Me.NumberOfCredits.Size = New System.Drawing.Size(126, 23)
        Me.NumberOfCredits.TabIndex = 34
        Me.NumberOfCredits.Text = "Number of Credits:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 53)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(212, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Purchase Full Credits"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(12, 137)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(366, 106)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 23)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "These come in blocks of 500 and 5000.  Discount is given for 5000 blocks"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(143, 263)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 23)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = ", to clear orders"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(333, 23)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "After testing please use RESET, on previous window"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 286)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 23)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Invoice is sent to e-mail address on reseller account"
        '
        'frmBuyInternalCredits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 332)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InpNumberOfCredits)
        Me.Controls.Add(Me.NumberOfCredits)
        Me.Name = "frmBuyInternalCredits"
        Me.Text = "Buy Internal Credits"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InpNumberOfCredits As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfCredits As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
