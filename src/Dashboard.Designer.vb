<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dashboard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblNextFiring = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lstAmazonOrders = New System.Windows.Forms.ListBox()
        Me.lstOrderIDs = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMarketplaceID = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cmMarketplaceID = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSellerID = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtLWA_Access = New System.Windows.Forms.TextBox()
        Me.Txt_LWA_Secret = New System.Windows.Forms.TextBox()
        Me.TxtAWS_Access = New System.Windows.Forms.TextBox()
        Me.TxtAWS_Secret = New System.Windows.Forms.TextBox()
        Me.TxtRoleARN = New System.Windows.Forms.TextBox()
        Me.TxtAppID = New System.Windows.Forms.TextBox()
        Me.TxtRegionID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RefreshToken = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtProcessed = New System.Windows.Forms.TextBox()
        Me.lstHistory = New System.Windows.Forms.ListBox()
        Me.lstAddToHistory = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtInbound = New System.Windows.Forms.TextBox()
        Me.txtOutbound = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProgress
        '
        Me.lblProgress.AutoEllipsis = True
        Me.lblProgress.Location = New System.Drawing.Point(268, 460)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(437, 69)
        Me.lblProgress.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(724, 332)
        Me.TabControl1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.lblNextFiring)
        Me.TabPage1.Controls.Add(Me.lblTimer)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.lstAmazonOrders)
        Me.TabPage1.Controls.Add(Me.lstOrderIDs)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(716, 306)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Process"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 258)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Minutes till fire "
        '
        'lblNextFiring
        '
        Me.lblNextFiring.AutoSize = True
        Me.lblNextFiring.Location = New System.Drawing.Point(100, 258)
        Me.lblNextFiring.Name = "lblNextFiring"
        Me.lblNextFiring.Size = New System.Drawing.Size(13, 13)
        Me.lblNextFiring.TabIndex = 18
        Me.lblNextFiring.Text = "0"
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(49, 183)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(50, 13)
        Me.lblTimer.TabIndex = 17
        Me.lblTimer.Text = "Timer Off"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(52, 232)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton2.TabIndex = 16
        Me.RadioButton2.Text = "On"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(52, 209)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton1.TabIndex = 15
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Off"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(26, 54)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 28)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Update Inventory"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(26, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(109, 28)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Get Orders"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lstAmazonOrders
        '
        Me.lstAmazonOrders.FormattingEnabled = True
        Me.lstAmazonOrders.HorizontalScrollbar = True
        Me.lstAmazonOrders.Location = New System.Drawing.Point(164, 3)
        Me.lstAmazonOrders.Name = "lstAmazonOrders"
        Me.lstAmazonOrders.ScrollAlwaysVisible = True
        Me.lstAmazonOrders.Size = New System.Drawing.Size(546, 316)
        Me.lstAmazonOrders.TabIndex = 11
        '
        'lstOrderIDs
        '
        Me.lstOrderIDs.FormattingEnabled = True
        Me.lstOrderIDs.Location = New System.Drawing.Point(181, 3)
        Me.lstOrderIDs.Name = "lstOrderIDs"
        Me.lstOrderIDs.ScrollAlwaysVisible = True
        Me.lstOrderIDs.Size = New System.Drawing.Size(142, 303)
        Me.lstOrderIDs.TabIndex = 10
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(716, 306)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Credentials"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMarketplaceID)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.cmMarketplaceID)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtSellerID)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtLWA_Access)
        Me.GroupBox1.Controls.Add(Me.Txt_LWA_Secret)
        Me.GroupBox1.Controls.Add(Me.TxtAWS_Access)
        Me.GroupBox1.Controls.Add(Me.TxtAWS_Secret)
        Me.GroupBox1.Controls.Add(Me.TxtRoleARN)
        Me.GroupBox1.Controls.Add(Me.TxtAppID)
        Me.GroupBox1.Controls.Add(Me.TxtRegionID)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RefreshToken)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(20, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(671, 313)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'txtMarketplaceID
        '
        Me.txtMarketplaceID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarketplaceID.Location = New System.Drawing.Point(498, 104)
        Me.txtMarketplaceID.Name = "txtMarketplaceID"
        Me.txtMarketplaceID.Size = New System.Drawing.Size(100, 22)
        Me.txtMarketplaceID.TabIndex = 33
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Navy
        Me.Button4.Location = New System.Drawing.Point(449, 270)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(123, 30)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Save Credentials"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cmMarketplaceID
        '
        Me.cmMarketplaceID.DropDownHeight = 115
        Me.cmMarketplaceID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmMarketplaceID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmMarketplaceID.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmMarketplaceID.FormattingEnabled = True
        Me.cmMarketplaceID.IntegralHeight = False
        Me.cmMarketplaceID.ItemHeight = 16
        Me.cmMarketplaceID.Items.AddRange(New Object() {"Belgium", "Singapore", "SaudiArabia", "India", "UnitedArabEmirates", "Turkey", "Poland", "Egypt", "Sweden", "Italy", "Germany", "Netherlands", "Australia", "Japan", "UnitedKingdom", "Spain", "Brazil", "Mexico", "Canada", "US", "France"})
        Me.cmMarketplaceID.Location = New System.Drawing.Point(317, 104)
        Me.cmMarketplaceID.Name = "cmMarketplaceID"
        Me.cmMarketplaceID.Size = New System.Drawing.Size(175, 24)
        Me.cmMarketplaceID.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(314, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Marketplace ID"
        '
        'TxtSellerID
        '
        Me.TxtSellerID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSellerID.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtSellerID.Location = New System.Drawing.Point(317, 46)
        Me.TxtSellerID.Multiline = True
        Me.TxtSellerID.Name = "TxtSellerID"
        Me.TxtSellerID.Size = New System.Drawing.Size(266, 30)
        Me.TxtSellerID.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(310, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Seller ID"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(314, 255)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Region ID"
        '
        'TxtLWA_Access
        '
        Me.TxtLWA_Access.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLWA_Access.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtLWA_Access.Location = New System.Drawing.Point(6, 44)
        Me.TxtLWA_Access.Multiline = True
        Me.TxtLWA_Access.Name = "TxtLWA_Access"
        Me.TxtLWA_Access.Size = New System.Drawing.Size(297, 32)
        Me.TxtLWA_Access.TabIndex = 26
        '
        'Txt_LWA_Secret
        '
        Me.Txt_LWA_Secret.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_LWA_Secret.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Txt_LWA_Secret.Location = New System.Drawing.Point(6, 98)
        Me.Txt_LWA_Secret.Multiline = True
        Me.Txt_LWA_Secret.Name = "Txt_LWA_Secret"
        Me.Txt_LWA_Secret.Size = New System.Drawing.Size(293, 40)
        Me.Txt_LWA_Secret.TabIndex = 26
        '
        'TxtAWS_Access
        '
        Me.TxtAWS_Access.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAWS_Access.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtAWS_Access.Location = New System.Drawing.Point(6, 159)
        Me.TxtAWS_Access.Multiline = True
        Me.TxtAWS_Access.Name = "TxtAWS_Access"
        Me.TxtAWS_Access.Size = New System.Drawing.Size(297, 41)
        Me.TxtAWS_Access.TabIndex = 26
        '
        'TxtAWS_Secret
        '
        Me.TxtAWS_Secret.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAWS_Secret.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtAWS_Secret.Location = New System.Drawing.Point(6, 222)
        Me.TxtAWS_Secret.Multiline = True
        Me.TxtAWS_Secret.Name = "TxtAWS_Secret"
        Me.TxtAWS_Secret.Size = New System.Drawing.Size(293, 30)
        Me.TxtAWS_Secret.TabIndex = 26
        '
        'TxtRoleARN
        '
        Me.TxtRoleARN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRoleARN.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtRoleARN.Location = New System.Drawing.Point(6, 274)
        Me.TxtRoleARN.Multiline = True
        Me.TxtRoleARN.Name = "TxtRoleARN"
        Me.TxtRoleARN.Size = New System.Drawing.Size(292, 26)
        Me.TxtRoleARN.TabIndex = 26
        '
        'TxtAppID
        '
        Me.TxtAppID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAppID.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtAppID.Location = New System.Drawing.Point(317, 222)
        Me.TxtAppID.Multiline = True
        Me.TxtAppID.Name = "TxtAppID"
        Me.TxtAppID.Size = New System.Drawing.Size(292, 30)
        Me.TxtAppID.TabIndex = 26
        '
        'TxtRegionID
        '
        Me.TxtRegionID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegionID.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TxtRegionID.Location = New System.Drawing.Point(313, 274)
        Me.TxtRegionID.Multiline = True
        Me.TxtRegionID.Name = "TxtRegionID"
        Me.TxtRegionID.Size = New System.Drawing.Size(95, 26)
        Me.TxtRegionID.TabIndex = 26
        Me.TxtRegionID.Text = "us-east-1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(318, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "App ID"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 255)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Role ARN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(2, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "AWS Secret Access Key"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(5, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "AWS Access Key"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(3, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "LWA Secret Access Key"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1082, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 24)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "LWA Access Key"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(315, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 16)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Refresh Token"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "LWA Access Key"
        '
        'RefreshToken
        '
        Me.RefreshToken.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshToken.ForeColor = System.Drawing.SystemColors.GrayText
        Me.RefreshToken.Location = New System.Drawing.Point(318, 159)
        Me.RefreshToken.Multiline = True
        Me.RefreshToken.Name = "RefreshToken"
        Me.RefreshToken.Size = New System.Drawing.Size(342, 41)
        Me.RefreshToken.TabIndex = 14
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.txtOutbound)
        Me.TabPage3.Controls.Add(Me.txtInbound)
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.RadioButton9)
        Me.TabPage3.Controls.Add(Me.RadioButton8)
        Me.TabPage3.Controls.Add(Me.RadioButton7)
        Me.TabPage3.Controls.Add(Me.RadioButton6)
        Me.TabPage3.Controls.Add(Me.RadioButton5)
        Me.TabPage3.Controls.Add(Me.RadioButton4)
        Me.TabPage3.Controls.Add(Me.RadioButton3)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(716, 306)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(571, 252)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(106, 23)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Save Settings"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(38, 190)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton9.TabIndex = 7
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "Invoice Unconfirmed"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(38, 167)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton8.TabIndex = 6
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Cancelled"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(38, 144)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(103, 17)
        Me.RadioButton7.TabIndex = 5
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Partially Shipped"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(38, 121)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(116, 17)
        Me.RadioButton6.TabIndex = 4
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Pending Availability"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(38, 98)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Pending"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(38, 75)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Unshipped"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(38, 52)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Shipped"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(35, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(197, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Select Order Status To Download"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(297, 350)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'txtProcessed
        '
        Me.txtProcessed.Location = New System.Drawing.Point(16, 346)
        Me.txtProcessed.Multiline = True
        Me.txtProcessed.Name = "txtProcessed"
        Me.txtProcessed.Size = New System.Drawing.Size(698, 20)
        Me.txtProcessed.TabIndex = 13
        '
        'lstHistory
        '
        Me.lstHistory.FormattingEnabled = True
        Me.lstHistory.Location = New System.Drawing.Point(171, 346)
        Me.lstHistory.Name = "lstHistory"
        Me.lstHistory.Size = New System.Drawing.Size(120, 95)
        Me.lstHistory.TabIndex = 14
        Me.lstHistory.Visible = False
        '
        'lstAddToHistory
        '
        Me.lstAddToHistory.FormattingEnabled = True
        Me.lstAddToHistory.Location = New System.Drawing.Point(54, 346)
        Me.lstAddToHistory.Name = "lstAddToHistory"
        Me.lstAddToHistory.Size = New System.Drawing.Size(120, 95)
        Me.lstAddToHistory.TabIndex = 15
        Me.lstAddToHistory.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'txtInbound
        '
        Me.txtInbound.Location = New System.Drawing.Point(255, 95)
        Me.txtInbound.Name = "txtInbound"
        Me.txtInbound.Size = New System.Drawing.Size(421, 20)
        Me.txtInbound.TabIndex = 9
        Me.txtInbound.Visible = False
        '
        'txtOutbound
        '
        Me.txtOutbound.Location = New System.Drawing.Point(255, 141)
        Me.txtOutbound.Name = "txtOutbound"
        Me.txtOutbound.Size = New System.Drawing.Size(421, 20)
        Me.txtOutbound.TabIndex = 10
        Me.txtOutbound.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(252, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(189, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Inbound folder - leave blank for default"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(252, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(197, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Outbound folder - leave blank for default"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(252, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(420, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "If one is used, both must be used.  Default location is C:\DorreRia\AMTU2\Inboun" &
    "d"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(252, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(282, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "DorreRia adds \inbound and \outbound to your setting"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(252, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(289, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "See release notes for setting inbound and outbound pathing"
        Me.Label18.Visible = False
        '
        'Dashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 371)
        Me.Controls.Add(Me.lstHistory)
        Me.Controls.Add(Me.lstAddToHistory)
        Me.Controls.Add(Me.txtProcessed)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximumSize = New System.Drawing.Size(764, 410)
        Me.MinimumSize = New System.Drawing.Size(764, 410)
        Me.Name = "Dashboard"
        Me.Text = "DorreRia™ AMTU3"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProgress As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents lstAmazonOrders As ListBox
    Friend WithEvents lstOrderIDs As ListBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button4 As Button
    Friend WithEvents cmMarketplaceID As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtSellerID As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtLWA_Access As TextBox
    Friend WithEvents Txt_LWA_Secret As TextBox
    Friend WithEvents TxtAWS_Access As TextBox
    Friend WithEvents TxtAWS_Secret As TextBox
    Friend WithEvents TxtRoleARN As TextBox
    Friend WithEvents TxtAppID As TextBox
    Friend WithEvents TxtRegionID As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents RefreshToken As TextBox
    Friend WithEvents txtProcessed As TextBox
    Friend WithEvents lstHistory As ListBox
    Friend WithEvents lstAddToHistory As ListBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lblTimer As Label
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents lblNextFiring As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents txtMarketplaceID As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtOutbound As TextBox
    Friend WithEvents txtInbound As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
End Class
