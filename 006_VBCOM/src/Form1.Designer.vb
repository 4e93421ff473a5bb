<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDataKey = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelLocalDataStatus = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtHomePostcode = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ButtonBuyMore = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ButCancelSelection = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessLocalDataFileDataSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(340, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data Key:"
        '
        'txtDataKey
        '
        Me.txtDataKey.Location = New System.Drawing.Point(93, 46)
        Me.txtDataKey.Name = "txtDataKey"
        Me.txtDataKey.Size = New System.Drawing.Size(241, 20)
        Me.txtDataKey.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(344, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "The Data Key can be obtained from your on-line account and was sent "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(163, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "on your introduction e-mail"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Account and Data Key"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Search for Address"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 271)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Home Postcode:"
        '
        'LabelLocalDataStatus
        '
        Me.LabelLocalDataStatus.AutoSize = True
        Me.LabelLocalDataStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLocalDataStatus.ForeColor = System.Drawing.Color.Red
        Me.LabelLocalDataStatus.Location = New System.Drawing.Point(187, 252)
        Me.LabelLocalDataStatus.Name = "LabelLocalDataStatus"
        Me.LabelLocalDataStatus.Size = New System.Drawing.Size(63, 13)
        Me.LabelLocalDataStatus.TabIndex = 8
        Me.LabelLocalDataStatus.Text = "Data Key:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Postcode:"
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(93, 151)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(124, 20)
        Me.txtPostcode.TabIndex = 13
        Me.txtPostcode.Text = "pe132ql"
        '
        'txtHomePostcode
        '
        Me.txtHomePostcode.Location = New System.Drawing.Point(91, 268)
        Me.txtHomePostcode.Name = "txtHomePostcode"
        Me.txtHomePostcode.Size = New System.Drawing.Size(66, 20)
        Me.txtHomePostcode.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(157, 271)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(292, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "The PostZon Data function can get the straight line distance"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(157, 284)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(297, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = " between two Postcodes,  Simply enter the ""Home Postcode"""
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(70, 177)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 25)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Get Full Address"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(70, 199)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(185, 25)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Get Full Address COM UI"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(70, 224)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(185, 25)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "Get Full Address COM UI ADV"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(261, 177)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(185, 25)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Get Thoroughfare Address"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(261, 199)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(185, 25)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "Get PostZon Data"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(261, 224)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(185, 25)
        Me.Button7.TabIndex = 22
        Me.Button7.Text = "Show Map"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ButtonBuyMore
        '
        Me.ButtonBuyMore.Location = New System.Drawing.Point(302, 120)
        Me.ButtonBuyMore.Name = "ButtonBuyMore"
        Me.ButtonBuyMore.Size = New System.Drawing.Size(147, 25)
        Me.ButtonBuyMore.TabIndex = 23
        Me.ButtonBuyMore.Text = "Buy More Credits/Licenses"
        Me.ButtonBuyMore.UseVisualStyleBackColor = True
        Me.ButtonBuyMore.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(233, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(185, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Enter Postcode or words to search for"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(55, 294)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(78, 56)
        Me.ListBox1.TabIndex = 25
        Me.ListBox1.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(302, 92)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(147, 25)
        Me.Button9.TabIndex = 26
        Me.Button9.Text = "Open an Account to get Data Key"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(8, 96)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(111, 24)
        Me.Button10.TabIndex = 27
        Me.Button10.Text = "On line Help"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'ButCancelSelection
        '
        Me.ButCancelSelection.Location = New System.Drawing.Point(139, 300)
        Me.ButCancelSelection.Name = "ButCancelSelection"
        Me.ButCancelSelection.Size = New System.Drawing.Size(114, 24)
        Me.ButCancelSelection.TabIndex = 28
        Me.ButCancelSelection.Text = "Cancel Selection"
        Me.ButCancelSelection.UseVisualStyleBackColor = True
        Me.ButCancelSelection.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(463, 24)
        Me.MenuStrip1.TabIndex = 29
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessLocalDataFileDataSettingsToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem1.Text = "Options"
        '
        'AccessLocalDataFileDataSettingsToolStripMenuItem
        '
        Me.AccessLocalDataFileDataSettingsToolStripMenuItem.Name = "AccessLocalDataFileDataSettingsToolStripMenuItem"
        Me.AccessLocalDataFileDataSettingsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AccessLocalDataFileDataSettingsToolStripMenuItem.Text = "Access Local Data File data Settings"
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(125, 96)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(111, 24)
        Me.Button8.TabIndex = 30
        Me.Button8.Text = "Test Postcodes"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 365)
        Me.Controls.Add(Me.ButCancelSelection)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ButtonBuyMore)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtHomePostcode)
        Me.Controls.Add(Me.txtPostcode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabelLocalDataStatus)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDataKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Button8)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "TelteLix Lookup COM Example"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDataKey As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelLocalDataStatus As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtHomePostcode As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ButtonBuyMore As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ButCancelSelection As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccessLocalDataFileDataSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button8 As System.Windows.Forms.Button

End Class
