<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.picEbay = New System.Windows.Forms.PictureBox()
        Me.chkEbay = New System.Windows.Forms.CheckBox()
        Me.chkAmazon = New System.Windows.Forms.CheckBox()
        Me.picAmazon = New System.Windows.Forms.PictureBox()
        Me.lnkCalranix = New System.Windows.Forms.LinkLabel()
        Me.wbrContact = New System.Windows.Forms.WebBrowser()
        Me.lblAdText2 = New System.Windows.Forms.Label()
        Me.lblAdText1 = New System.Windows.Forms.Label()
        Me.lblAdText3 = New System.Windows.Forms.LinkLabel()
        Me.lblCurrentVersion = New System.Windows.Forms.Label()
        Me.lstAdsInSoftware = New System.Windows.Forms.ListBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.picAds = New System.Windows.Forms.PictureBox()
        Me.picSoftTitle = New System.Windows.Forms.PictureBox()
        Me.tlpTitle = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpAd = New System.Windows.Forms.TableLayoutPanel()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.tlpLoading = New System.Windows.Forms.TableLayoutPanel()
        Me.picSmilly = New System.Windows.Forms.PictureBox()
        Me.tlpShoppers = New System.Windows.Forms.TableLayoutPanel()
        Me.picAliExpress = New System.Windows.Forms.PictureBox()
        Me.chkAliexpress = New System.Windows.Forms.CheckBox()
        Me.tlpSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpMenu = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.picEbay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAmazon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSoftTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTitle.SuspendLayout()
        Me.tlpAd.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSmilly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpShoppers.SuspendLayout()
        CType(Me.picAliExpress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpSearch.SuspendLayout()
        Me.tlpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 34)
        Me.Label2.TabIndex = 315
        Me.Label2.Text = "Search Keyword(s):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtSearch.Location = New System.Drawing.Point(108, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(464, 23)
        Me.txtSearch.TabIndex = 316
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnSearch.BackgroundImage = My.Resources.Resources.Ball_search
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Red
        Me.btnSearch.Location = New System.Drawing.Point(578, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(196, 28)
        Me.btnSearch.TabIndex = 317
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'picEbay
        '
        Me.picEbay.BackColor = System.Drawing.Color.Transparent
        Me.picEbay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picEbay.Image = My.Resources.Resources.ebay
        Me.picEbay.Location = New System.Drawing.Point(261, 3)
        Me.picEbay.Name = "picEbay"
        Me.picEbay.Size = New System.Drawing.Size(253, 163)
        Me.picEbay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEbay.TabIndex = 319
        Me.picEbay.TabStop = False
        '
        'chkEbay
        '
        Me.chkEbay.AutoSize = True
        Me.chkEbay.BackColor = System.Drawing.Color.DodgerBlue
        Me.chkEbay.Checked = True
        Me.chkEbay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEbay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEbay.ForeColor = System.Drawing.Color.White
        Me.chkEbay.Location = New System.Drawing.Point(261, 172)
        Me.chkEbay.Name = "chkEbay"
        Me.chkEbay.Size = New System.Drawing.Size(253, 19)
        Me.chkEbay.TabIndex = 320
        Me.chkEbay.Text = "Ebay"
        Me.chkEbay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkEbay.UseVisualStyleBackColor = False
        '
        'chkAmazon
        '
        Me.chkAmazon.AutoSize = True
        Me.chkAmazon.BackColor = System.Drawing.Color.DodgerBlue
        Me.chkAmazon.Checked = True
        Me.chkAmazon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAmazon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAmazon.ForeColor = System.Drawing.Color.White
        Me.chkAmazon.Location = New System.Drawing.Point(520, 172)
        Me.chkAmazon.Name = "chkAmazon"
        Me.chkAmazon.Size = New System.Drawing.Size(254, 19)
        Me.chkAmazon.TabIndex = 322
        Me.chkAmazon.Text = "Amazon"
        Me.chkAmazon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAmazon.UseVisualStyleBackColor = False
        '
        'picAmazon
        '
        Me.picAmazon.BackColor = System.Drawing.Color.Transparent
        Me.picAmazon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAmazon.Image = My.Resources.Resources.amazon
        Me.picAmazon.Location = New System.Drawing.Point(520, 3)
        Me.picAmazon.Name = "picAmazon"
        Me.picAmazon.Size = New System.Drawing.Size(254, 163)
        Me.picAmazon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAmazon.TabIndex = 321
        Me.picAmazon.TabStop = False
        '
        'lnkCalranix
        '
        Me.lnkCalranix.AutoSize = True
        Me.lnkCalranix.BackColor = System.Drawing.Color.Transparent
        Me.lnkCalranix.LinkColor = System.Drawing.Color.MintCream
        Me.lnkCalranix.Location = New System.Drawing.Point(394, 490)
        Me.lnkCalranix.Name = "lnkCalranix"
        Me.lnkCalranix.Size = New System.Drawing.Size(142, 13)
        Me.lnkCalranix.TabIndex = 333
        Me.lnkCalranix.TabStop = True
        Me.lnkCalranix.Text = "Powerd by: Calranix Softwares"
        Me.lnkCalranix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wbrContact
        '
        Me.wbrContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.wbrContact.Location = New System.Drawing.Point(608, 21)
        Me.wbrContact.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrContact.Name = "wbrContact"
        Me.wbrContact.ScriptErrorsSuppressed = True
        Me.wbrContact.Size = New System.Drawing.Size(88, 20)
        Me.wbrContact.TabIndex = 334
        '
        'lblAdText2
        '
        Me.lblAdText2.BackColor = System.Drawing.Color.Transparent
        Me.lblAdText2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAdText2.ForeColor = System.Drawing.Color.Black
        Me.lblAdText2.Location = New System.Drawing.Point(3, 87)
        Me.lblAdText2.Name = "lblAdText2"
        Me.lblAdText2.Size = New System.Drawing.Size(499, 87)
        Me.lblAdText2.TabIndex = 353
        Me.lblAdText2.Text = "Ad Text Line 2 ............................................."
        Me.lblAdText2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAdText1
        '
        Me.lblAdText1.BackColor = System.Drawing.Color.Transparent
        Me.lblAdText1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdText1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAdText1.ForeColor = System.Drawing.Color.Green
        Me.lblAdText1.Location = New System.Drawing.Point(3, 0)
        Me.lblAdText1.Name = "lblAdText1"
        Me.lblAdText1.Size = New System.Drawing.Size(499, 87)
        Me.lblAdText1.TabIndex = 352
        Me.lblAdText1.Text = "Ad Text Line 1"
        Me.lblAdText1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAdText3
        '
        Me.lblAdText3.AutoSize = True
        Me.lblAdText3.BackColor = System.Drawing.Color.Transparent
        Me.lblAdText3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdText3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAdText3.Location = New System.Drawing.Point(3, 174)
        Me.lblAdText3.Name = "lblAdText3"
        Me.lblAdText3.Size = New System.Drawing.Size(499, 20)
        Me.lblAdText3.TabIndex = 351
        Me.lblAdText3.TabStop = True
        Me.lblAdText3.Text = "CLICK HERE!"
        Me.lblAdText3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentVersion
        '
        Me.lblCurrentVersion.AutoSize = True
        Me.lblCurrentVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrentVersion.ForeColor = System.Drawing.Color.Azure
        Me.lblCurrentVersion.Location = New System.Drawing.Point(3, 490)
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        Me.lblCurrentVersion.Size = New System.Drawing.Size(40, 13)
        Me.lblCurrentVersion.TabIndex = 354
        Me.lblCurrentVersion.Text = "0.0.0.0"
        Me.lblCurrentVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstAdsInSoftware
        '
        Me.lstAdsInSoftware.FormattingEnabled = True
        Me.lstAdsInSoftware.Location = New System.Drawing.Point(738, 24)
        Me.lstAdsInSoftware.Name = "lstAdsInSoftware"
        Me.lstAdsInSoftware.Size = New System.Drawing.Size(38, 17)
        Me.lstAdsInSoftware.TabIndex = 356
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.ForeColor = System.Drawing.Color.Azure
        Me.lblTime.Location = New System.Drawing.Point(846, 27)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(49, 13)
        Me.lblTime.TabIndex = 357
        Me.lblTime.Text = "00.00.00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTime.Visible = False
        '
        'tmrTime
        '
        Me.tmrTime.Interval = 1000
        '
        'picAds
        '
        Me.picAds.BackColor = System.Drawing.Color.Transparent
        Me.picAds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAds.Location = New System.Drawing.Point(508, 3)
        Me.picAds.Name = "picAds"
        Me.tlpAd.SetRowSpan(Me.picAds, 3)
        Me.picAds.Size = New System.Drawing.Size(266, 188)
        Me.picAds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAds.TabIndex = 362
        Me.picAds.TabStop = False
        '
        'picSoftTitle
        '
        Me.picSoftTitle.BackgroundImage = My.Resources.Resources.alibayzon
        Me.picSoftTitle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSoftTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSoftTitle.Location = New System.Drawing.Point(3, 3)
        Me.picSoftTitle.Name = "picSoftTitle"
        Me.picSoftTitle.Size = New System.Drawing.Size(771, 38)
        Me.picSoftTitle.TabIndex = 368
        Me.picSoftTitle.TabStop = False
        '
        'tlpTitle
        '
        Me.tlpTitle.BackColor = System.Drawing.Color.Transparent
        Me.tlpTitle.ColumnCount = 1
        Me.tlpMenu.SetColumnSpan(Me.tlpTitle, 2)
        Me.tlpTitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 777.0!))
        Me.tlpTitle.Controls.Add(Me.picSoftTitle, 0, 0)
        Me.tlpTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTitle.Location = New System.Drawing.Point(3, 3)
        Me.tlpTitle.Name = "tlpTitle"
        Me.tlpTitle.RowCount = 1
        Me.tlpTitle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTitle.Size = New System.Drawing.Size(777, 44)
        Me.tlpTitle.TabIndex = 369
        '
        'tlpAd
        '
        Me.tlpAd.BackColor = System.Drawing.Color.Transparent
        Me.tlpAd.ColumnCount = 2
        Me.tlpMenu.SetColumnSpan(Me.tlpAd, 2)
        Me.tlpAd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpAd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpAd.Controls.Add(Me.lblAdText1, 0, 0)
        Me.tlpAd.Controls.Add(Me.lblAdText2, 0, 1)
        Me.tlpAd.Controls.Add(Me.lblAdText3, 0, 2)
        Me.tlpAd.Controls.Add(Me.picAds, 1, 0)
        Me.tlpAd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpAd.Location = New System.Drawing.Point(3, 293)
        Me.tlpAd.Name = "tlpAd"
        Me.tlpAd.RowCount = 3
        Me.tlpAd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpAd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpAd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAd.Size = New System.Drawing.Size(777, 194)
        Me.tlpAd.TabIndex = 370
        '
        'picLoading
        '
        Me.picLoading.Location = New System.Drawing.Point(0, 0)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(100, 50)
        Me.picLoading.TabIndex = 0
        Me.picLoading.TabStop = False
        '
        'tlpLoading
        '
        Me.tlpLoading.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpLoading.Location = New System.Drawing.Point(0, 0)
        Me.tlpLoading.Name = "tlpLoading"
        Me.tlpLoading.Size = New System.Drawing.Size(200, 100)
        Me.tlpLoading.TabIndex = 377
        '
        'picSmilly
        '
        Me.picSmilly.Location = New System.Drawing.Point(0, 0)
        Me.picSmilly.Name = "picSmilly"
        Me.picSmilly.Size = New System.Drawing.Size(100, 50)
        Me.picSmilly.TabIndex = 0
        Me.picSmilly.TabStop = False
        '
        'tlpShoppers
        '
        Me.tlpShoppers.BackColor = System.Drawing.Color.Transparent
        Me.tlpShoppers.ColumnCount = 3
        Me.tlpMenu.SetColumnSpan(Me.tlpShoppers, 2)
        Me.tlpShoppers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpShoppers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpShoppers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpShoppers.Controls.Add(Me.picEbay, 1, 0)
        Me.tlpShoppers.Controls.Add(Me.picAmazon, 2, 0)
        Me.tlpShoppers.Controls.Add(Me.picAliExpress, 0, 0)
        Me.tlpShoppers.Controls.Add(Me.chkEbay, 1, 1)
        Me.tlpShoppers.Controls.Add(Me.chkAmazon, 2, 1)
        Me.tlpShoppers.Controls.Add(Me.chkAliexpress, 0, 1)
        Me.tlpShoppers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpShoppers.Location = New System.Drawing.Point(3, 53)
        Me.tlpShoppers.Name = "tlpShoppers"
        Me.tlpShoppers.RowCount = 2
        Me.tlpShoppers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpShoppers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpShoppers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShoppers.Size = New System.Drawing.Size(777, 194)
        Me.tlpShoppers.TabIndex = 374
        '
        'picAliExpress
        '
        Me.picAliExpress.BackColor = System.Drawing.Color.Transparent
        Me.picAliExpress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAliExpress.Image = My.Resources.Resources.aliexpress
        Me.picAliExpress.Location = New System.Drawing.Point(3, 3)
        Me.picAliExpress.Name = "picAliExpress"
        Me.picAliExpress.Size = New System.Drawing.Size(252, 163)
        Me.picAliExpress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAliExpress.TabIndex = 323
        Me.picAliExpress.TabStop = False
        '
        'chkAliexpress
        '
        Me.chkAliexpress.AutoSize = True
        Me.chkAliexpress.BackColor = System.Drawing.Color.DodgerBlue
        Me.chkAliexpress.Checked = True
        Me.chkAliexpress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAliexpress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAliexpress.ForeColor = System.Drawing.Color.White
        Me.chkAliexpress.Location = New System.Drawing.Point(3, 172)
        Me.chkAliexpress.Name = "chkAliexpress"
        Me.chkAliexpress.Size = New System.Drawing.Size(252, 19)
        Me.chkAliexpress.TabIndex = 324
        Me.chkAliexpress.Text = "AliExpress"
        Me.chkAliexpress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAliexpress.UseVisualStyleBackColor = False
        '
        'tlpSearch
        '
        Me.tlpSearch.BackColor = System.Drawing.Color.Transparent
        Me.tlpSearch.ColumnCount = 3
        Me.tlpMenu.SetColumnSpan(Me.tlpSearch, 2)
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tlpSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpSearch.Controls.Add(Me.btnSearch, 2, 0)
        Me.tlpSearch.Controls.Add(Me.txtSearch, 1, 0)
        Me.tlpSearch.Controls.Add(Me.Label2, 0, 0)
        Me.tlpSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSearch.Location = New System.Drawing.Point(3, 253)
        Me.tlpSearch.Name = "tlpSearch"
        Me.tlpSearch.RowCount = 1
        Me.tlpSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSearch.Size = New System.Drawing.Size(777, 34)
        Me.tlpSearch.TabIndex = 375
        '
        'tlpMenu
        '
        Me.tlpMenu.BackColor = System.Drawing.Color.Transparent
        Me.tlpMenu.ColumnCount = 2
        Me.tlpMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMenu.Controls.Add(Me.tlpTitle, 0, 0)
        Me.tlpMenu.Controls.Add(Me.lblCurrentVersion, 0, 4)
        Me.tlpMenu.Controls.Add(Me.tlpSearch, 0, 2)
        Me.tlpMenu.Controls.Add(Me.tlpShoppers, 0, 1)
        Me.tlpMenu.Controls.Add(Me.lnkCalranix, 1, 4)
        Me.tlpMenu.Controls.Add(Me.tlpAd, 0, 3)
        Me.tlpMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlpMenu.Name = "tlpMenu"
        Me.tlpMenu.RowCount = 5
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tlpMenu.Size = New System.Drawing.Size(783, 517)
        Me.tlpMenu.TabIndex = 376
        Me.tlpMenu.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.BckRnd
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(783, 517)
        Me.Controls.Add(Me.tlpMenu)
        Me.Controls.Add(Me.lstAdsInSoftware)
        Me.Controls.Add(Me.wbrContact)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.tlpLoading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AliBayZon - Best Shopper Software"
        CType(Me.picEbay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAmazon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSoftTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTitle.ResumeLayout(False)
        Me.tlpAd.ResumeLayout(False)
        Me.tlpAd.PerformLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSmilly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpShoppers.ResumeLayout(False)
        Me.tlpShoppers.PerformLayout()
        CType(Me.picAliExpress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpSearch.ResumeLayout(False)
        Me.tlpSearch.PerformLayout()
        Me.tlpMenu.ResumeLayout(False)
        Me.tlpMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents picEbay As System.Windows.Forms.PictureBox
    Friend WithEvents chkEbay As System.Windows.Forms.CheckBox
    Friend WithEvents chkAmazon As System.Windows.Forms.CheckBox
    Friend WithEvents picAmazon As System.Windows.Forms.PictureBox
    Friend WithEvents lnkCalranix As System.Windows.Forms.LinkLabel
    Friend WithEvents wbrContact As System.Windows.Forms.WebBrowser
    Friend WithEvents lblAdText2 As System.Windows.Forms.Label
    Friend WithEvents lblAdText1 As System.Windows.Forms.Label
    Friend WithEvents lblAdText3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents lstAdsInSoftware As System.Windows.Forms.ListBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents picAds As System.Windows.Forms.PictureBox
    Friend WithEvents picSoftTitle As System.Windows.Forms.PictureBox
    Friend WithEvents tlpTitle As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpAd As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picLoading As System.Windows.Forms.PictureBox
    Friend WithEvents tlpLoading As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picSmilly As System.Windows.Forms.PictureBox
    Friend WithEvents tlpMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpSearch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpShoppers As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picAliExpress As System.Windows.Forms.PictureBox
    Friend WithEvents chkAliexpress As System.Windows.Forms.CheckBox

End Class
