<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddress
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
        Me.components = New System.ComponentModel.Container()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.InpPostcode = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ADVSearchButton = New System.Windows.Forms.Button()
        Me.AddressList = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.DownloadNewList = New System.Windows.Forms.Button()
        Me.BuyMoreButton = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ADVSearchLoadNewLists = New System.Windows.Forms.Button()
        Me.CriteriaLabel = New System.Windows.Forms.Label()
        Me.ADVSearchFindButton = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.BottomWarning = New System.Windows.Forms.Label()
        Me.RightBottomSectionWarning = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.InpPostcodeComb = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.InpCountiesComb = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.InpTownComb = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TopWarning = New System.Windows.Forms.Label()
        Me.RightTopSectionWarning = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Lines2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lines1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lines0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LoadCombos = New System.Windows.Forms.Timer(Me.components)
        Me.ClearError = New System.Windows.Forms.Timer(Me.components)
        Me.ImageListForTree = New System.Windows.Forms.ImageList(Me.components)
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(218, 4)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(75, 23)
        Me.Command2.TabIndex = 3
        Me.Command2.Text = "Find"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Postcode:"
        '
        'InpPostcode
        '
        Me.InpPostcode.BackColor = System.Drawing.Color.Yellow
        Me.InpPostcode.Location = New System.Drawing.Point(112, 6)
        Me.InpPostcode.Name = "InpPostcode"
        Me.InpPostcode.Size = New System.Drawing.Size(100, 20)
        Me.InpPostcode.TabIndex = 2
        '
        'ADVSearchButton
        '
        Me.ADVSearchButton.Location = New System.Drawing.Point(323, 4)
        Me.ADVSearchButton.Name = "ADVSearchButton"
        Me.ADVSearchButton.Size = New System.Drawing.Size(75, 23)
        Me.ADVSearchButton.TabIndex = 5
        Me.ADVSearchButton.Text = "&Advanced Find"
        Me.ADVSearchButton.UseVisualStyleBackColor = True
        '
        'AddressList
        '
        Me.AddressList.FormattingEnabled = True
        Me.AddressList.Location = New System.Drawing.Point(12, 32)
        Me.AddressList.Name = "AddressList"
        Me.AddressList.Size = New System.Drawing.Size(386, 264)
        Me.AddressList.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 302)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Postcode:"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(155, 329)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(107, 35)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "&Cancel"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'DownloadNewList
        '
        Me.DownloadNewList.Location = New System.Drawing.Point(5, 381)
        Me.DownloadNewList.Name = "DownloadNewList"
        Me.DownloadNewList.Size = New System.Drawing.Size(107, 35)
        Me.DownloadNewList.TabIndex = 8
        Me.DownloadNewList.Text = "Download Updated Lists"
        Me.DownloadNewList.UseVisualStyleBackColor = True
        '
        'BuyMoreButton
        '
        Me.BuyMoreButton.Location = New System.Drawing.Point(273, 381)
        Me.BuyMoreButton.Name = "BuyMoreButton"
        Me.BuyMoreButton.Size = New System.Drawing.Size(107, 35)
        Me.BuyMoreButton.TabIndex = 9
        Me.BuyMoreButton.Text = "Manage Account"
        Me.BuyMoreButton.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.ADVSearchLoadNewLists)
        Me.Frame1.Controls.Add(Me.CriteriaLabel)
        Me.Frame1.Controls.Add(Me.ADVSearchFindButton)
        Me.Frame1.Controls.Add(Me.Command11)
        Me.Frame1.Controls.Add(Me.BottomWarning)
        Me.Frame1.Controls.Add(Me.RightBottomSectionWarning)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.InpPostcodeComb)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.InpCountiesComb)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.InpTownComb)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.TopWarning)
        Me.Frame1.Controls.Add(Me.RightTopSectionWarning)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Command5)
        Me.Frame1.Controls.Add(Me.Lines2)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Lines1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Lines0)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Location = New System.Drawing.Point(443, 32)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(403, 370)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Advanced Search"
        Me.Frame1.Visible = False
        '
        'ADVSearchLoadNewLists
        '
        Me.ADVSearchLoadNewLists.Location = New System.Drawing.Point(73, 335)
        Me.ADVSearchLoadNewLists.Name = "ADVSearchLoadNewLists"
        Me.ADVSearchLoadNewLists.Size = New System.Drawing.Size(248, 25)
        Me.ADVSearchLoadNewLists.TabIndex = 30
        Me.ADVSearchLoadNewLists.Text = "Download Updated Lists"
        Me.ADVSearchLoadNewLists.UseVisualStyleBackColor = True
        Me.ADVSearchLoadNewLists.Visible = False
        '
        'CriteriaLabel
        '
        Me.CriteriaLabel.AutoSize = True
        Me.CriteriaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriteriaLabel.Location = New System.Drawing.Point(97, 313)
        Me.CriteriaLabel.Name = "CriteriaLabel"
        Me.CriteriaLabel.Size = New System.Drawing.Size(288, 13)
        Me.CriteriaLabel.TabIndex = 31
        Me.CriteriaLabel.Text = "Enter whole words or ""some*"" to get ""Something"""
        '
        'ADVSearchFindButton
        '
        Me.ADVSearchFindButton.Location = New System.Drawing.Point(209, 282)
        Me.ADVSearchFindButton.Name = "ADVSearchFindButton"
        Me.ADVSearchFindButton.Size = New System.Drawing.Size(101, 25)
        Me.ADVSearchFindButton.TabIndex = 28
        Me.ADVSearchFindButton.Text = "&Find"
        Me.ADVSearchFindButton.UseVisualStyleBackColor = True
        '
        'Command11
        '
        Me.Command11.Location = New System.Drawing.Point(94, 282)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(101, 25)
        Me.Command11.TabIndex = 29
        Me.Command11.Text = "&Cancel"
        Me.Command11.UseVisualStyleBackColor = True
        '
        'BottomWarning
        '
        Me.BottomWarning.AutoSize = True
        Me.BottomWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomWarning.ForeColor = System.Drawing.Color.Red
        Me.BottomWarning.Location = New System.Drawing.Point(128, 262)
        Me.BottomWarning.Name = "BottomWarning"
        Me.BottomWarning.Size = New System.Drawing.Size(158, 13)
        Me.BottomWarning.TabIndex = 27
        Me.BottomWarning.Text = "Please Select only From te"
        Me.BottomWarning.Visible = False
        '
        'RightBottomSectionWarning
        '
        Me.RightBottomSectionWarning.AutoSize = True
        Me.RightBottomSectionWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightBottomSectionWarning.ForeColor = System.Drawing.Color.Red
        Me.RightBottomSectionWarning.Location = New System.Drawing.Point(284, 214)
        Me.RightBottomSectionWarning.Name = "RightBottomSectionWarning"
        Me.RightBottomSectionWarning.Size = New System.Drawing.Size(117, 13)
        Me.RightBottomSectionWarning.TabIndex = 26
        Me.RightBottomSectionWarning.Text = "Enter some criteria!"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(48, 241)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Postcode Area"
        '
        'InpPostcodeComb
        '
        Me.InpPostcodeComb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.InpPostcodeComb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InpPostcodeComb.BackColor = System.Drawing.Color.Yellow
        Me.InpPostcodeComb.FormattingEnabled = True
        Me.InpPostcodeComb.Location = New System.Drawing.Point(131, 238)
        Me.InpPostcodeComb.Name = "InpPostcodeComb"
        Me.InpPostcodeComb.Size = New System.Drawing.Size(152, 21)
        Me.InpPostcodeComb.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(63, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "County/City"
        '
        'InpCountiesComb
        '
        Me.InpCountiesComb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.InpCountiesComb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InpCountiesComb.BackColor = System.Drawing.Color.Yellow
        Me.InpCountiesComb.FormattingEnabled = True
        Me.InpCountiesComb.Location = New System.Drawing.Point(131, 211)
        Me.InpCountiesComb.Name = "InpCountiesComb"
        Me.InpCountiesComb.Size = New System.Drawing.Size(152, 21)
        Me.InpCountiesComb.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(91, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Town"
        '
        'InpTownComb
        '
        Me.InpTownComb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.InpTownComb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InpTownComb.BackColor = System.Drawing.Color.Yellow
        Me.InpTownComb.FormattingEnabled = True
        Me.InpTownComb.Location = New System.Drawing.Point(131, 184)
        Me.InpTownComb.Name = "InpTownComb"
        Me.InpTownComb.Size = New System.Drawing.Size(152, 21)
        Me.InpTownComb.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "And one of..."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(96, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(205, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "RD, CL and AV are all valid abbreviations "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(82, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(241, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Enter whole words or ""some*"" to get ""Something"""
        '
        'TopWarning
        '
        Me.TopWarning.AutoSize = True
        Me.TopWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopWarning.ForeColor = System.Drawing.Color.Red
        Me.TopWarning.Location = New System.Drawing.Point(128, 145)
        Me.TopWarning.Name = "TopWarning"
        Me.TopWarning.Size = New System.Drawing.Size(158, 13)
        Me.TopWarning.TabIndex = 16
        Me.TopWarning.Text = "Please Select only From te"
        Me.TopWarning.Visible = False
        '
        'RightTopSectionWarning
        '
        Me.RightTopSectionWarning.AutoSize = True
        Me.RightTopSectionWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightTopSectionWarning.ForeColor = System.Drawing.Color.Red
        Me.RightTopSectionWarning.Location = New System.Drawing.Point(284, 64)
        Me.RightTopSectionWarning.Name = "RightTopSectionWarning"
        Me.RightTopSectionWarning.Size = New System.Drawing.Size(117, 13)
        Me.RightTopSectionWarning.TabIndex = 15
        Me.RightTopSectionWarning.Text = "Enter some criteria!"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(346, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 18)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Help?"
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(322, 33)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(75, 23)
        Me.Command5.TabIndex = 13
        Me.Command5.TabStop = False
        Me.Command5.Text = "Clear"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'Lines2
        '
        Me.Lines2.BackColor = System.Drawing.Color.Yellow
        Me.Lines2.Location = New System.Drawing.Point(131, 87)
        Me.Lines2.Name = "Lines2"
        Me.Lines2.Size = New System.Drawing.Size(152, 20)
        Me.Lines2.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Street/Road/Av"
        '
        'Lines1
        '
        Me.Lines1.BackColor = System.Drawing.Color.Yellow
        Me.Lines1.Location = New System.Drawing.Point(131, 61)
        Me.Lines1.Name = "Lines1"
        Me.Lines1.Size = New System.Drawing.Size(152, 20)
        Me.Lines1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Building Name/No"
        '
        'Lines0
        '
        Me.Lines0.BackColor = System.Drawing.Color.Yellow
        Me.Lines0.Location = New System.Drawing.Point(131, 35)
        Me.Lines0.Name = "Lines0"
        Me.Lines0.Size = New System.Drawing.Size(152, 20)
        Me.Lines0.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Organisation Name"
        '
        'ClearError
        '
        Me.ClearError.Interval = 6000
        '
        'ImageListForTree
        '
        Me.ImageListForTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageListForTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListForTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 510)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.BuyMoreButton)
        Me.Controls.Add(Me.DownloadNewList)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AddressList)
        Me.Controls.Add(Me.ADVSearchButton)
        Me.Controls.Add(Me.InpPostcode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Command2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAddress"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InpPostcode As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ADVSearchButton As System.Windows.Forms.Button
    Friend WithEvents AddressList As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents DownloadNewList As System.Windows.Forms.Button
    Friend WithEvents BuyMoreButton As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lines2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lines1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lines0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents InpTownComb As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TopWarning As System.Windows.Forms.Label
    Friend WithEvents RightTopSectionWarning As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents ADVSearchLoadNewLists As System.Windows.Forms.Button
    Friend WithEvents ADVSearchFindButton As System.Windows.Forms.Button
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents BottomWarning As System.Windows.Forms.Label
    Friend WithEvents RightBottomSectionWarning As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents InpPostcodeComb As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents InpCountiesComb As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LoadCombos As System.Windows.Forms.Timer
    Friend WithEvents ClearError As System.Windows.Forms.Timer
    Friend WithEvents CriteriaLabel As System.Windows.Forms.Label
    Friend WithEvents ImageListForTree As System.Windows.Forms.ImageList
End Class
