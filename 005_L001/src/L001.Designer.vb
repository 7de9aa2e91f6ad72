Partial Class L001
    Inherits sysPublic.frmBaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(L001))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtIsn = New System.Windows.Forms.TextBox()
        Me.lblIsn = New System.Windows.Forms.Label()
        Me.lblMdl = New System.Windows.Forms.Label()
        Me.txtMdl = New System.Windows.Forms.TextBox()
        Me.lblWo = New System.Windows.Forms.Label()
        Me.txtWo = New System.Windows.Forms.TextBox()
        Me.tbResult = New System.Windows.Forms.TabControl()
        Me.tbpPass = New System.Windows.Forms.TabPage()
        Me.tblPass = New System.Windows.Forms.TableLayoutPanel()
        Me.tbRoute = New System.Windows.Forms.TabControl()
        Me.tbpRoute = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvMdlRoute = New System.Windows.Forms.DataGridView()
        Me.dgvPass = New System.Windows.Forms.DataGridView()
        Me.tbpTin = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTin = New System.Windows.Forms.DataGridView()
        Me.tbTin = New System.Windows.Forms.TabControl()
        Me.tbpTinUse = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTinUse = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExpTinUse = New System.Windows.Forms.Button()
        Me.btnFindTinUse = New System.Windows.Forms.Button()
        Me.tbpTinIsn = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTinIsn = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExpTinIsn = New System.Windows.Forms.Button()
        Me.btnFindTinIsn = New System.Windows.Forms.Button()
        Me.tbpSteel = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSteel = New System.Windows.Forms.DataGridView()
        Me.tbSteel = New System.Windows.Forms.TabControl()
        Me.tbpSteelLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSteelLst = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rdoSteelAll = New System.Windows.Forms.RadioButton()
        Me.txtSteelTop = New System.Windows.Forms.TextBox()
        Me.rdoSteelTop = New System.Windows.Forms.RadioButton()
        Me.btnExpSteelLst = New System.Windows.Forms.Button()
        Me.btnFindSteelLst = New System.Windows.Forms.Button()
        Me.tbpScraper = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvScraper = New System.Windows.Forms.DataGridView()
        Me.tbScraper = New System.Windows.Forms.TabControl()
        Me.tbpScraperLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvScraperLst = New System.Windows.Forms.DataGridView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.rdoScraperAll = New System.Windows.Forms.RadioButton()
        Me.txtScraperTop = New System.Windows.Forms.TextBox()
        Me.rdoScraperTop = New System.Windows.Forms.RadioButton()
        Me.btnExpScraperLst = New System.Windows.Forms.Button()
        Me.btnFindScraperLst = New System.Windows.Forms.Button()
        Me.tbpUpLoadIsn = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbUpLoad = New System.Windows.Forms.TabControl()
        Me.tbpUpLoad = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvUpLoad = New System.Windows.Forms.DataGridView()
        Me.dgvUpLoadIsn = New System.Windows.Forms.DataGridView()
        Me.tbpRepairMain = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbRepair = New System.Windows.Forms.TabControl()
        Me.tbpRepairSub = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvRepairSub = New System.Windows.Forms.DataGridView()
        Me.tbpWoRepair = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvWoRepair = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnExpWoRepair = New System.Windows.Forms.Button()
        Me.btnFindWoRepair = New System.Windows.Forms.Button()
        Me.tbpWoRepairLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvWoRepairLst = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnExpWoRepairLst = New System.Windows.Forms.Button()
        Me.btnFindWoRepairLst = New System.Windows.Forms.Button()
        Me.dgvRepairMain = New System.Windows.Forms.DataGridView()
        Me.tbpReWork = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbReWork = New System.Windows.Forms.TabControl()
        Me.tbpReWkIsn = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvReWkIsn = New System.Windows.Forms.DataGridView()
        Me.tbpReWkPkg = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvReWkPkg = New System.Windows.Forms.DataGridView()
        Me.dgvReWork = New System.Windows.Forms.DataGridView()
        Me.tbpPkg = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvPkg = New System.Windows.Forms.DataGridView()
        Me.tbPkgLst = New System.Windows.Forms.TabControl()
        Me.tbpPkgLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvPkgLst = New System.Windows.Forms.DataGridView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnExpPkgLst = New System.Windows.Forms.Button()
        Me.btnFindPkgLst = New System.Windows.Forms.Button()
        Me.tbpShipment = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvShipment = New System.Windows.Forms.DataGridView()
        Me.tbShipment = New System.Windows.Forms.TabControl()
        Me.tbpShipmentLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvShipmentLst = New System.Windows.Forms.DataGridView()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnExpShipment = New System.Windows.Forms.Button()
        Me.btnFindShipment = New System.Windows.Forms.Button()
        Me.tbpShipmentIsnLst = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvShipmentIsnLst = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnExpShipmentIsn = New System.Windows.Forms.Button()
        Me.btnFindShipmentIsn = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbResult.SuspendLayout()
        Me.tbpPass.SuspendLayout()
        Me.tblPass.SuspendLayout()
        Me.tbRoute.SuspendLayout()
        Me.tbpRoute.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvMdlRoute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpTin.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvTin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbTin.SuspendLayout()
        Me.tbpTinUse.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvTinUse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tbpTinIsn.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.dgvTinIsn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.tbpSteel.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.dgvSteel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbSteel.SuspendLayout()
        Me.tbpSteelLst.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.dgvSteelLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.tbpScraper.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.dgvScraper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbScraper.SuspendLayout()
        Me.tbpScraperLst.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.dgvScraperLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.tbpUpLoadIsn.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tbUpLoad.SuspendLayout()
        Me.tbpUpLoad.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.dgvUpLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvUpLoadIsn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRepairMain.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tbRepair.SuspendLayout()
        Me.tbpRepairSub.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.dgvRepairSub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpWoRepair.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        CType(Me.dgvWoRepair, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.tbpWoRepairLst.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.dgvWoRepairLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvRepairMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpReWork.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.tbReWork.SuspendLayout()
        Me.tbpReWkIsn.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.dgvReWkIsn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpReWkPkg.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.dgvReWkPkg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvReWork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPkg.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.dgvPkg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPkgLst.SuspendLayout()
        Me.tbpPkgLst.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        CType(Me.dgvPkgLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.tbpShipment.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        CType(Me.dgvShipment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbShipment.SuspendLayout()
        Me.tbpShipmentLst.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        CType(Me.dgvShipmentLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.tbpShipmentIsnLst.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        CType(Me.dgvShipmentIsnLst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgLst
        '
        Me.imgLst.ImageStream = CType(resources.GetObject("imgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst.Images.SetKeyName(0, "bullet_pink.png")
        Me.imgLst.Images.SetKeyName(1, "bullet_orange.png")
        Me.imgLst.Images.SetKeyName(2, "bullet_arrow_down.png")
        Me.imgLst.Images.SetKeyName(3, "bullet_delete.png")
        Me.imgLst.Images.SetKeyName(4, "Find.png")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbResult, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(671, 486)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtIsn)
        Me.Panel1.Controls.Add(Me.lblIsn)
        Me.Panel1.Controls.Add(Me.lblMdl)
        Me.Panel1.Controls.Add(Me.txtMdl)
        Me.Panel1.Controls.Add(Me.lblWo)
        Me.Panel1.Controls.Add(Me.txtWo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(665, 34)
        Me.Panel1.TabIndex = 0
        '
        'txtIsn
        '
        Me.txtIsn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIsn.Location = New System.Drawing.Point(445, 7)
        Me.txtIsn.Name = "txtIsn"
        Me.txtIsn.Size = New System.Drawing.Size(211, 22)
        Me.txtIsn.TabIndex = 0
        '
        'lblIsn
        '
        Me.lblIsn.AutoSize = True
        Me.lblIsn.Location = New System.Drawing.Point(386, 12)
        Me.lblIsn.Name = "lblIsn"
        Me.lblIsn.Size = New System.Drawing.Size(53, 12)
        Me.lblIsn.TabIndex = 7
        Me.lblIsn.Text = "條碼編號"
        '
        'lblMdl
        '
        Me.lblMdl.AutoSize = True
        Me.lblMdl.Location = New System.Drawing.Point(180, 12)
        Me.lblMdl.Name = "lblMdl"
        Me.lblMdl.Size = New System.Drawing.Size(29, 12)
        Me.lblMdl.TabIndex = 6
        Me.lblMdl.Text = "機種"
        '
        'txtMdl
        '
        Me.txtMdl.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMdl.Location = New System.Drawing.Point(215, 7)
        Me.txtMdl.Name = "txtMdl"
        Me.txtMdl.ReadOnly = True
        Me.txtMdl.Size = New System.Drawing.Size(165, 22)
        Me.txtMdl.TabIndex = 2
        '
        'lblWo
        '
        Me.lblWo.AutoSize = True
        Me.lblWo.Location = New System.Drawing.Point(9, 12)
        Me.lblWo.Name = "lblWo"
        Me.lblWo.Size = New System.Drawing.Size(29, 12)
        Me.lblWo.TabIndex = 4
        Me.lblWo.Text = "工單"
        '
        'txtWo
        '
        Me.txtWo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWo.Location = New System.Drawing.Point(44, 7)
        Me.txtWo.Name = "txtWo"
        Me.txtWo.ReadOnly = True
        Me.txtWo.Size = New System.Drawing.Size(130, 22)
        Me.txtWo.TabIndex = 1
        '
        'tbResult
        '
        Me.tbResult.Controls.Add(Me.tbpPass)
        Me.tbResult.Controls.Add(Me.tbpTin)
        Me.tbResult.Controls.Add(Me.tbpSteel)
        Me.tbResult.Controls.Add(Me.tbpScraper)
        Me.tbResult.Controls.Add(Me.tbpUpLoadIsn)
        Me.tbResult.Controls.Add(Me.tbpRepairMain)
        Me.tbResult.Controls.Add(Me.tbpReWork)
        Me.tbResult.Controls.Add(Me.tbpPkg)
        Me.tbResult.Controls.Add(Me.tbpShipment)
        Me.tbResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbResult.Location = New System.Drawing.Point(3, 43)
        Me.tbResult.Name = "tbResult"
        Me.tbResult.SelectedIndex = 0
        Me.tbResult.Size = New System.Drawing.Size(665, 440)
        Me.tbResult.TabIndex = 1
        '
        'tbpPass
        '
        Me.tbpPass.Controls.Add(Me.tblPass)
        Me.tbpPass.Location = New System.Drawing.Point(4, 21)
        Me.tbpPass.Name = "tbpPass"
        Me.tbpPass.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPass.Size = New System.Drawing.Size(657, 415)
        Me.tbpPass.TabIndex = 0
        Me.tbpPass.Text = "過帳記錄"
        Me.tbpPass.UseVisualStyleBackColor = True
        '
        'tblPass
        '
        Me.tblPass.ColumnCount = 1
        Me.tblPass.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblPass.Controls.Add(Me.tbRoute, 0, 1)
        Me.tblPass.Controls.Add(Me.dgvPass, 0, 0)
        Me.tblPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblPass.Location = New System.Drawing.Point(3, 3)
        Me.tblPass.Name = "tblPass"
        Me.tblPass.RowCount = 2
        Me.tblPass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblPass.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblPass.Size = New System.Drawing.Size(651, 409)
        Me.tblPass.TabIndex = 0
        '
        'tbRoute
        '
        Me.tbRoute.Controls.Add(Me.tbpRoute)
        Me.tbRoute.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRoute.Location = New System.Drawing.Point(3, 207)
        Me.tbRoute.Name = "tbRoute"
        Me.tbRoute.SelectedIndex = 0
        Me.tbRoute.Size = New System.Drawing.Size(645, 199)
        Me.tbRoute.TabIndex = 36
        '
        'tbpRoute
        '
        Me.tbpRoute.Controls.Add(Me.TableLayoutPanel3)
        Me.tbpRoute.Location = New System.Drawing.Point(4, 21)
        Me.tbpRoute.Name = "tbpRoute"
        Me.tbpRoute.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRoute.Size = New System.Drawing.Size(637, 174)
        Me.tbpRoute.TabIndex = 0
        Me.tbpRoute.Text = "工藝流程"
        Me.tbpRoute.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgvMdlRoute, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'dgvMdlRoute
        '
        Me.dgvMdlRoute.AllowUserToAddRows = False
        Me.dgvMdlRoute.AllowUserToDeleteRows = False
        Me.dgvMdlRoute.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMdlRoute.ColumnHeadersHeight = 20
        Me.dgvMdlRoute.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMdlRoute.Location = New System.Drawing.Point(3, 3)
        Me.dgvMdlRoute.Name = "dgvMdlRoute"
        Me.dgvMdlRoute.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvMdlRoute.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMdlRoute.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvMdlRoute.RowTemplate.Height = 20
        Me.dgvMdlRoute.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMdlRoute.Size = New System.Drawing.Size(625, 162)
        Me.dgvMdlRoute.TabIndex = 35
        '
        'dgvPass
        '
        Me.dgvPass.AllowUserToAddRows = False
        Me.dgvPass.AllowUserToDeleteRows = False
        Me.dgvPass.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPass.ColumnHeadersHeight = 20
        Me.dgvPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPass.Location = New System.Drawing.Point(3, 3)
        Me.dgvPass.Name = "dgvPass"
        Me.dgvPass.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvPass.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPass.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvPass.RowTemplate.Height = 20
        Me.dgvPass.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPass.Size = New System.Drawing.Size(645, 198)
        Me.dgvPass.TabIndex = 34
        '
        'tbpTin
        '
        Me.tbpTin.Controls.Add(Me.TableLayoutPanel2)
        Me.tbpTin.Location = New System.Drawing.Point(4, 21)
        Me.tbpTin.Name = "tbpTin"
        Me.tbpTin.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTin.Size = New System.Drawing.Size(657, 415)
        Me.tbpTin.TabIndex = 1
        Me.tbpTin.Text = "錫膏記錄"
        Me.tbpTin.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgvTin, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tbTin, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'dgvTin
        '
        Me.dgvTin.AllowUserToAddRows = False
        Me.dgvTin.AllowUserToDeleteRows = False
        Me.dgvTin.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTin.ColumnHeadersHeight = 20
        Me.dgvTin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTin.Location = New System.Drawing.Point(3, 3)
        Me.dgvTin.Name = "dgvTin"
        Me.dgvTin.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTin.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTin.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvTin.RowTemplate.Height = 20
        Me.dgvTin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTin.Size = New System.Drawing.Size(645, 198)
        Me.dgvTin.TabIndex = 41
        '
        'tbTin
        '
        Me.tbTin.Controls.Add(Me.tbpTinUse)
        Me.tbTin.Controls.Add(Me.tbpTinIsn)
        Me.tbTin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbTin.Location = New System.Drawing.Point(3, 207)
        Me.tbTin.Name = "tbTin"
        Me.tbTin.SelectedIndex = 0
        Me.tbTin.Size = New System.Drawing.Size(645, 199)
        Me.tbTin.TabIndex = 42
        '
        'tbpTinUse
        '
        Me.tbpTinUse.Controls.Add(Me.TableLayoutPanel4)
        Me.tbpTinUse.Location = New System.Drawing.Point(4, 21)
        Me.tbpTinUse.Name = "tbpTinUse"
        Me.tbpTinUse.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTinUse.Size = New System.Drawing.Size(637, 174)
        Me.tbpTinUse.TabIndex = 0
        Me.tbpTinUse.Text = "基本資料"
        Me.tbpTinUse.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dgvTinUse, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'dgvTinUse
        '
        Me.dgvTinUse.AllowUserToAddRows = False
        Me.dgvTinUse.AllowUserToDeleteRows = False
        Me.dgvTinUse.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTinUse.ColumnHeadersHeight = 20
        Me.dgvTinUse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTinUse.Location = New System.Drawing.Point(3, 29)
        Me.dgvTinUse.Name = "dgvTinUse"
        Me.dgvTinUse.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTinUse.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvTinUse.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvTinUse.RowTemplate.Height = 20
        Me.dgvTinUse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTinUse.Size = New System.Drawing.Size(625, 136)
        Me.dgvTinUse.TabIndex = 37
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnExpTinUse)
        Me.Panel2.Controls.Add(Me.btnFindTinUse)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(631, 26)
        Me.Panel2.TabIndex = 0
        '
        'btnExpTinUse
        '
        Me.btnExpTinUse.Location = New System.Drawing.Point(554, 2)
        Me.btnExpTinUse.Name = "btnExpTinUse"
        Me.btnExpTinUse.Size = New System.Drawing.Size(75, 23)
        Me.btnExpTinUse.TabIndex = 40
        Me.btnExpTinUse.Text = "匯出"
        Me.btnExpTinUse.UseVisualStyleBackColor = True
        '
        'btnFindTinUse
        '
        Me.btnFindTinUse.Location = New System.Drawing.Point(473, 2)
        Me.btnFindTinUse.Name = "btnFindTinUse"
        Me.btnFindTinUse.Size = New System.Drawing.Size(75, 23)
        Me.btnFindTinUse.TabIndex = 39
        Me.btnFindTinUse.Text = "查詢"
        Me.btnFindTinUse.UseVisualStyleBackColor = True
        '
        'tbpTinIsn
        '
        Me.tbpTinIsn.Controls.Add(Me.TableLayoutPanel5)
        Me.tbpTinIsn.Location = New System.Drawing.Point(4, 21)
        Me.tbpTinIsn.Name = "tbpTinIsn"
        Me.tbpTinIsn.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTinIsn.Size = New System.Drawing.Size(637, 174)
        Me.tbpTinIsn.TabIndex = 1
        Me.tbpTinIsn.Text = "條碼明細"
        Me.tbpTinIsn.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.dgvTinIsn, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'dgvTinIsn
        '
        Me.dgvTinIsn.AllowUserToAddRows = False
        Me.dgvTinIsn.AllowUserToDeleteRows = False
        Me.dgvTinIsn.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTinIsn.ColumnHeadersHeight = 20
        Me.dgvTinIsn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTinIsn.Location = New System.Drawing.Point(3, 29)
        Me.dgvTinIsn.Name = "dgvTinIsn"
        Me.dgvTinIsn.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTinIsn.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTinIsn.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvTinIsn.RowTemplate.Height = 20
        Me.dgvTinIsn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTinIsn.Size = New System.Drawing.Size(625, 136)
        Me.dgvTinIsn.TabIndex = 37
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExpTinIsn)
        Me.Panel3.Controls.Add(Me.btnFindTinIsn)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(631, 26)
        Me.Panel3.TabIndex = 0
        '
        'btnExpTinIsn
        '
        Me.btnExpTinIsn.Location = New System.Drawing.Point(554, 2)
        Me.btnExpTinIsn.Name = "btnExpTinIsn"
        Me.btnExpTinIsn.Size = New System.Drawing.Size(75, 23)
        Me.btnExpTinIsn.TabIndex = 40
        Me.btnExpTinIsn.Text = "匯出"
        Me.btnExpTinIsn.UseVisualStyleBackColor = True
        '
        'btnFindTinIsn
        '
        Me.btnFindTinIsn.Location = New System.Drawing.Point(473, 2)
        Me.btnFindTinIsn.Name = "btnFindTinIsn"
        Me.btnFindTinIsn.Size = New System.Drawing.Size(75, 23)
        Me.btnFindTinIsn.TabIndex = 39
        Me.btnFindTinIsn.Text = "查詢"
        Me.btnFindTinIsn.UseVisualStyleBackColor = True
        '
        'tbpSteel
        '
        Me.tbpSteel.Controls.Add(Me.TableLayoutPanel6)
        Me.tbpSteel.Location = New System.Drawing.Point(4, 21)
        Me.tbpSteel.Name = "tbpSteel"
        Me.tbpSteel.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSteel.Size = New System.Drawing.Size(657, 415)
        Me.tbpSteel.TabIndex = 2
        Me.tbpSteel.Text = "鋼網記錄"
        Me.tbpSteel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.dgvSteel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.tbSteel, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'dgvSteel
        '
        Me.dgvSteel.AllowUserToAddRows = False
        Me.dgvSteel.AllowUserToDeleteRows = False
        Me.dgvSteel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSteel.ColumnHeadersHeight = 20
        Me.dgvSteel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSteel.Location = New System.Drawing.Point(3, 3)
        Me.dgvSteel.Name = "dgvSteel"
        Me.dgvSteel.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvSteel.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSteel.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvSteel.RowTemplate.Height = 20
        Me.dgvSteel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSteel.Size = New System.Drawing.Size(645, 198)
        Me.dgvSteel.TabIndex = 41
        '
        'tbSteel
        '
        Me.tbSteel.Controls.Add(Me.tbpSteelLst)
        Me.tbSteel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSteel.Location = New System.Drawing.Point(3, 207)
        Me.tbSteel.Name = "tbSteel"
        Me.tbSteel.SelectedIndex = 0
        Me.tbSteel.Size = New System.Drawing.Size(645, 199)
        Me.tbSteel.TabIndex = 42
        '
        'tbpSteelLst
        '
        Me.tbpSteelLst.Controls.Add(Me.TableLayoutPanel7)
        Me.tbpSteelLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpSteelLst.Name = "tbpSteelLst"
        Me.tbpSteelLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpSteelLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpSteelLst.TabIndex = 0
        Me.tbpSteelLst.Text = "條碼明細"
        Me.tbpSteelLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.dgvSteelLst, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'dgvSteelLst
        '
        Me.dgvSteelLst.AllowUserToAddRows = False
        Me.dgvSteelLst.AllowUserToDeleteRows = False
        Me.dgvSteelLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSteelLst.ColumnHeadersHeight = 20
        Me.dgvSteelLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSteelLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvSteelLst.Name = "dgvSteelLst"
        Me.dgvSteelLst.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvSteelLst.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvSteelLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvSteelLst.RowTemplate.Height = 20
        Me.dgvSteelLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSteelLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvSteelLst.TabIndex = 37
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rdoSteelAll)
        Me.Panel4.Controls.Add(Me.txtSteelTop)
        Me.Panel4.Controls.Add(Me.rdoSteelTop)
        Me.Panel4.Controls.Add(Me.btnExpSteelLst)
        Me.Panel4.Controls.Add(Me.btnFindSteelLst)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(631, 26)
        Me.Panel4.TabIndex = 0
        '
        'rdoSteelAll
        '
        Me.rdoSteelAll.AutoSize = True
        Me.rdoSteelAll.Location = New System.Drawing.Point(164, 5)
        Me.rdoSteelAll.Name = "rdoSteelAll"
        Me.rdoSteelAll.Size = New System.Drawing.Size(37, 16)
        Me.rdoSteelAll.TabIndex = 43
        Me.rdoSteelAll.Text = "All"
        Me.rdoSteelAll.UseVisualStyleBackColor = True
        '
        'txtSteelTop
        '
        Me.txtSteelTop.Location = New System.Drawing.Point(49, 2)
        Me.txtSteelTop.Name = "txtSteelTop"
        Me.txtSteelTop.Size = New System.Drawing.Size(77, 22)
        Me.txtSteelTop.TabIndex = 42
        '
        'rdoSteelTop
        '
        Me.rdoSteelTop.AutoSize = True
        Me.rdoSteelTop.Checked = True
        Me.rdoSteelTop.Location = New System.Drawing.Point(2, 5)
        Me.rdoSteelTop.Name = "rdoSteelTop"
        Me.rdoSteelTop.Size = New System.Drawing.Size(42, 16)
        Me.rdoSteelTop.TabIndex = 41
        Me.rdoSteelTop.TabStop = True
        Me.rdoSteelTop.Text = "Top"
        Me.rdoSteelTop.UseVisualStyleBackColor = True
        '
        'btnExpSteelLst
        '
        Me.btnExpSteelLst.Location = New System.Drawing.Point(554, 2)
        Me.btnExpSteelLst.Name = "btnExpSteelLst"
        Me.btnExpSteelLst.Size = New System.Drawing.Size(75, 23)
        Me.btnExpSteelLst.TabIndex = 40
        Me.btnExpSteelLst.Text = "匯出"
        Me.btnExpSteelLst.UseVisualStyleBackColor = True
        '
        'btnFindSteelLst
        '
        Me.btnFindSteelLst.Location = New System.Drawing.Point(473, 2)
        Me.btnFindSteelLst.Name = "btnFindSteelLst"
        Me.btnFindSteelLst.Size = New System.Drawing.Size(75, 23)
        Me.btnFindSteelLst.TabIndex = 39
        Me.btnFindSteelLst.Text = "查詢"
        Me.btnFindSteelLst.UseVisualStyleBackColor = True
        '
        'tbpScraper
        '
        Me.tbpScraper.Controls.Add(Me.TableLayoutPanel8)
        Me.tbpScraper.Location = New System.Drawing.Point(4, 21)
        Me.tbpScraper.Name = "tbpScraper"
        Me.tbpScraper.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpScraper.Size = New System.Drawing.Size(657, 415)
        Me.tbpScraper.TabIndex = 3
        Me.tbpScraper.Text = "刮刀記錄"
        Me.tbpScraper.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.dgvScraper, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tbScraper, 0, 1)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'dgvScraper
        '
        Me.dgvScraper.AllowUserToAddRows = False
        Me.dgvScraper.AllowUserToDeleteRows = False
        Me.dgvScraper.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScraper.ColumnHeadersHeight = 20
        Me.dgvScraper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScraper.Location = New System.Drawing.Point(3, 3)
        Me.dgvScraper.Name = "dgvScraper"
        Me.dgvScraper.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvScraper.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvScraper.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvScraper.RowTemplate.Height = 20
        Me.dgvScraper.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvScraper.Size = New System.Drawing.Size(645, 198)
        Me.dgvScraper.TabIndex = 41
        '
        'tbScraper
        '
        Me.tbScraper.Controls.Add(Me.tbpScraperLst)
        Me.tbScraper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbScraper.Location = New System.Drawing.Point(3, 207)
        Me.tbScraper.Name = "tbScraper"
        Me.tbScraper.SelectedIndex = 0
        Me.tbScraper.Size = New System.Drawing.Size(645, 199)
        Me.tbScraper.TabIndex = 42
        '
        'tbpScraperLst
        '
        Me.tbpScraperLst.Controls.Add(Me.TableLayoutPanel9)
        Me.tbpScraperLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpScraperLst.Name = "tbpScraperLst"
        Me.tbpScraperLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpScraperLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpScraperLst.TabIndex = 0
        Me.tbpScraperLst.Text = "條碼明細"
        Me.tbpScraperLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.dgvScraperLst, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'dgvScraperLst
        '
        Me.dgvScraperLst.AllowUserToAddRows = False
        Me.dgvScraperLst.AllowUserToDeleteRows = False
        Me.dgvScraperLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvScraperLst.ColumnHeadersHeight = 20
        Me.dgvScraperLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvScraperLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvScraperLst.Name = "dgvScraperLst"
        Me.dgvScraperLst.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvScraperLst.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvScraperLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvScraperLst.RowTemplate.Height = 20
        Me.dgvScraperLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvScraperLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvScraperLst.TabIndex = 37
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rdoScraperAll)
        Me.Panel5.Controls.Add(Me.txtScraperTop)
        Me.Panel5.Controls.Add(Me.rdoScraperTop)
        Me.Panel5.Controls.Add(Me.btnExpScraperLst)
        Me.Panel5.Controls.Add(Me.btnFindScraperLst)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(631, 26)
        Me.Panel5.TabIndex = 0
        '
        'rdoScraperAll
        '
        Me.rdoScraperAll.AutoSize = True
        Me.rdoScraperAll.Location = New System.Drawing.Point(164, 5)
        Me.rdoScraperAll.Name = "rdoScraperAll"
        Me.rdoScraperAll.Size = New System.Drawing.Size(37, 16)
        Me.rdoScraperAll.TabIndex = 43
        Me.rdoScraperAll.Text = "All"
        Me.rdoScraperAll.UseVisualStyleBackColor = True
        '
        'txtScraperTop
        '
        Me.txtScraperTop.Location = New System.Drawing.Point(49, 2)
        Me.txtScraperTop.Name = "txtScraperTop"
        Me.txtScraperTop.Size = New System.Drawing.Size(77, 22)
        Me.txtScraperTop.TabIndex = 42
        '
        'rdoScraperTop
        '
        Me.rdoScraperTop.AutoSize = True
        Me.rdoScraperTop.Checked = True
        Me.rdoScraperTop.Location = New System.Drawing.Point(2, 5)
        Me.rdoScraperTop.Name = "rdoScraperTop"
        Me.rdoScraperTop.Size = New System.Drawing.Size(42, 16)
        Me.rdoScraperTop.TabIndex = 41
        Me.rdoScraperTop.TabStop = True
        Me.rdoScraperTop.Text = "Top"
        Me.rdoScraperTop.UseVisualStyleBackColor = True
        '
        'btnExpScraperLst
        '
        Me.btnExpScraperLst.Location = New System.Drawing.Point(554, 2)
        Me.btnExpScraperLst.Name = "btnExpScraperLst"
        Me.btnExpScraperLst.Size = New System.Drawing.Size(75, 23)
        Me.btnExpScraperLst.TabIndex = 40
        Me.btnExpScraperLst.Text = "匯出"
        Me.btnExpScraperLst.UseVisualStyleBackColor = True
        '
        'btnFindScraperLst
        '
        Me.btnFindScraperLst.Location = New System.Drawing.Point(473, 2)
        Me.btnFindScraperLst.Name = "btnFindScraperLst"
        Me.btnFindScraperLst.Size = New System.Drawing.Size(75, 23)
        Me.btnFindScraperLst.TabIndex = 39
        Me.btnFindScraperLst.Text = "查詢"
        Me.btnFindScraperLst.UseVisualStyleBackColor = True
        '
        'tbpUpLoadIsn
        '
        Me.tbpUpLoadIsn.Controls.Add(Me.TableLayoutPanel10)
        Me.tbpUpLoadIsn.Location = New System.Drawing.Point(4, 21)
        Me.tbpUpLoadIsn.Name = "tbpUpLoadIsn"
        Me.tbpUpLoadIsn.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpUpLoadIsn.Size = New System.Drawing.Size(657, 415)
        Me.tbpUpLoadIsn.TabIndex = 4
        Me.tbpUpLoadIsn.Text = "上料記錄"
        Me.tbpUpLoadIsn.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.tbUpLoad, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.dgvUpLoadIsn, 0, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel10.TabIndex = 1
        '
        'tbUpLoad
        '
        Me.tbUpLoad.Controls.Add(Me.tbpUpLoad)
        Me.tbUpLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbUpLoad.Location = New System.Drawing.Point(3, 207)
        Me.tbUpLoad.Name = "tbUpLoad"
        Me.tbUpLoad.SelectedIndex = 0
        Me.tbUpLoad.Size = New System.Drawing.Size(645, 199)
        Me.tbUpLoad.TabIndex = 36
        '
        'tbpUpLoad
        '
        Me.tbpUpLoad.Controls.Add(Me.TableLayoutPanel11)
        Me.tbpUpLoad.Location = New System.Drawing.Point(4, 21)
        Me.tbpUpLoad.Name = "tbpUpLoad"
        Me.tbpUpLoad.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpUpLoad.Size = New System.Drawing.Size(637, 174)
        Me.tbpUpLoad.TabIndex = 0
        Me.tbpUpLoad.Text = "料棧表"
        Me.tbpUpLoad.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.dgvUpLoad, 0, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'dgvUpLoad
        '
        Me.dgvUpLoad.AllowUserToAddRows = False
        Me.dgvUpLoad.AllowUserToDeleteRows = False
        Me.dgvUpLoad.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvUpLoad.ColumnHeadersHeight = 20
        Me.dgvUpLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUpLoad.Location = New System.Drawing.Point(3, 3)
        Me.dgvUpLoad.Name = "dgvUpLoad"
        Me.dgvUpLoad.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvUpLoad.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvUpLoad.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvUpLoad.RowTemplate.Height = 20
        Me.dgvUpLoad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUpLoad.Size = New System.Drawing.Size(625, 162)
        Me.dgvUpLoad.TabIndex = 35
        '
        'dgvUpLoadIsn
        '
        Me.dgvUpLoadIsn.AllowUserToAddRows = False
        Me.dgvUpLoadIsn.AllowUserToDeleteRows = False
        Me.dgvUpLoadIsn.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvUpLoadIsn.ColumnHeadersHeight = 20
        Me.dgvUpLoadIsn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUpLoadIsn.Location = New System.Drawing.Point(3, 3)
        Me.dgvUpLoadIsn.Name = "dgvUpLoadIsn"
        Me.dgvUpLoadIsn.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvUpLoadIsn.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvUpLoadIsn.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvUpLoadIsn.RowTemplate.Height = 20
        Me.dgvUpLoadIsn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUpLoadIsn.Size = New System.Drawing.Size(645, 198)
        Me.dgvUpLoadIsn.TabIndex = 34
        '
        'tbpRepairMain
        '
        Me.tbpRepairMain.Controls.Add(Me.TableLayoutPanel12)
        Me.tbpRepairMain.Location = New System.Drawing.Point(4, 21)
        Me.tbpRepairMain.Name = "tbpRepairMain"
        Me.tbpRepairMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRepairMain.Size = New System.Drawing.Size(657, 415)
        Me.tbpRepairMain.TabIndex = 5
        Me.tbpRepairMain.Text = "維修記錄"
        Me.tbpRepairMain.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 1
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.tbRepair, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.dgvRepairMain, 0, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'tbRepair
        '
        Me.tbRepair.Controls.Add(Me.tbpRepairSub)
        Me.tbRepair.Controls.Add(Me.tbpWoRepair)
        Me.tbRepair.Controls.Add(Me.tbpWoRepairLst)
        Me.tbRepair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRepair.Location = New System.Drawing.Point(3, 207)
        Me.tbRepair.Name = "tbRepair"
        Me.tbRepair.SelectedIndex = 0
        Me.tbRepair.Size = New System.Drawing.Size(645, 199)
        Me.tbRepair.TabIndex = 36
        '
        'tbpRepairSub
        '
        Me.tbpRepairSub.Controls.Add(Me.TableLayoutPanel13)
        Me.tbpRepairSub.Location = New System.Drawing.Point(4, 21)
        Me.tbpRepairSub.Name = "tbpRepairSub"
        Me.tbpRepairSub.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRepairSub.Size = New System.Drawing.Size(637, 174)
        Me.tbpRepairSub.TabIndex = 0
        Me.tbpRepairSub.Text = "維修明細"
        Me.tbpRepairSub.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.dgvRepairSub, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel13.TabIndex = 0
        '
        'dgvRepairSub
        '
        Me.dgvRepairSub.AllowUserToAddRows = False
        Me.dgvRepairSub.AllowUserToDeleteRows = False
        Me.dgvRepairSub.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRepairSub.ColumnHeadersHeight = 20
        Me.dgvRepairSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRepairSub.Location = New System.Drawing.Point(3, 3)
        Me.dgvRepairSub.Name = "dgvRepairSub"
        Me.dgvRepairSub.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvRepairSub.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvRepairSub.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvRepairSub.RowTemplate.Height = 20
        Me.dgvRepairSub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRepairSub.Size = New System.Drawing.Size(625, 162)
        Me.dgvRepairSub.TabIndex = 35
        '
        'tbpWoRepair
        '
        Me.tbpWoRepair.Controls.Add(Me.TableLayoutPanel14)
        Me.tbpWoRepair.Location = New System.Drawing.Point(4, 21)
        Me.tbpWoRepair.Name = "tbpWoRepair"
        Me.tbpWoRepair.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpWoRepair.Size = New System.Drawing.Size(637, 174)
        Me.tbpWoRepair.TabIndex = 1
        Me.tbpWoRepair.Text = "工單維修記錄"
        Me.tbpWoRepair.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.dgvWoRepair, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel14.TabIndex = 1
        '
        'dgvWoRepair
        '
        Me.dgvWoRepair.AllowUserToAddRows = False
        Me.dgvWoRepair.AllowUserToDeleteRows = False
        Me.dgvWoRepair.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWoRepair.ColumnHeadersHeight = 20
        Me.dgvWoRepair.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWoRepair.Location = New System.Drawing.Point(3, 29)
        Me.dgvWoRepair.Name = "dgvWoRepair"
        Me.dgvWoRepair.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvWoRepair.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvWoRepair.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvWoRepair.RowTemplate.Height = 20
        Me.dgvWoRepair.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWoRepair.Size = New System.Drawing.Size(625, 136)
        Me.dgvWoRepair.TabIndex = 37
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnExpWoRepair)
        Me.Panel6.Controls.Add(Me.btnFindWoRepair)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(631, 26)
        Me.Panel6.TabIndex = 0
        '
        'btnExpWoRepair
        '
        Me.btnExpWoRepair.Location = New System.Drawing.Point(554, 2)
        Me.btnExpWoRepair.Name = "btnExpWoRepair"
        Me.btnExpWoRepair.Size = New System.Drawing.Size(75, 23)
        Me.btnExpWoRepair.TabIndex = 40
        Me.btnExpWoRepair.Text = "匯出"
        Me.btnExpWoRepair.UseVisualStyleBackColor = True
        '
        'btnFindWoRepair
        '
        Me.btnFindWoRepair.Location = New System.Drawing.Point(473, 2)
        Me.btnFindWoRepair.Name = "btnFindWoRepair"
        Me.btnFindWoRepair.Size = New System.Drawing.Size(75, 23)
        Me.btnFindWoRepair.TabIndex = 39
        Me.btnFindWoRepair.Text = "查詢"
        Me.btnFindWoRepair.UseVisualStyleBackColor = True
        '
        'tbpWoRepairLst
        '
        Me.tbpWoRepairLst.Controls.Add(Me.TableLayoutPanel15)
        Me.tbpWoRepairLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpWoRepairLst.Name = "tbpWoRepairLst"
        Me.tbpWoRepairLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpWoRepairLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpWoRepairLst.TabIndex = 2
        Me.tbpWoRepairLst.Text = "工單維修明細"
        Me.tbpWoRepairLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.dgvWoRepairLst, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel15.TabIndex = 1
        '
        'dgvWoRepairLst
        '
        Me.dgvWoRepairLst.AllowUserToAddRows = False
        Me.dgvWoRepairLst.AllowUserToDeleteRows = False
        Me.dgvWoRepairLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWoRepairLst.ColumnHeadersHeight = 20
        Me.dgvWoRepairLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWoRepairLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvWoRepairLst.Name = "dgvWoRepairLst"
        Me.dgvWoRepairLst.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvWoRepairLst.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvWoRepairLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvWoRepairLst.RowTemplate.Height = 20
        Me.dgvWoRepairLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvWoRepairLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvWoRepairLst.TabIndex = 37
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnExpWoRepairLst)
        Me.Panel7.Controls.Add(Me.btnFindWoRepairLst)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(631, 26)
        Me.Panel7.TabIndex = 0
        '
        'btnExpWoRepairLst
        '
        Me.btnExpWoRepairLst.Location = New System.Drawing.Point(554, 2)
        Me.btnExpWoRepairLst.Name = "btnExpWoRepairLst"
        Me.btnExpWoRepairLst.Size = New System.Drawing.Size(75, 23)
        Me.btnExpWoRepairLst.TabIndex = 40
        Me.btnExpWoRepairLst.Text = "匯出"
        Me.btnExpWoRepairLst.UseVisualStyleBackColor = True
        '
        'btnFindWoRepairLst
        '
        Me.btnFindWoRepairLst.Location = New System.Drawing.Point(473, 2)
        Me.btnFindWoRepairLst.Name = "btnFindWoRepairLst"
        Me.btnFindWoRepairLst.Size = New System.Drawing.Size(75, 23)
        Me.btnFindWoRepairLst.TabIndex = 39
        Me.btnFindWoRepairLst.Text = "查詢"
        Me.btnFindWoRepairLst.UseVisualStyleBackColor = True
        '
        'dgvRepairMain
        '
        Me.dgvRepairMain.AllowUserToAddRows = False
        Me.dgvRepairMain.AllowUserToDeleteRows = False
        Me.dgvRepairMain.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRepairMain.ColumnHeadersHeight = 20
        Me.dgvRepairMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRepairMain.Location = New System.Drawing.Point(3, 3)
        Me.dgvRepairMain.Name = "dgvRepairMain"
        Me.dgvRepairMain.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvRepairMain.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvRepairMain.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvRepairMain.RowTemplate.Height = 20
        Me.dgvRepairMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRepairMain.Size = New System.Drawing.Size(645, 198)
        Me.dgvRepairMain.TabIndex = 34
        '
        'tbpReWork
        '
        Me.tbpReWork.Controls.Add(Me.TableLayoutPanel16)
        Me.tbpReWork.Location = New System.Drawing.Point(4, 21)
        Me.tbpReWork.Name = "tbpReWork"
        Me.tbpReWork.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReWork.Size = New System.Drawing.Size(657, 415)
        Me.tbpReWork.TabIndex = 6
        Me.tbpReWork.Text = "重工記錄"
        Me.tbpReWork.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.tbReWork, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.dgvReWork, 0, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel16.TabIndex = 2
        '
        'tbReWork
        '
        Me.tbReWork.Controls.Add(Me.tbpReWkIsn)
        Me.tbReWork.Controls.Add(Me.tbpReWkPkg)
        Me.tbReWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbReWork.Location = New System.Drawing.Point(3, 207)
        Me.tbReWork.Name = "tbReWork"
        Me.tbReWork.SelectedIndex = 0
        Me.tbReWork.Size = New System.Drawing.Size(645, 199)
        Me.tbReWork.TabIndex = 36
        '
        'tbpReWkIsn
        '
        Me.tbpReWkIsn.Controls.Add(Me.TableLayoutPanel17)
        Me.tbpReWkIsn.Location = New System.Drawing.Point(4, 21)
        Me.tbpReWkIsn.Name = "tbpReWkIsn"
        Me.tbpReWkIsn.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReWkIsn.Size = New System.Drawing.Size(637, 174)
        Me.tbpReWkIsn.TabIndex = 0
        Me.tbpReWkIsn.Text = "重工更換條碼"
        Me.tbpReWkIsn.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.dgvReWkIsn, 0, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'dgvReWkIsn
        '
        Me.dgvReWkIsn.AllowUserToAddRows = False
        Me.dgvReWkIsn.AllowUserToDeleteRows = False
        Me.dgvReWkIsn.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvReWkIsn.ColumnHeadersHeight = 20
        Me.dgvReWkIsn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReWkIsn.Location = New System.Drawing.Point(3, 3)
        Me.dgvReWkIsn.Name = "dgvReWkIsn"
        Me.dgvReWkIsn.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvReWkIsn.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvReWkIsn.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvReWkIsn.RowTemplate.Height = 20
        Me.dgvReWkIsn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReWkIsn.Size = New System.Drawing.Size(625, 162)
        Me.dgvReWkIsn.TabIndex = 35
        '
        'tbpReWkPkg
        '
        Me.tbpReWkPkg.Controls.Add(Me.TableLayoutPanel18)
        Me.tbpReWkPkg.Location = New System.Drawing.Point(4, 21)
        Me.tbpReWkPkg.Name = "tbpReWkPkg"
        Me.tbpReWkPkg.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpReWkPkg.Size = New System.Drawing.Size(637, 174)
        Me.tbpReWkPkg.TabIndex = 1
        Me.tbpReWkPkg.Text = "重工原裝箱資料"
        Me.tbpReWkPkg.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.dgvReWkPkg, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel18.TabIndex = 1
        '
        'dgvReWkPkg
        '
        Me.dgvReWkPkg.AllowUserToAddRows = False
        Me.dgvReWkPkg.AllowUserToDeleteRows = False
        Me.dgvReWkPkg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvReWkPkg.ColumnHeadersHeight = 20
        Me.dgvReWkPkg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReWkPkg.Location = New System.Drawing.Point(3, 3)
        Me.dgvReWkPkg.Name = "dgvReWkPkg"
        Me.dgvReWkPkg.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvReWkPkg.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvReWkPkg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvReWkPkg.RowTemplate.Height = 20
        Me.dgvReWkPkg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReWkPkg.Size = New System.Drawing.Size(625, 162)
        Me.dgvReWkPkg.TabIndex = 35
        '
        'dgvReWork
        '
        Me.dgvReWork.AllowUserToAddRows = False
        Me.dgvReWork.AllowUserToDeleteRows = False
        Me.dgvReWork.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvReWork.ColumnHeadersHeight = 20
        Me.dgvReWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReWork.Location = New System.Drawing.Point(3, 3)
        Me.dgvReWork.Name = "dgvReWork"
        Me.dgvReWork.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvReWork.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvReWork.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvReWork.RowTemplate.Height = 20
        Me.dgvReWork.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvReWork.Size = New System.Drawing.Size(645, 198)
        Me.dgvReWork.TabIndex = 34
        '
        'tbpPkg
        '
        Me.tbpPkg.Controls.Add(Me.TableLayoutPanel19)
        Me.tbpPkg.Location = New System.Drawing.Point(4, 21)
        Me.tbpPkg.Name = "tbpPkg"
        Me.tbpPkg.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPkg.Size = New System.Drawing.Size(657, 415)
        Me.tbpPkg.TabIndex = 7
        Me.tbpPkg.Text = "裝箱記錄"
        Me.tbpPkg.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.dgvPkg, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.tbPkgLst, 0, 1)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 2
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel19.TabIndex = 2
        '
        'dgvPkg
        '
        Me.dgvPkg.AllowUserToAddRows = False
        Me.dgvPkg.AllowUserToDeleteRows = False
        Me.dgvPkg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPkg.ColumnHeadersHeight = 20
        Me.dgvPkg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPkg.Location = New System.Drawing.Point(3, 3)
        Me.dgvPkg.Name = "dgvPkg"
        Me.dgvPkg.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvPkg.RowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvPkg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvPkg.RowTemplate.Height = 20
        Me.dgvPkg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPkg.Size = New System.Drawing.Size(645, 198)
        Me.dgvPkg.TabIndex = 41
        '
        'tbPkgLst
        '
        Me.tbPkgLst.Controls.Add(Me.tbpPkgLst)
        Me.tbPkgLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPkgLst.Location = New System.Drawing.Point(3, 207)
        Me.tbPkgLst.Name = "tbPkgLst"
        Me.tbPkgLst.SelectedIndex = 0
        Me.tbPkgLst.Size = New System.Drawing.Size(645, 199)
        Me.tbPkgLst.TabIndex = 42
        '
        'tbpPkgLst
        '
        Me.tbpPkgLst.Controls.Add(Me.TableLayoutPanel20)
        Me.tbpPkgLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpPkgLst.Name = "tbpPkgLst"
        Me.tbpPkgLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPkgLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpPkgLst.TabIndex = 0
        Me.tbpPkgLst.Text = "裝箱明細"
        Me.tbpPkgLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.dgvPkgLst, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Panel8, 0, 0)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel20.TabIndex = 0
        '
        'dgvPkgLst
        '
        Me.dgvPkgLst.AllowUserToAddRows = False
        Me.dgvPkgLst.AllowUserToDeleteRows = False
        Me.dgvPkgLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPkgLst.ColumnHeadersHeight = 20
        Me.dgvPkgLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPkgLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvPkgLst.Name = "dgvPkgLst"
        Me.dgvPkgLst.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvPkgLst.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPkgLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvPkgLst.RowTemplate.Height = 20
        Me.dgvPkgLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPkgLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvPkgLst.TabIndex = 37
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnExpPkgLst)
        Me.Panel8.Controls.Add(Me.btnFindPkgLst)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(631, 26)
        Me.Panel8.TabIndex = 0
        '
        'btnExpPkgLst
        '
        Me.btnExpPkgLst.Location = New System.Drawing.Point(554, 2)
        Me.btnExpPkgLst.Name = "btnExpPkgLst"
        Me.btnExpPkgLst.Size = New System.Drawing.Size(75, 23)
        Me.btnExpPkgLst.TabIndex = 40
        Me.btnExpPkgLst.Text = "匯出"
        Me.btnExpPkgLst.UseVisualStyleBackColor = True
        '
        'btnFindPkgLst
        '
        Me.btnFindPkgLst.Location = New System.Drawing.Point(473, 2)
        Me.btnFindPkgLst.Name = "btnFindPkgLst"
        Me.btnFindPkgLst.Size = New System.Drawing.Size(75, 23)
        Me.btnFindPkgLst.TabIndex = 39
        Me.btnFindPkgLst.Text = "查詢"
        Me.btnFindPkgLst.UseVisualStyleBackColor = True
        '
        'tbpShipment
        '
        Me.tbpShipment.Controls.Add(Me.TableLayoutPanel21)
        Me.tbpShipment.Location = New System.Drawing.Point(4, 21)
        Me.tbpShipment.Name = "tbpShipment"
        Me.tbpShipment.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpShipment.Size = New System.Drawing.Size(657, 415)
        Me.tbpShipment.TabIndex = 8
        Me.tbpShipment.Text = "出貨記錄"
        Me.tbpShipment.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 1
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.dgvShipment, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.tbShipment, 0, 1)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 2
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(651, 409)
        Me.TableLayoutPanel21.TabIndex = 1
        '
        'dgvShipment
        '
        Me.dgvShipment.AllowUserToAddRows = False
        Me.dgvShipment.AllowUserToDeleteRows = False
        Me.dgvShipment.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvShipment.ColumnHeadersHeight = 20
        Me.dgvShipment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvShipment.Location = New System.Drawing.Point(3, 3)
        Me.dgvShipment.Name = "dgvShipment"
        Me.dgvShipment.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvShipment.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvShipment.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvShipment.RowTemplate.Height = 20
        Me.dgvShipment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShipment.Size = New System.Drawing.Size(645, 198)
        Me.dgvShipment.TabIndex = 41
        '
        'tbShipment
        '
        Me.tbShipment.Controls.Add(Me.tbpShipmentLst)
        Me.tbShipment.Controls.Add(Me.tbpShipmentIsnLst)
        Me.tbShipment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbShipment.Location = New System.Drawing.Point(3, 207)
        Me.tbShipment.Name = "tbShipment"
        Me.tbShipment.SelectedIndex = 0
        Me.tbShipment.Size = New System.Drawing.Size(645, 199)
        Me.tbShipment.TabIndex = 42
        '
        'tbpShipmentLst
        '
        Me.tbpShipmentLst.Controls.Add(Me.TableLayoutPanel22)
        Me.tbpShipmentLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpShipmentLst.Name = "tbpShipmentLst"
        Me.tbpShipmentLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpShipmentLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpShipmentLst.TabIndex = 0
        Me.tbpShipmentLst.Text = "出貨單出貨明細"
        Me.tbpShipmentLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.dgvShipmentLst, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.Panel9, 0, 0)
        Me.TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 2
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel22.TabIndex = 0
        '
        'dgvShipmentLst
        '
        Me.dgvShipmentLst.AllowUserToAddRows = False
        Me.dgvShipmentLst.AllowUserToDeleteRows = False
        Me.dgvShipmentLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvShipmentLst.ColumnHeadersHeight = 20
        Me.dgvShipmentLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvShipmentLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvShipmentLst.Name = "dgvShipmentLst"
        Me.dgvShipmentLst.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvShipmentLst.RowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvShipmentLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvShipmentLst.RowTemplate.Height = 20
        Me.dgvShipmentLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShipmentLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvShipmentLst.TabIndex = 37
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnExpShipment)
        Me.Panel9.Controls.Add(Me.btnFindShipment)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(631, 26)
        Me.Panel9.TabIndex = 0
        '
        'btnExpShipment
        '
        Me.btnExpShipment.Location = New System.Drawing.Point(554, 2)
        Me.btnExpShipment.Name = "btnExpShipment"
        Me.btnExpShipment.Size = New System.Drawing.Size(75, 23)
        Me.btnExpShipment.TabIndex = 40
        Me.btnExpShipment.Text = "匯出"
        Me.btnExpShipment.UseVisualStyleBackColor = True
        '
        'btnFindShipment
        '
        Me.btnFindShipment.Location = New System.Drawing.Point(473, 2)
        Me.btnFindShipment.Name = "btnFindShipment"
        Me.btnFindShipment.Size = New System.Drawing.Size(75, 23)
        Me.btnFindShipment.TabIndex = 39
        Me.btnFindShipment.Text = "查詢"
        Me.btnFindShipment.UseVisualStyleBackColor = True
        '
        'tbpShipmentIsnLst
        '
        Me.tbpShipmentIsnLst.Controls.Add(Me.TableLayoutPanel23)
        Me.tbpShipmentIsnLst.Location = New System.Drawing.Point(4, 21)
        Me.tbpShipmentIsnLst.Name = "tbpShipmentIsnLst"
        Me.tbpShipmentIsnLst.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpShipmentIsnLst.Size = New System.Drawing.Size(637, 174)
        Me.tbpShipmentIsnLst.TabIndex = 1
        Me.tbpShipmentIsnLst.Text = "出貨單出貨條碼明細"
        Me.tbpShipmentIsnLst.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 1
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.dgvShipmentIsnLst, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Panel10, 0, 0)
        Me.TableLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 2
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(631, 168)
        Me.TableLayoutPanel23.TabIndex = 1
        '
        'dgvShipmentIsnLst
        '
        Me.dgvShipmentIsnLst.AllowUserToAddRows = False
        Me.dgvShipmentIsnLst.AllowUserToDeleteRows = False
        Me.dgvShipmentIsnLst.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvShipmentIsnLst.ColumnHeadersHeight = 20
        Me.dgvShipmentIsnLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvShipmentIsnLst.Location = New System.Drawing.Point(3, 29)
        Me.dgvShipmentIsnLst.Name = "dgvShipmentIsnLst"
        Me.dgvShipmentIsnLst.ReadOnly = True
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvShipmentIsnLst.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvShipmentIsnLst.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvShipmentIsnLst.RowTemplate.Height = 20
        Me.dgvShipmentIsnLst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShipmentIsnLst.Size = New System.Drawing.Size(625, 136)
        Me.dgvShipmentIsnLst.TabIndex = 37
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnExpShipmentIsn)
        Me.Panel10.Controls.Add(Me.btnFindShipmentIsn)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(631, 26)
        Me.Panel10.TabIndex = 0
        '
        'btnExpShipmentIsn
        '
        Me.btnExpShipmentIsn.Location = New System.Drawing.Point(554, 2)
        Me.btnExpShipmentIsn.Name = "btnExpShipmentIsn"
        Me.btnExpShipmentIsn.Size = New System.Drawing.Size(75, 23)
        Me.btnExpShipmentIsn.TabIndex = 40
        Me.btnExpShipmentIsn.Text = "匯出"
        Me.btnExpShipmentIsn.UseVisualStyleBackColor = True
        '
        'btnFindShipmentIsn
        '
        Me.btnFindShipmentIsn.Location = New System.Drawing.Point(473, 2)
        Me.btnFindShipmentIsn.Name = "btnFindShipmentIsn"
        Me.btnFindShipmentIsn.Size = New System.Drawing.Size(75, 23)
        Me.btnFindShipmentIsn.TabIndex = 39
        Me.btnFindShipmentIsn.Text = "查詢"
        Me.btnFindShipmentIsn.UseVisualStyleBackColor = True
        '
        'L001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(671, 543)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "L001"
        Me.Text = "L001 條碼過帳記錄"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbResult.ResumeLayout(False)
        Me.tbpPass.ResumeLayout(False)
        Me.tblPass.ResumeLayout(False)
        Me.tbRoute.ResumeLayout(False)
        Me.tbpRoute.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.dgvMdlRoute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpTin.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgvTin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbTin.ResumeLayout(False)
        Me.tbpTinUse.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dgvTinUse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.tbpTinIsn.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.dgvTinIsn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.tbpSteel.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.dgvSteel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbSteel.ResumeLayout(False)
        Me.tbpSteelLst.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.dgvSteelLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tbpScraper.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        CType(Me.dgvScraper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbScraper.ResumeLayout(False)
        Me.tbpScraperLst.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.dgvScraperLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tbpUpLoadIsn.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.tbUpLoad.ResumeLayout(False)
        Me.tbpUpLoad.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        CType(Me.dgvUpLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvUpLoadIsn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRepairMain.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.tbRepair.ResumeLayout(False)
        Me.tbpRepairSub.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        CType(Me.dgvRepairSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpWoRepair.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        CType(Me.dgvWoRepair, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.tbpWoRepairLst.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.dgvWoRepairLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.dgvRepairMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpReWork.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.tbReWork.ResumeLayout(False)
        Me.tbpReWkIsn.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        CType(Me.dgvReWkIsn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpReWkPkg.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        CType(Me.dgvReWkPkg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvReWork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPkg.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        CType(Me.dgvPkg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPkgLst.ResumeLayout(False)
        Me.tbpPkgLst.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        CType(Me.dgvPkgLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.tbpShipment.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        CType(Me.dgvShipment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbShipment.ResumeLayout(False)
        Me.tbpShipmentLst.ResumeLayout(False)
        Me.TableLayoutPanel22.ResumeLayout(False)
        CType(Me.dgvShipmentLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.tbpShipmentIsnLst.ResumeLayout(False)
        Me.TableLayoutPanel23.ResumeLayout(False)
        CType(Me.dgvShipmentIsnLst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
