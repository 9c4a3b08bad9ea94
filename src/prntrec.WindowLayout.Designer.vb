Partial Class prntrec
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(prntrec))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.news_show = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.dat = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.tim = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblCompanyAddress = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SetupManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateBuyerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateContractorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateFinisherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateOtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PersonsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductionUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinishingsTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MaterialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChemicalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MaterialSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CollectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SizeSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApplicationSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyersOrderSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendorOrderSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Maporder = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyerOrderPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueOrderPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DyeingOrderPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialOrderPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialPurchasePrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarpetBazarPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarpetBazarPrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarpetPurchaseBillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinishingChallanPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicePrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalInvPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendorOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendorOrderSheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveFromVendorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitVendorOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialStockToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialRequirementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnMaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DyingTwistingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Dreport = New System.Windows.Forms.ToolStripMenuItem()
        Me.Dlegr = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapOrderDesignerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapIssueWeaverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellPurhaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseCarpetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellCarpetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderMaterialPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderMaterialPurchaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceivePurchaseOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompleteOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueReceiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinishingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialStockToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueMaterialToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialConsumptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwistingDyingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IssueToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiveToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarpetPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialsToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdreMaterialPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceivePurchaseOrderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderPurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MerchantOrderSalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductionStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusUptoShipSailingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicePackingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblyear = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.shownews = New System.ComponentModel.BackgroundWorker()
        Me.displaynewsdata = New System.Windows.Forms.Timer(Me.components)
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CadetBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1379, 898)
        Me.Panel1.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Panel28)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(250, 50)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1127, 730)
        Me.Panel10.TabIndex = 4
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel28.BackgroundImage = CType(resources.GetObject("Panel28.BackgroundImage"), System.Drawing.Image)
        Me.Panel28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.Panel6)
        Me.Panel28.Controls.Add(Me.Panel27)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel28.Location = New System.Drawing.Point(0, 0)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(1125, 728)
        Me.Panel28.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.ListView3)
        Me.Panel6.Controls.Add(Me.ListView2)
        Me.Panel6.Controls.Add(Me.Button15)
        Me.Panel6.Controls.Add(Me.Button16)
        Me.Panel6.Controls.Add(Me.ComboBox1)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.ListView1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 34)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1123, 692)
        Me.Panel6.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(1, -5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 34)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "All Order Issue Balance"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(691, -4)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(297, 34)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Weaving Order Balance"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(1163, -5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(297, 34)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "All Order Packing Balance"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView3
        '
        Me.ListView3.BackColor = System.Drawing.Color.SeaShell
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(1073, 31)
        Me.ListView3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(489, 650)
        Me.ListView3.TabIndex = 17
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.SystemColors.Info
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(579, 31)
        Me.ListView2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(489, 650)
        Me.ListView2.TabIndex = 16
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(587, 0)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(77, 28)
        Me.Button15.TabIndex = 15
        Me.Button15.Text = "&Close"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(497, 0)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(77, 28)
        Me.Button16.TabIndex = 14
        Me.Button16.Text = "&Print"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(309, 2)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(160, 24)
        Me.ComboBox1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(224, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Buyer Code"
        '
        'ListView1
        '
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(1, 31)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(572, 650)
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Panel27
        '
        Me.Panel27.BackgroundImage = My.Resources.Resources.head_blue
        Me.Panel27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel27.Controls.Add(Me.Label3)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel27.Location = New System.Drawing.Point(0, 0)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(1123, 34)
        Me.Panel27.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1123, 34)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "For All Order Balance Report Click Here"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel22)
        Me.Panel9.Controls.Add(Me.Panel24)
        Me.Panel9.Controls.Add(Me.Panel23)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Location = New System.Drawing.Point(250, 780)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1127, 98)
        Me.Panel9.TabIndex = 3
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel22.BackgroundImage = CType(resources.GetObject("Panel22.BackgroundImage"), System.Drawing.Image)
        Me.Panel22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(191, 96)
        Me.Panel22.TabIndex = 0
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label2)
        Me.Panel24.Controls.Add(Me.news_show)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(1125, 96)
        Me.Panel24.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 32)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1123, 62)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "http://www.sample-systems.example,  mail : info@sample-systems.example 5550100001 , 5550100002 , " & _
    "5550100003"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'news_show
        '
        Me.news_show.BackColor = System.Drawing.Color.WhiteSmoke
        Me.news_show.Dock = System.Windows.Forms.DockStyle.Fill
        Me.news_show.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.news_show.ForeColor = System.Drawing.Color.Maroon
        Me.news_show.Location = New System.Drawing.Point(0, 0)
        Me.news_show.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.news_show.Name = "news_show"
        Me.news_show.Size = New System.Drawing.Size(1123, 94)
        Me.news_show.TabIndex = 0
        Me.news_show.Text = "Not Connected To Internet"
        Me.news_show.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Location = New System.Drawing.Point(192, 50)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(961, 12)
        Me.Panel23.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel19)
        Me.Panel8.Controls.Add(Me.Panel17)
        Me.Panel8.Controls.Add(Me.Panel16)
        Me.Panel8.Controls.Add(Me.Panel15)
        Me.Panel8.Controls.Add(Me.Panel14)
        Me.Panel8.Controls.Add(Me.Panel13)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(0, 50)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(250, 828)
        Me.Panel8.TabIndex = 2
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel19.Controls.Add(Me.Button25)
        Me.Panel19.Controls.Add(Me.Button6)
        Me.Panel19.Controls.Add(Me.Button9)
        Me.Panel19.Controls.Add(Me.Button22)
        Me.Panel19.Controls.Add(Me.Button7)
        Me.Panel19.Controls.Add(Me.Button21)
        Me.Panel19.Controls.Add(Me.Button17)
        Me.Panel19.Controls.Add(Me.Button18)
        Me.Panel19.Controls.Add(Me.Button10)
        Me.Panel19.Controls.Add(Me.Button20)
        Me.Panel19.Controls.Add(Me.Button11)
        Me.Panel19.Controls.Add(Me.Button19)
        Me.Panel19.Controls.Add(Me.Button13)
        Me.Panel19.Controls.Add(Me.Button14)
        Me.Panel19.Controls.Add(Me.Button12)
        Me.Panel19.Controls.Add(Me.Panel4)
        Me.Panel19.Controls.Add(Me.Panel3)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.Panel21)
        Me.Panel19.Controls.Add(Me.Button23)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel19.Location = New System.Drawing.Point(28, 56)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(192, 526)
        Me.Panel19.TabIndex = 10
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Snow
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Navy
        Me.Button6.Location = New System.Drawing.Point(0, 71)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(192, 31)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "&Data Entry"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Snow
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Navy
        Me.Button9.Location = New System.Drawing.Point(0, 112)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(192, 31)
        Me.Button9.TabIndex = 13
        Me.Button9.Text = "&Setup"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Lavender
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.Navy
        Me.Button22.Location = New System.Drawing.Point(0, 124)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(192, 31)
        Me.Button22.TabIndex = 23
        Me.Button22.Text = "&Dyeing Issue"
        Me.Button22.UseVisualStyleBackColor = False
        Me.Button22.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Snow
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Navy
        Me.Button7.Location = New System.Drawing.Point(0, 154)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(192, 31)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "&Finishing"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Cornsilk
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.Navy
        Me.Button21.Location = New System.Drawing.Point(0, 328)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(192, 33)
        Me.Button21.TabIndex = 22
        Me.Button21.Text = "Contractor P O Bal."
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Lavender
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.Navy
        Me.Button17.Location = New System.Drawing.Point(0, 93)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(192, 31)
        Me.Button17.TabIndex = 18
        Me.Button17.Text = "&Purchase Material"
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button17.Visible = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Lavender
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Navy
        Me.Button18.Location = New System.Drawing.Point(0, 62)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(192, 31)
        Me.Button18.TabIndex = 21
        Me.Button18.Text = "&Design Lagat"
        Me.Button18.UseVisualStyleBackColor = False
        Me.Button18.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Cornsilk
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Navy
        Me.Button10.Location = New System.Drawing.Point(0, 361)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(192, 33)
        Me.Button10.TabIndex = 14
        Me.Button10.Text = "Buyer P O Balance"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Lavender
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.Navy
        Me.Button20.Location = New System.Drawing.Point(0, 31)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(192, 31)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "&Create Order Sheet"
        Me.Button20.UseVisualStyleBackColor = False
        Me.Button20.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Cornsilk
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Navy
        Me.Button11.Location = New System.Drawing.Point(0, 394)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(192, 33)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "Find Carpet"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Lavender
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.Navy
        Me.Button19.Location = New System.Drawing.Point(0, 0)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(192, 31)
        Me.Button19.TabIndex = 20
        Me.Button19.Text = "Create Buyer"
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button19.Visible = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Cornsilk
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Navy
        Me.Button13.Location = New System.Drawing.Point(0, 427)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(192, 33)
        Me.Button13.TabIndex = 17
        Me.Button13.Text = "&Make Bill"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Cornsilk
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.Navy
        Me.Button14.Location = New System.Drawing.Point(0, 460)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(192, 33)
        Me.Button14.TabIndex = 15
        Me.Button14.Text = "&Print Barcode"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Cornsilk
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Navy
        Me.Button12.Location = New System.Drawing.Point(0, 493)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(192, 33)
        Me.Button12.TabIndex = 16
        Me.Button12.Text = "&Payment Report"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(0, 196)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(192, 123)
        Me.Panel4.TabIndex = 14
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button24)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Location = New System.Drawing.Point(0, -29)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(192, 152)
        Me.Panel5.TabIndex = 15
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Snow
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.Navy
        Me.Button24.Location = New System.Drawing.Point(0, 74)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(192, 31)
        Me.Button24.TabIndex = 12
        Me.Button24.Text = "GST Re&ports"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Snow
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Navy
        Me.Button8.Location = New System.Drawing.Point(0, 31)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(192, 31)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "Re&ports"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(0, 143)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(192, 16)
        Me.Panel3.TabIndex = 12
        '
        'Panel20
        '
        Me.Panel20.Location = New System.Drawing.Point(0, 90)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(192, 16)
        Me.Panel20.TabIndex = 10
        '
        'Panel21
        '
        Me.Panel21.Location = New System.Drawing.Point(0, 37)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(192, 16)
        Me.Panel21.TabIndex = 8
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Lavender
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.Navy
        Me.Button23.Location = New System.Drawing.Point(0, 155)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(192, 31)
        Me.Button23.TabIndex = 24
        Me.Button23.Text = "&Issue Order"
        Me.Button23.UseVisualStyleBackColor = False
        Me.Button23.Visible = False
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.dat)
        Me.Panel17.Controls.Add(Me.Panel26)
        Me.Panel17.Controls.Add(Me.tim)
        Me.Panel17.Controls.Add(Me.Panel25)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(28, 0)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(192, 56)
        Me.Panel17.TabIndex = 8
        '
        'dat
        '
        Me.dat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dat.Location = New System.Drawing.Point(0, 29)
        Me.dat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dat.Name = "dat"
        Me.dat.Size = New System.Drawing.Size(191, 26)
        Me.dat.TabIndex = 4
        Me.dat.Text = "DD/MM/YYYY"
        Me.dat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel26.Location = New System.Drawing.Point(0, 78)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(192, 12)
        Me.Panel26.TabIndex = 2
        '
        'tim
        '
        Me.tim.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tim.Location = New System.Drawing.Point(0, 0)
        Me.tim.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tim.Name = "tim"
        Me.tim.Size = New System.Drawing.Size(191, 29)
        Me.tim.TabIndex = 0
        Me.tim.Text = "HH:MM:SS"
        Me.tim.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(192, 16)
        Me.Panel25.TabIndex = 1
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel16.Controls.Add(Me.Button5)
        Me.Panel16.Controls.Add(Me.Button4)
        Me.Panel16.Controls.Add(Me.Button3)
        Me.Panel16.Controls.Add(Me.Button2)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(28, 590)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(192, 153)
        Me.Panel16.TabIndex = 7
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Honeydew
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Navy
        Me.Button5.Location = New System.Drawing.Point(0, 5)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(192, 37)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Company &Option"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Honeydew
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Navy
        Me.Button4.Location = New System.Drawing.Point(0, 42)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(192, 37)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "&Restore && Backup"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Honeydew
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Navy
        Me.Button3.Location = New System.Drawing.Point(0, 79)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(192, 37)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "&Configuration"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Honeydew
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Navy
        Me.Button2.Location = New System.Drawing.Point(0, 116)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(192, 37)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Help"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel15.Location = New System.Drawing.Point(28, 743)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(192, 20)
        Me.Panel15.TabIndex = 6
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button1)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(28, 763)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(192, 43)
        Me.Panel14.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Honeydew
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(192, 43)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "E&xit"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(28, 806)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(192, 20)
        Me.Panel13.TabIndex = 3
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel12.Location = New System.Drawing.Point(220, 0)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(28, 826)
        Me.Panel12.TabIndex = 2
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(28, 826)
        Me.Panel11.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 878)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1377, 18)
        Me.Panel7.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblCompanyAddress)
        Me.Panel2.Controls.Add(Me.MenuStrip1)
        Me.Panel2.Controls.Add(Me.lblyear)
        Me.Panel2.Controls.Add(Me.lblCompanyName)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1377, 50)
        Me.Panel2.TabIndex = 0
        '
        'lblCompanyAddress
        '
        Me.lblCompanyAddress.BackColor = System.Drawing.Color.Lavender
        Me.lblCompanyAddress.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblCompanyAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyAddress.ForeColor = System.Drawing.Color.Purple
        Me.lblCompanyAddress.Location = New System.Drawing.Point(747, 0)
        Me.lblCompanyAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyAddress.Name = "lblCompanyAddress"
        Me.lblCompanyAddress.Size = New System.Drawing.Size(503, 48)
        Me.lblCompanyAddress.TabIndex = 3
        Me.lblCompanyAddress.Text = "http://www.sample-systems.example, mail : info@sample-systems.example"
        Me.lblCompanyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupManagementToolStripMenuItem, Me.OrderSheetToolStripMenuItem, Me.VendorOrderToolStripMenuItem, Me.MaterialsToolStripMenuItem1, Me.SellPurhaseToolStripMenuItem, Me.ReportsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(261, 9)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(696, 31)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SetupManagementToolStripMenuItem
        '
        Me.SetupManagementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyOptionsToolStripMenuItem, Me.ToolStripMenuItem1, Me.PersonsToolStripMenuItem, Me.ToolStripMenuItem4, Me.ProductionUnitToolStripMenuItem, Me.FinishingsTypeToolStripMenuItem, Me.ToolStripMenuItem5, Me.MaterialsToolStripMenuItem, Me.ToolStripMenuItem7, Me.CollectionsToolStripMenuItem, Me.SizeSettingsToolStripMenuItem, Me.ToolStripMenuItem8, Me.ApplicationSettingToolStripMenuItem, Me.LogOffToolStripMenuItem, Me.ToolStripMenuItem9, Me.ExitToolStripMenuItem})
        Me.SetupManagementToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupManagementToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SetupManagementToolStripMenuItem.Name = "SetupManagementToolStripMenuItem"
        Me.SetupManagementToolStripMenuItem.Size = New System.Drawing.Size(192, 27)
        Me.SetupManagementToolStripMenuItem.Text = "&Setup && Management"
        '
        'CompanyOptionsToolStripMenuItem
        '
        Me.CompanyOptionsToolStripMenuItem.Name = "CompanyOptionsToolStripMenuItem"
        Me.CompanyOptionsToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CompanyOptionsToolStripMenuItem.Text = "Company &Options"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(222, 6)
        '
        'PersonsToolStripMenuItem
        '
        Me.PersonsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateBuyerToolStripMenuItem, Me.CreateContractorToolStripMenuItem, Me.CreateFinisherToolStripMenuItem, Me.ToolStripMenuItem2, Me.CreateOtherToolStripMenuItem, Me.ToolStripMenuItem3, Me.PersonsListToolStripMenuItem})
        Me.PersonsToolStripMenuItem.Name = "PersonsToolStripMenuItem"
        Me.PersonsToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.PersonsToolStripMenuItem.Text = "&Create Persons"
        '
        'CreateBuyerToolStripMenuItem
        '
        Me.CreateBuyerToolStripMenuItem.Name = "CreateBuyerToolStripMenuItem"
        Me.CreateBuyerToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CreateBuyerToolStripMenuItem.Text = "Create &Buyer"
        '
        'CreateContractorToolStripMenuItem
        '
        Me.CreateContractorToolStripMenuItem.Name = "CreateContractorToolStripMenuItem"
        Me.CreateContractorToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CreateContractorToolStripMenuItem.Text = "Create &Contractor"
        '
        'CreateFinisherToolStripMenuItem
        '
        Me.CreateFinisherToolStripMenuItem.Name = "CreateFinisherToolStripMenuItem"
        Me.CreateFinisherToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CreateFinisherToolStripMenuItem.Text = "Create &Finisher"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 6)
        '
        'CreateOtherToolStripMenuItem
        '
        Me.CreateOtherToolStripMenuItem.Name = "CreateOtherToolStripMenuItem"
        Me.CreateOtherToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CreateOtherToolStripMenuItem.Text = "Create &Other"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(222, 6)
        '
        'PersonsListToolStripMenuItem
        '
        Me.PersonsListToolStripMenuItem.Name = "PersonsListToolStripMenuItem"
        Me.PersonsListToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.PersonsListToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.PersonsListToolStripMenuItem.Text = "Persons &List"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(222, 6)
        '
        'ProductionUnitToolStripMenuItem
        '
        Me.ProductionUnitToolStripMenuItem.Name = "ProductionUnitToolStripMenuItem"
        Me.ProductionUnitToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.ProductionUnitToolStripMenuItem.Text = "Production &Unit"
        '
        'FinishingsTypeToolStripMenuItem
        '
        Me.FinishingsTypeToolStripMenuItem.Name = "FinishingsTypeToolStripMenuItem"
        Me.FinishingsTypeToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.FinishingsTypeToolStripMenuItem.Text = "&Finishings Type"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(222, 6)
        '
        'MaterialsToolStripMenuItem
        '
        Me.MaterialsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripMenuItem, Me.ColorsToolStripMenuItem, Me.ChemicalsToolStripMenuItem, Me.ToolStripMenuItem6, Me.MaterialSettingsToolStripMenuItem})
        Me.MaterialsToolStripMenuItem.Name = "MaterialsToolStripMenuItem"
        Me.MaterialsToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.MaterialsToolStripMenuItem.Text = "&Materials"
        '
        'ItemsToolStripMenuItem
        '
        Me.ItemsToolStripMenuItem.Name = "ItemsToolStripMenuItem"
        Me.ItemsToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.ItemsToolStripMenuItem.Text = "&Items"
        '
        'ColorsToolStripMenuItem
        '
        Me.ColorsToolStripMenuItem.Name = "ColorsToolStripMenuItem"
        Me.ColorsToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.ColorsToolStripMenuItem.Text = "&Colors"
        '
        'ChemicalsToolStripMenuItem
        '
        Me.ChemicalsToolStripMenuItem.Name = "ChemicalsToolStripMenuItem"
        Me.ChemicalsToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.ChemicalsToolStripMenuItem.Text = "C&hemicals"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(205, 6)
        '
        'MaterialSettingsToolStripMenuItem
        '
        Me.MaterialSettingsToolStripMenuItem.Name = "MaterialSettingsToolStripMenuItem"
        Me.MaterialSettingsToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.MaterialSettingsToolStripMenuItem.Text = "Material &Settings"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(222, 6)
        '
        'CollectionsToolStripMenuItem
        '
        Me.CollectionsToolStripMenuItem.Name = "CollectionsToolStripMenuItem"
        Me.CollectionsToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.CollectionsToolStripMenuItem.Text = "&Collections"
        '
        'SizeSettingsToolStripMenuItem
        '
        Me.SizeSettingsToolStripMenuItem.Name = "SizeSettingsToolStripMenuItem"
        Me.SizeSettingsToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.SizeSettingsToolStripMenuItem.Text = "&Size Settings"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(222, 6)
        '
        'ApplicationSettingToolStripMenuItem
        '
        Me.ApplicationSettingToolStripMenuItem.Name = "ApplicationSettingToolStripMenuItem"
        Me.ApplicationSettingToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.ApplicationSettingToolStripMenuItem.Text = "&Application Setting"
        '
        'LogOffToolStripMenuItem
        '
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.LogOffToolStripMenuItem.Text = "Log off"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(222, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(225, 28)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'OrderSheetToolStripMenuItem
        '
        Me.OrderSheetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyersOrderSheetToolStripMenuItem, Me.VendorOrderSheetToolStripMenuItem, Me.Maporder, Me.BuyerOrderPrintToolStripMenuItem, Me.IssueOrderPrintToolStripMenuItem, Me.DyeingOrderPrintToolStripMenuItem, Me.MaterialOrderPrintToolStripMenuItem, Me.MaterialPurchasePrintToolStripMenuItem, Me.CarpetBazarPrintToolStripMenuItem, Me.CarpetBazarPrintToolStripMenuItem1, Me.CarpetPurchaseBillToolStripMenuItem, Me.FinishingChallanPrintToolStripMenuItem, Me.InvoicePrintToolStripMenuItem, Me.LocalInvPrintToolStripMenuItem})
        Me.OrderSheetToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderSheetToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.OrderSheetToolStripMenuItem.Name = "OrderSheetToolStripMenuItem"
        Me.OrderSheetToolStripMenuItem.Size = New System.Drawing.Size(114, 27)
        Me.OrderSheetToolStripMenuItem.Text = "&Order Sheet"
        '
        'BuyersOrderSheetToolStripMenuItem
        '
        Me.BuyersOrderSheetToolStripMenuItem.Name = "BuyersOrderSheetToolStripMenuItem"
        Me.BuyersOrderSheetToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.BuyersOrderSheetToolStripMenuItem.Text = "Buyer Order Sheet"
        '
        'VendorOrderSheetToolStripMenuItem
        '
        Me.VendorOrderSheetToolStripMenuItem.Name = "VendorOrderSheetToolStripMenuItem"
        Me.VendorOrderSheetToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.VendorOrderSheetToolStripMenuItem.Text = "Issue Order Sheet"
        '
        'Maporder
        '
        Me.Maporder.Name = "Maporder"
        Me.Maporder.Size = New System.Drawing.Size(257, 28)
        Me.Maporder.Text = "Map Order/ Rec"
        '
        'BuyerOrderPrintToolStripMenuItem
        '
        Me.BuyerOrderPrintToolStripMenuItem.Name = "BuyerOrderPrintToolStripMenuItem"
        Me.BuyerOrderPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.BuyerOrderPrintToolStripMenuItem.Text = "Buyer Order Print"
        '
        'IssueOrderPrintToolStripMenuItem
        '
        Me.IssueOrderPrintToolStripMenuItem.Name = "IssueOrderPrintToolStripMenuItem"
        Me.IssueOrderPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.IssueOrderPrintToolStripMenuItem.Text = "Issue Order Print"
        '
        'DyeingOrderPrintToolStripMenuItem
        '
        Me.DyeingOrderPrintToolStripMenuItem.Name = "DyeingOrderPrintToolStripMenuItem"
        Me.DyeingOrderPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.DyeingOrderPrintToolStripMenuItem.Text = "Dyeing Order Print"
        '
        'MaterialOrderPrintToolStripMenuItem
        '
        Me.MaterialOrderPrintToolStripMenuItem.Name = "MaterialOrderPrintToolStripMenuItem"
        Me.MaterialOrderPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.MaterialOrderPrintToolStripMenuItem.Text = "Material Order Print"
        '
        'MaterialPurchasePrintToolStripMenuItem
        '
        Me.MaterialPurchasePrintToolStripMenuItem.Name = "MaterialPurchasePrintToolStripMenuItem"
        Me.MaterialPurchasePrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.MaterialPurchasePrintToolStripMenuItem.Text = "Material Purchase Print"
        '
        'CarpetBazarPrintToolStripMenuItem
        '
        Me.CarpetBazarPrintToolStripMenuItem.Name = "CarpetBazarPrintToolStripMenuItem"
        Me.CarpetBazarPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.CarpetBazarPrintToolStripMenuItem.Text = "Carpet Bazar Report"
        '
        'CarpetBazarPrintToolStripMenuItem1
        '
        Me.CarpetBazarPrintToolStripMenuItem1.Name = "CarpetBazarPrintToolStripMenuItem1"
        Me.CarpetBazarPrintToolStripMenuItem1.Size = New System.Drawing.Size(257, 28)
        Me.CarpetBazarPrintToolStripMenuItem1.Text = "Carpet Bazar Print"
        '
        'CarpetPurchaseBillToolStripMenuItem
        '
        Me.CarpetPurchaseBillToolStripMenuItem.Name = "CarpetPurchaseBillToolStripMenuItem"
        Me.CarpetPurchaseBillToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.CarpetPurchaseBillToolStripMenuItem.Text = "Carpet Purchase Bill"
        '
        'FinishingChallanPrintToolStripMenuItem
        '
        Me.FinishingChallanPrintToolStripMenuItem.Name = "FinishingChallanPrintToolStripMenuItem"
        Me.FinishingChallanPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.FinishingChallanPrintToolStripMenuItem.Text = "Finishing Challan Print"
        '
        'InvoicePrintToolStripMenuItem
        '
        Me.InvoicePrintToolStripMenuItem.Name = "InvoicePrintToolStripMenuItem"
        Me.InvoicePrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.InvoicePrintToolStripMenuItem.Text = "Invoice Print"
        '
        'LocalInvPrintToolStripMenuItem
        '
        Me.LocalInvPrintToolStripMenuItem.Name = "LocalInvPrintToolStripMenuItem"
        Me.LocalInvPrintToolStripMenuItem.Size = New System.Drawing.Size(257, 28)
        Me.LocalInvPrintToolStripMenuItem.Text = "Local Inv. Print"
        '
        'VendorOrderToolStripMenuItem
        '
        Me.VendorOrderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VendorOrderSheetToolStripMenuItem1, Me.ReceiveFromVendorToolStripMenuItem, Me.SplitVendorOrderToolStripMenuItem})
        Me.VendorOrderToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VendorOrderToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.VendorOrderToolStripMenuItem.Name = "VendorOrderToolStripMenuItem"
        Me.VendorOrderToolStripMenuItem.Size = New System.Drawing.Size(84, 27)
        Me.VendorOrderToolStripMenuItem.Text = "&Vendors"
        '
        'VendorOrderSheetToolStripMenuItem1
        '
        Me.VendorOrderSheetToolStripMenuItem1.Name = "VendorOrderSheetToolStripMenuItem1"
        Me.VendorOrderSheetToolStripMenuItem1.Size = New System.Drawing.Size(241, 28)
        Me.VendorOrderSheetToolStripMenuItem1.Text = "Vendor Order Sheet"
        '
        'ReceiveFromVendorToolStripMenuItem
        '
        Me.ReceiveFromVendorToolStripMenuItem.Name = "ReceiveFromVendorToolStripMenuItem"
        Me.ReceiveFromVendorToolStripMenuItem.Size = New System.Drawing.Size(241, 28)
        Me.ReceiveFromVendorToolStripMenuItem.Text = "Receive From Vendor"
        '
        'SplitVendorOrderToolStripMenuItem
        '
        Me.SplitVendorOrderToolStripMenuItem.Name = "SplitVendorOrderToolStripMenuItem"
        Me.SplitVendorOrderToolStripMenuItem.Size = New System.Drawing.Size(241, 28)
        Me.SplitVendorOrderToolStripMenuItem.Text = "Make Bill"
        '
        'MaterialsToolStripMenuItem1
        '
        Me.MaterialsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialStockToolStripMenuItem, Me.MaterialSettingToolStripMenuItem, Me.MaterialRequirementsToolStripMenuItem, Me.IssueMaterialToolStripMenuItem, Me.ReturnMaterialToolStripMenuItem, Me.DyingTwistingToolStripMenuItem, Me.MapToolStripMenuItem})
        Me.MaterialsToolStripMenuItem1.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialsToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.MaterialsToolStripMenuItem1.Name = "MaterialsToolStripMenuItem1"
        Me.MaterialsToolStripMenuItem1.Size = New System.Drawing.Size(91, 27)
        Me.MaterialsToolStripMenuItem1.Text = "&Materials"
        '
        'MaterialStockToolStripMenuItem
        '
        Me.MaterialStockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialOrderToolStripMenuItem, Me.MaterialPurchaseToolStripMenuItem, Me.MaterialStockToolStripMenuItem2})
        Me.MaterialStockToolStripMenuItem.Name = "MaterialStockToolStripMenuItem"
        Me.MaterialStockToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.MaterialStockToolStripMenuItem.Text = "Material Stock"
        '
        'MaterialOrderToolStripMenuItem
        '
        Me.MaterialOrderToolStripMenuItem.Name = "MaterialOrderToolStripMenuItem"
        Me.MaterialOrderToolStripMenuItem.Size = New System.Drawing.Size(216, 28)
        Me.MaterialOrderToolStripMenuItem.Text = "Material Order"
        '
        'MaterialPurchaseToolStripMenuItem
        '
        Me.MaterialPurchaseToolStripMenuItem.Name = "MaterialPurchaseToolStripMenuItem"
        Me.MaterialPurchaseToolStripMenuItem.Size = New System.Drawing.Size(216, 28)
        Me.MaterialPurchaseToolStripMenuItem.Text = "Material Purchase"
        '
        'MaterialStockToolStripMenuItem2
        '
        Me.MaterialStockToolStripMenuItem2.Name = "MaterialStockToolStripMenuItem2"
        Me.MaterialStockToolStripMenuItem2.Size = New System.Drawing.Size(216, 28)
        Me.MaterialStockToolStripMenuItem2.Text = "Material Stock"
        '
        'MaterialSettingToolStripMenuItem
        '
        Me.MaterialSettingToolStripMenuItem.Name = "MaterialSettingToolStripMenuItem"
        Me.MaterialSettingToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.MaterialSettingToolStripMenuItem.Text = "Material Setting"
        '
        'MaterialRequirementsToolStripMenuItem
        '
        Me.MaterialRequirementsToolStripMenuItem.Name = "MaterialRequirementsToolStripMenuItem"
        Me.MaterialRequirementsToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.MaterialRequirementsToolStripMenuItem.Text = "Material Requirements"
        '
        'IssueMaterialToolStripMenuItem
        '
        Me.IssueMaterialToolStripMenuItem.Name = "IssueMaterialToolStripMenuItem"
        Me.IssueMaterialToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.IssueMaterialToolStripMenuItem.Text = "Issue Material"
        '
        'ReturnMaterialToolStripMenuItem
        '
        Me.ReturnMaterialToolStripMenuItem.Name = "ReturnMaterialToolStripMenuItem"
        Me.ReturnMaterialToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.ReturnMaterialToolStripMenuItem.Text = "Return Material"
        '
        'DyingTwistingToolStripMenuItem
        '
        Me.DyingTwistingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IssueToolStripMenuItem, Me.ReceiveToolStripMenuItem, Me.Dreport, Me.Dlegr})
        Me.DyingTwistingToolStripMenuItem.Name = "DyingTwistingToolStripMenuItem"
        Me.DyingTwistingToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.DyingTwistingToolStripMenuItem.Text = "Dying && Twisting"
        '
        'IssueToolStripMenuItem
        '
        Me.IssueToolStripMenuItem.Name = "IssueToolStripMenuItem"
        Me.IssueToolStripMenuItem.Size = New System.Drawing.Size(153, 28)
        Me.IssueToolStripMenuItem.Text = "Issue"
        '
        'ReceiveToolStripMenuItem
        '
        Me.ReceiveToolStripMenuItem.Name = "ReceiveToolStripMenuItem"
        Me.ReceiveToolStripMenuItem.Size = New System.Drawing.Size(153, 28)
        Me.ReceiveToolStripMenuItem.Text = "Receive"
        '
        'Dreport
        '
        Me.Dreport.Name = "Dreport"
        Me.Dreport.Size = New System.Drawing.Size(153, 28)
        Me.Dreport.Text = "D. Report"
        '
        'Dlegr
        '
        Me.Dlegr.Name = "Dlegr"
        Me.Dlegr.Size = New System.Drawing.Size(153, 28)
        Me.Dlegr.Text = "D. Ledger"
        '
        'MapToolStripMenuItem
        '
        Me.MapToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapOrderDesignerToolStripMenuItem, Me.MapIssueWeaverToolStripMenuItem})
        Me.MapToolStripMenuItem.Name = "MapToolStripMenuItem"
        Me.MapToolStripMenuItem.Size = New System.Drawing.Size(252, 28)
        Me.MapToolStripMenuItem.Text = "Map"
        '
        'MapOrderDesignerToolStripMenuItem
        '
        Me.MapOrderDesignerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderToolStripMenuItem, Me.ReceiveToolStripMenuItem1})
        Me.MapOrderDesignerToolStripMenuItem.Name = "MapOrderDesignerToolStripMenuItem"
        Me.MapOrderDesignerToolStripMenuItem.Size = New System.Drawing.Size(147, 28)
        Me.MapOrderDesignerToolStripMenuItem.Text = "Designer"
        '
        'OrderToolStripMenuItem
        '
        Me.OrderToolStripMenuItem.Name = "OrderToolStripMenuItem"
        Me.OrderToolStripMenuItem.Size = New System.Drawing.Size(137, 28)
        Me.OrderToolStripMenuItem.Text = "Order"
        '
        'ReceiveToolStripMenuItem1
        '
        Me.ReceiveToolStripMenuItem1.Name = "ReceiveToolStripMenuItem1"
        Me.ReceiveToolStripMenuItem1.Size = New System.Drawing.Size(137, 28)
        Me.ReceiveToolStripMenuItem1.Text = "Receive"
        '
        'MapIssueWeaverToolStripMenuItem
        '
        Me.MapIssueWeaverToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IssueToolStripMenuItem1, Me.ReturnToolStripMenuItem1})
        Me.MapIssueWeaverToolStripMenuItem.Name = "MapIssueWeaverToolStripMenuItem"
        Me.MapIssueWeaverToolStripMenuItem.Size = New System.Drawing.Size(147, 28)
        Me.MapIssueWeaverToolStripMenuItem.Text = "Weaver"
        '
        'IssueToolStripMenuItem1
        '
        Me.IssueToolStripMenuItem1.Name = "IssueToolStripMenuItem1"
        Me.IssueToolStripMenuItem1.Size = New System.Drawing.Size(131, 28)
        Me.IssueToolStripMenuItem1.Text = "Issue"
        '
        'ReturnToolStripMenuItem1
        '
        Me.ReturnToolStripMenuItem1.Name = "ReturnToolStripMenuItem1"
        Me.ReturnToolStripMenuItem1.Size = New System.Drawing.Size(131, 28)
        Me.ReturnToolStripMenuItem1.Text = "Return"
        '
        'SellPurhaseToolStripMenuItem
        '
        Me.SellPurhaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseCarpetToolStripMenuItem, Me.SellCarpetToolStripMenuItem, Me.OrderMaterialPurchaseToolStripMenuItem})
        Me.SellPurhaseToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SellPurhaseToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SellPurhaseToolStripMenuItem.Name = "SellPurhaseToolStripMenuItem"
        Me.SellPurhaseToolStripMenuItem.Size = New System.Drawing.Size(133, 27)
        Me.SellPurhaseToolStripMenuItem.Text = "Sell && Purhase"
        '
        'PurchaseCarpetToolStripMenuItem
        '
        Me.PurchaseCarpetToolStripMenuItem.Name = "PurchaseCarpetToolStripMenuItem"
        Me.PurchaseCarpetToolStripMenuItem.Size = New System.Drawing.Size(205, 28)
        Me.PurchaseCarpetToolStripMenuItem.Text = "Purchase Carpet"
        '
        'SellCarpetToolStripMenuItem
        '
        Me.SellCarpetToolStripMenuItem.Name = "SellCarpetToolStripMenuItem"
        Me.SellCarpetToolStripMenuItem.Size = New System.Drawing.Size(205, 28)
        Me.SellCarpetToolStripMenuItem.Text = "Sell Carpet"
        '
        'OrderMaterialPurchaseToolStripMenuItem
        '
        Me.OrderMaterialPurchaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderMaterialPurchaseToolStripMenuItem1, Me.ReceivePurchaseOrderToolStripMenuItem})
        Me.OrderMaterialPurchaseToolStripMenuItem.Name = "OrderMaterialPurchaseToolStripMenuItem"
        Me.OrderMaterialPurchaseToolStripMenuItem.Size = New System.Drawing.Size(205, 28)
        Me.OrderMaterialPurchaseToolStripMenuItem.Text = "Materials"
        '
        'OrderMaterialPurchaseToolStripMenuItem1
        '
        Me.OrderMaterialPurchaseToolStripMenuItem1.Name = "OrderMaterialPurchaseToolStripMenuItem1"
        Me.OrderMaterialPurchaseToolStripMenuItem1.Size = New System.Drawing.Size(265, 28)
        Me.OrderMaterialPurchaseToolStripMenuItem1.Text = "Order Material Purchase"
        '
        'ReceivePurchaseOrderToolStripMenuItem
        '
        Me.ReceivePurchaseOrderToolStripMenuItem.Name = "ReceivePurchaseOrderToolStripMenuItem"
        Me.ReceivePurchaseOrderToolStripMenuItem.Size = New System.Drawing.Size(265, 28)
        Me.ReceivePurchaseOrderToolStripMenuItem.Text = "Receive Purchase Order"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrdersToolStripMenuItem, Me.IssueReceiveToolStripMenuItem, Me.FinishingToolStripMenuItem, Me.MaterialsToolStripMenuItem2, Me.TwistingDyingToolStripMenuItem, Me.SellPurchaseToolStripMenuItem, Me.StatusReportToolStripMenuItem, Me.InvoicePackingListToolStripMenuItem, Me.PersonsReportToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(72, 27)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'OrdersToolStripMenuItem
        '
        Me.OrdersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SimpleToolStripMenuItem, Me.AllOrderToolStripMenuItem, Me.CompleteOrderToolStripMenuItem})
        Me.OrdersToolStripMenuItem.Name = "OrdersToolStripMenuItem"
        Me.OrdersToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.OrdersToolStripMenuItem.Text = "Orders"
        '
        'SimpleToolStripMenuItem
        '
        Me.SimpleToolStripMenuItem.Name = "SimpleToolStripMenuItem"
        Me.SimpleToolStripMenuItem.Size = New System.Drawing.Size(185, 24)
        Me.SimpleToolStripMenuItem.Text = "Simple"
        '
        'AllOrderToolStripMenuItem
        '
        Me.AllOrderToolStripMenuItem.Name = "AllOrderToolStripMenuItem"
        Me.AllOrderToolStripMenuItem.Size = New System.Drawing.Size(185, 24)
        Me.AllOrderToolStripMenuItem.Text = "All Order"
        '
        'CompleteOrderToolStripMenuItem
        '
        Me.CompleteOrderToolStripMenuItem.Name = "CompleteOrderToolStripMenuItem"
        Me.CompleteOrderToolStripMenuItem.Size = New System.Drawing.Size(185, 24)
        Me.CompleteOrderToolStripMenuItem.Text = "Complete Order"
        '
        'IssueReceiveToolStripMenuItem
        '
        Me.IssueReceiveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IssueOrderToolStripMenuItem, Me.ReceiveToolStripMenuItem2})
        Me.IssueReceiveToolStripMenuItem.Name = "IssueReceiveToolStripMenuItem"
        Me.IssueReceiveToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.IssueReceiveToolStripMenuItem.Text = "Issue / Receive"
        '
        'IssueOrderToolStripMenuItem
        '
        Me.IssueOrderToolStripMenuItem.Name = "IssueOrderToolStripMenuItem"
        Me.IssueOrderToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.IssueOrderToolStripMenuItem.Text = "Issue Order"
        '
        'ReceiveToolStripMenuItem2
        '
        Me.ReceiveToolStripMenuItem2.Name = "ReceiveToolStripMenuItem2"
        Me.ReceiveToolStripMenuItem2.Size = New System.Drawing.Size(152, 24)
        Me.ReceiveToolStripMenuItem2.Text = "Receive"
        '
        'FinishingToolStripMenuItem
        '
        Me.FinishingToolStripMenuItem.Name = "FinishingToolStripMenuItem"
        Me.FinishingToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.FinishingToolStripMenuItem.Text = "Finishing"
        '
        'MaterialsToolStripMenuItem2
        '
        Me.MaterialsToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialStockToolStripMenuItem1, Me.IssueMaterialToolStripMenuItem1, Me.MaterialConsumptionToolStripMenuItem})
        Me.MaterialsToolStripMenuItem2.Name = "MaterialsToolStripMenuItem2"
        Me.MaterialsToolStripMenuItem2.Size = New System.Drawing.Size(215, 24)
        Me.MaterialsToolStripMenuItem2.Text = "Materials"
        '
        'MaterialStockToolStripMenuItem1
        '
        Me.MaterialStockToolStripMenuItem1.Name = "MaterialStockToolStripMenuItem1"
        Me.MaterialStockToolStripMenuItem1.Size = New System.Drawing.Size(225, 24)
        Me.MaterialStockToolStripMenuItem1.Text = "Material Stock"
        '
        'IssueMaterialToolStripMenuItem1
        '
        Me.IssueMaterialToolStripMenuItem1.Name = "IssueMaterialToolStripMenuItem1"
        Me.IssueMaterialToolStripMenuItem1.Size = New System.Drawing.Size(225, 24)
        Me.IssueMaterialToolStripMenuItem1.Text = "Issue Material"
        '
        'MaterialConsumptionToolStripMenuItem
        '
        Me.MaterialConsumptionToolStripMenuItem.Name = "MaterialConsumptionToolStripMenuItem"
        Me.MaterialConsumptionToolStripMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.MaterialConsumptionToolStripMenuItem.Text = "Material Consumption"
        '
        'TwistingDyingToolStripMenuItem
        '
        Me.TwistingDyingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IssueToolStripMenuItem2, Me.ReceiveToolStripMenuItem3})
        Me.TwistingDyingToolStripMenuItem.Name = "TwistingDyingToolStripMenuItem"
        Me.TwistingDyingToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.TwistingDyingToolStripMenuItem.Text = "Twisting / Dying"
        '
        'IssueToolStripMenuItem2
        '
        Me.IssueToolStripMenuItem2.Name = "IssueToolStripMenuItem2"
        Me.IssueToolStripMenuItem2.Size = New System.Drawing.Size(129, 24)
        Me.IssueToolStripMenuItem2.Text = "Issue"
        '
        'ReceiveToolStripMenuItem3
        '
        Me.ReceiveToolStripMenuItem3.Name = "ReceiveToolStripMenuItem3"
        Me.ReceiveToolStripMenuItem3.Size = New System.Drawing.Size(129, 24)
        Me.ReceiveToolStripMenuItem3.Text = "Receive"
        '
        'SellPurchaseToolStripMenuItem
        '
        Me.SellPurchaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CarpetPurchaseToolStripMenuItem, Me.MaterialsToolStripMenuItem3})
        Me.SellPurchaseToolStripMenuItem.Name = "SellPurchaseToolStripMenuItem"
        Me.SellPurchaseToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.SellPurchaseToolStripMenuItem.Text = "Sell / Purchase"
        '
        'CarpetPurchaseToolStripMenuItem
        '
        Me.CarpetPurchaseToolStripMenuItem.Name = "CarpetPurchaseToolStripMenuItem"
        Me.CarpetPurchaseToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.CarpetPurchaseToolStripMenuItem.Text = "Carpet Purchase"
        '
        'MaterialsToolStripMenuItem3
        '
        Me.MaterialsToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrdreMaterialPurchaseToolStripMenuItem, Me.ReceivePurchaseOrderToolStripMenuItem1, Me.OrderPurchaseToolStripMenuItem})
        Me.MaterialsToolStripMenuItem3.Name = "MaterialsToolStripMenuItem3"
        Me.MaterialsToolStripMenuItem3.Size = New System.Drawing.Size(184, 24)
        Me.MaterialsToolStripMenuItem3.Text = "Materials"
        '
        'OrdreMaterialPurchaseToolStripMenuItem
        '
        Me.OrdreMaterialPurchaseToolStripMenuItem.Name = "OrdreMaterialPurchaseToolStripMenuItem"
        Me.OrdreMaterialPurchaseToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.OrdreMaterialPurchaseToolStripMenuItem.Text = "Order Material Purchase"
        '
        'ReceivePurchaseOrderToolStripMenuItem1
        '
        Me.ReceivePurchaseOrderToolStripMenuItem1.Name = "ReceivePurchaseOrderToolStripMenuItem1"
        Me.ReceivePurchaseOrderToolStripMenuItem1.Size = New System.Drawing.Size(237, 24)
        Me.ReceivePurchaseOrderToolStripMenuItem1.Text = "Receive Purchase Order"
        '
        'OrderPurchaseToolStripMenuItem
        '
        Me.OrderPurchaseToolStripMenuItem.Name = "OrderPurchaseToolStripMenuItem"
        Me.OrderPurchaseToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.OrderPurchaseToolStripMenuItem.Text = "Order / Purchase"
        '
        'StatusReportToolStripMenuItem
        '
        Me.StatusReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MerchantOrderSalesToolStripMenuItem, Me.ProductionStatusToolStripMenuItem, Me.StatusUptoShipSailingToolStripMenuItem})
        Me.StatusReportToolStripMenuItem.Name = "StatusReportToolStripMenuItem"
        Me.StatusReportToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.StatusReportToolStripMenuItem.Text = "Status Report"
        '
        'MerchantOrderSalesToolStripMenuItem
        '
        Me.MerchantOrderSalesToolStripMenuItem.Name = "MerchantOrderSalesToolStripMenuItem"
        Me.MerchantOrderSalesToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.MerchantOrderSalesToolStripMenuItem.Text = "Merchant Order / Sales"
        '
        'ProductionStatusToolStripMenuItem
        '
        Me.ProductionStatusToolStripMenuItem.Name = "ProductionStatusToolStripMenuItem"
        Me.ProductionStatusToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.ProductionStatusToolStripMenuItem.Text = "Production Status"
        '
        'StatusUptoShipSailingToolStripMenuItem
        '
        Me.StatusUptoShipSailingToolStripMenuItem.Name = "StatusUptoShipSailingToolStripMenuItem"
        Me.StatusUptoShipSailingToolStripMenuItem.Size = New System.Drawing.Size(237, 24)
        Me.StatusUptoShipSailingToolStripMenuItem.Text = "Status Upto Ship Sailing"
        '
        'InvoicePackingListToolStripMenuItem
        '
        Me.InvoicePackingListToolStripMenuItem.Name = "InvoicePackingListToolStripMenuItem"
        Me.InvoicePackingListToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.InvoicePackingListToolStripMenuItem.Text = "Invoice / Packing List"
        '
        'PersonsReportToolStripMenuItem
        '
        Me.PersonsReportToolStripMenuItem.Name = "PersonsReportToolStripMenuItem"
        Me.PersonsReportToolStripMenuItem.Size = New System.Drawing.Size(215, 24)
        Me.PersonsReportToolStripMenuItem.Text = "Persons Report"
        '
        'lblyear
        '
        Me.lblyear.BackColor = System.Drawing.Color.Lavender
        Me.lblyear.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblyear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyear.ForeColor = System.Drawing.Color.Purple
        Me.lblyear.Location = New System.Drawing.Point(1250, 0)
        Me.lblyear.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblyear.Name = "lblyear"
        Me.lblyear.Size = New System.Drawing.Size(125, 48)
        Me.lblyear.TabIndex = 5
        Me.lblyear.Text = "2014-15"
        Me.lblyear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Lavender
        Me.lblCompanyName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.Color.Indigo
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 0)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(279, 48)
        Me.lblCompanyName.TabIndex = 4
        Me.lblCompanyName.Text = "Sample Systems"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lavender
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1375, 48)
        Me.Label1.TabIndex = 3
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'displaynewsdata
        '
        Me.displaynewsdata.Interval = 5000
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Cornsilk
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Modern No. 20", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.ForeColor = System.Drawing.Color.Navy
        Me.Button25.Location = New System.Drawing.Point(0, 295)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(192, 33)
        Me.Button25.TabIndex = 25
        Me.Button25.Text = "Debit Note"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'prntrec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1379, 898)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "prntrec"
        Me.Text = "CPM System"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
