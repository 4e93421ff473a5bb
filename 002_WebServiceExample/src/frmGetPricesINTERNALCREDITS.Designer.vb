<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetPricesInternalCREDITS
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
        Me.Button1.Location = New System.Drawing.Point(73, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(254, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Get Price for Full Address Internal Credits"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(12, 77)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(366, 106)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'frmGetPricesCREDITS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 194)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.InpNumberOfCredits)
        Me.Controls.Add(Me.NumberOfCredits)
        Me.Name = "frmGetPricesCREDITS"
        Me.Text = "Get Prices for Internal CREDITS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InpNumberOfCredits As System.Windows.Forms.TextBox
    Friend WithEvents NumberOfCredits As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
End Class
