<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetPricesWebCREDITS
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.InpResult = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(141, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(254, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Get Price for Full Address Web Credits"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InpResult
        '
        Me.InpResult.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.InpResult.Location = New System.Drawing.Point(12, 96)
        Me.InpResult.Multiline = True
        Me.InpResult.Name = "InpResult"
        Me.InpResult.Size = New System.Drawing.Size(517, 221)
        Me.InpResult.TabIndex = 40
        Me.InpResult.Text = "Result"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(141, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(254, 22)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "Get Price for Thoroughfare Address Web Credits"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(141, 68)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(254, 22)
        Me.Button3.TabIndex = 42
        Me.Button3.Text = "Get Price for PostZon Address Web Credits"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmGetPricesWebCREDITS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 329)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.InpResult)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmGetPricesWebCREDITS"
        Me.Text = "Get Prices for Web CREDITS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InpResult As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
