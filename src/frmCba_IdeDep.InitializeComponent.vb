Imports Crystaldecisions.CrystalReports.Engine
Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_IdeDep))
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtBco = New System.Windows.Forms.TextBox
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.dtpFec = New System.Windows.Forms.DateTimePicker
        Me.txtComent = New System.Windows.Forms.TextBox
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblReg = New System.Windows.Forms.Label
        Me.lblTotDepIde = New System.Windows.Forms.Label
        Me.lblTotDepNoIde = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Lable9 = New System.Windows.Forms.Label
        Me.lblTotDep = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblDepNoIde = New System.Windows.Forms.Label
        Me.lblDepIde = New System.Windows.Forms.Label
        Me.lblIvaZf = New System.Windows.Forms.Label
        Me.lblIvaInt = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDoc = New System.Windows.Forms.TextBox
        Me.cmbSta = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbMes = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbIva = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtNomDep = New System.Windows.Forms.TextBox
        Me.cmsConCli = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmsConCli = New System.Windows.Forms.ToolStripMenuItem
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbFilSta = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbFilIva = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtFilNomDep = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbFilMesDec = New System.Windows.Forms.ComboBox
        Me.cmbBan = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbFilMes = New System.Windows.Forms.ComboBox
        Me.cmbStaGrl = New System.Windows.Forms.ComboBox
        Me.cmbIvaGrl = New System.Windows.Forms.ComboBox
        Me.cmbDecGrl = New System.Windows.Forms.ComboBox
        Me.txtArch = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkDlls = New System.Windows.Forms.CheckBox
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.Transferir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.Borrar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.Parámetros = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.AltaTc = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.MesAud = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.IvaFav = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ImpIvaPag = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lblCtaBco = New System.Windows.Forms.Label
        Me.lblNomBco = New System.Windows.Forms.Label
        Me.lblCta = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Fecha = New DataGridTextBoxColumnNoActiveCell
        Me.DepNoIde = New DataGridTextBoxColumnNoActiveCell
        Me.DepIde = New DataGridTextBoxColumnNoActiveCell
        Me.StatusDes = New DataGridTextBoxColumnNoActiveCell
        Me.PorcIva = New DataGridTextBoxColumnNoActiveCell
        Me.IvaZf = New DataGridTextBoxColumnNoActiveCell
        Me.IvaInt = New DataGridTextBoxColumnNoActiveCell
        Me.Document = New DataGridTextBoxColumnNoActiveCell
        Me.DepDesMes = New DataGridTextBoxColumnNoActiveCell
        Me.Depositante = New DataGridTextBoxColumnNoActiveCell
        Me.Coment = New DataGridTextBoxColumnNoActiveCell
        Me.grdReg = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.grdCdx2 = New System.Windows.Forms.DataGrid
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsConCli.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grdReg.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(16, 614)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 45
        Me.PicLogo.TabStop = False
        '
        'txtBco
        '
        Me.txtBco.ContextMenu = Me.cmnCatCen
        Me.txtBco.Location = New System.Drawing.Point(8, 24)
        Me.txtBco.MaxLength = 3
        Me.txtBco.Name = "txtBco"
        Me.txtBco.Size = New System.Drawing.Size(32, 20)
        Me.txtBco.TabIndex = 55
        Me.txtBco.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtBco, "Cuenta Bancaria")
        '
        'cmnCatCen
        '
        Me.cmnCatCen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuConCatCen})
        '
        'cmnuConCatCen
        '
        Me.cmnuConCatCen.Index = 0
        Me.cmnuConCatCen.Text = "&Consultar cuentas bancarias"
        '
        'PicLogoBanco
        '
        Me.PicLogoBanco.Location = New System.Drawing.Point(256, 8)
        Me.PicLogoBanco.Name = "PicLogoBanco"
        Me.PicLogoBanco.Size = New System.Drawing.Size(152, 32)
        Me.PicLogoBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoBanco.TabIndex = 70
        Me.PicLogoBanco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogoBanco, "Logo del banco")
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(3, 27)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(84, 20)
        Me.dtpFec.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de depósito")
        '
        'txtComent
        '
        Me.txtComent.Location = New System.Drawing.Point(740, 27)
        Me.txtComent.MaxLength = 200
        Me.txtComent.Name = "txtComent"
        Me.txtComent.Size = New System.Drawing.Size(124, 20)
        Me.txtComent.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtComent, "Comentario del depósito")
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = CType(resources.GetObject("btnGrabar.Image"), System.Drawing.Image)
        Me.btnGrabar.Location = New System.Drawing.Point(927, 39)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(24, 24)
        Me.btnGrabar.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Grabar el registro")
        '
        'lblNomMes
        '
        Me.lblNomMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.Red
        Me.lblNomMes.Location = New System.Drawing.Point(118, 621)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(128, 24)
        Me.lblNomMes.TabIndex = 100
        Me.lblNomMes.Text = "Marzo"
        Me.lblNomMes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(3, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 16)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Fecha"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Fecha de depósito")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(740, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 16)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Comentario"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Comentario del depósito")
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(277, 24)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(40, 20)
        Me.lblReg.TabIndex = 103
        Me.lblReg.Text = "99999"
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Total registros")
        '
        'lblTotDepIde
        '
        Me.lblTotDepIde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDepIde.Location = New System.Drawing.Point(96, 24)
        Me.lblTotDepIde.Name = "lblTotDepIde"
        Me.lblTotDepIde.Size = New System.Drawing.Size(90, 20)
        Me.lblTotDepIde.TabIndex = 112
        Me.lblTotDepIde.Text = "99,999,999.99"
        Me.lblTotDepIde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDepIde, "Depósitos Identificados")
        '
        'lblTotDepNoIde
        '
        Me.lblTotDepNoIde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDepNoIde.Location = New System.Drawing.Point(6, 24)
        Me.lblTotDepNoIde.Name = "lblTotDepNoIde"
        Me.lblTotDepNoIde.Size = New System.Drawing.Size(90, 20)
        Me.lblTotDepNoIde.TabIndex = 111
        Me.lblTotDepNoIde.Text = "99,999,999.99"
        Me.lblTotDepNoIde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDepNoIde, "Depósitos No Identificados")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(96, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 16)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Identificados"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Depósitos Identificados")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(6, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 16)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "No Identificados"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Depósitos No Identificados")
        '
        'Lable9
        '
        Me.Lable9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lable9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lable9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lable9.Location = New System.Drawing.Point(186, 8)
        Me.Lable9.Name = "Lable9"
        Me.Lable9.Size = New System.Drawing.Size(91, 16)
        Me.Lable9.TabIndex = 108
        Me.Lable9.Text = "Total Depósitos"
        Me.Lable9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Lable9, "Saldo al final del mes")
        '
        'lblTotDep
        '
        Me.lblTotDep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotDep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotDep.Location = New System.Drawing.Point(186, 24)
        Me.lblTotDep.Name = "lblTotDep"
        Me.lblTotDep.Size = New System.Drawing.Size(91, 20)
        Me.lblTotDep.TabIndex = 107
        Me.lblTotDep.Text = "99,999,999.99"
        Me.lblTotDep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDep, "Total de Depósitos")
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(277, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "Reg"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Total registros")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 652)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(975, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Bco"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Cuenta Bancaria")
        '
        'lblDepNoIde
        '
        Me.lblDepNoIde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDepNoIde.Location = New System.Drawing.Point(87, 27)
        Me.lblDepNoIde.Name = "lblDepNoIde"
        Me.lblDepNoIde.Size = New System.Drawing.Size(90, 20)
        Me.lblDepNoIde.TabIndex = 74
        Me.lblDepNoIde.Text = "99,999,999.99"
        Me.lblDepNoIde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDepNoIde, "Depósito No gravado")
        '
        'lblDepIde
        '
        Me.lblDepIde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDepIde.Location = New System.Drawing.Point(177, 27)
        Me.lblDepIde.Name = "lblDepIde"
        Me.lblDepIde.Size = New System.Drawing.Size(88, 20)
        Me.lblDepIde.TabIndex = 75
        Me.lblDepIde.Text = "99,999,999.99"
        Me.lblDepIde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblDepIde, "Depósito Gravado")
        '
        'lblIvaZf
        '
        Me.lblIvaZf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIvaZf.Location = New System.Drawing.Point(401, 27)
        Me.lblIvaZf.Name = "lblIvaZf"
        Me.lblIvaZf.Size = New System.Drawing.Size(81, 20)
        Me.lblIvaZf.TabIndex = 77
        Me.lblIvaZf.Text = "9,999,999.99"
        Me.lblIvaZf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIvaZf, "Iva zona fronteriza")
        '
        'lblIvaInt
        '
        Me.lblIvaInt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIvaInt.Location = New System.Drawing.Point(482, 27)
        Me.lblIvaInt.Name = "lblIvaInt"
        Me.lblIvaInt.Size = New System.Drawing.Size(80, 20)
        Me.lblIvaInt.TabIndex = 78
        Me.lblIvaInt.Text = "9,999,999.99"
        Me.lblIvaInt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIvaInt, "Iva interior")
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(562, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 16)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Documento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Documento: Factura o cheque")
        '
        'txtDoc
        '
        Me.txtDoc.Location = New System.Drawing.Point(562, 27)
        Me.txtDoc.MaxLength = 8
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(68, 20)
        Me.txtDoc.TabIndex = 4
        Me.txtDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDoc, "Documento: Factura o cheque")
        '
        'cmbSta
        '
        Me.cmbSta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSta.FormattingEnabled = True
        Me.cmbSta.Items.AddRange(New Object() {"No Identificado", "Facturado", "Acreedores", "Traspaso", "Cheq/devuelto", "IDE acreditado", "Devolución", "Intereses", "Comp/dólares", ""})
        Me.cmbSta.Location = New System.Drawing.Point(265, 26)
        Me.cmbSta.Name = "cmbSta"
        Me.cmbSta.Size = New System.Drawing.Size(99, 21)
        Me.cmbSta.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbSta, "Status del depósito")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(265, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 16)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "Status"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Status del depósito")
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Items.AddRange(New Object() {"No", "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"})
        Me.cmbMes.Location = New System.Drawing.Point(864, 26)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(45, 21)
        Me.cmbMes.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbMes, "Mes en que se declaró el Iva")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(864, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 16)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "DIva"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label15, "Mes en que se declaró el Iva")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(87, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "No Gravado"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Depósito No gravado")
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(177, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 16)
        Me.Label19.TabIndex = 92
        Me.Label19.Text = "Gravado"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label19, "Depósito Gravado")
        '
        'cmbIva
        '
        Me.cmbIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIva.FormattingEnabled = True
        Me.cmbIva.Items.AddRange(New Object() {"0", "11", "16"})
        Me.cmbIva.Location = New System.Drawing.Point(364, 26)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.Size = New System.Drawing.Size(37, 21)
        Me.cmbIva.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbIva, "Tasa de iva")
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(364, 11)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 16)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Iva"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label20, "Tasa de iva")
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(401, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 16)
        Me.Label21.TabIndex = 95
        Me.Label21.Text = "Iva Frontera"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label21, "Iva zona fronteriza")
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Location = New System.Drawing.Point(482, 11)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 96
        Me.Label22.Text = "Iva Interior"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label22, "Iva interior")
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Location = New System.Drawing.Point(630, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 16)
        Me.Label23.TabIndex = 97
        Me.Label23.Text = "Depositante"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label23, "Nombre del depositante")
        '
        'txtNomDep
        '
        Me.txtNomDep.ContextMenuStrip = Me.cmsConCli
        Me.txtNomDep.Location = New System.Drawing.Point(630, 27)
        Me.txtNomDep.MaxLength = 80
        Me.txtNomDep.Name = "txtNomDep"
        Me.txtNomDep.Size = New System.Drawing.Size(110, 20)
        Me.txtNomDep.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtNomDep, "Nombre del depositante.  Clic derecho para consultar clientes.")
        '
        'cmsConCli
        '
        Me.cmsConCli.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmsConCli})
        Me.cmsConCli.Name = "cmsConCli"
        Me.cmsConCli.Size = New System.Drawing.Size(171, 26)
        '
        'tmsConCli
        '
        Me.tmsConCli.Name = "tmsConCli"
        Me.tmsConCli.Size = New System.Drawing.Size(170, 22)
        Me.tmsConCli.Text = "&Consultar Clientes"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(6, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 16)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "Status"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label12, "Status del depósito")
        '
        'cmbFilSta
        '
        Me.cmbFilSta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilSta.FormattingEnabled = True
        Me.cmbFilSta.Items.AddRange(New Object() {"No Identificado", "Facturado", "Acreedores", "Traspaso", "Cheq/devuelto", "IDE acreditado", "Devolución", "Intereses", "Comp/dólares", "Todos"})
        Me.cmbFilSta.Location = New System.Drawing.Point(6, 23)
        Me.cmbFilSta.Name = "cmbFilSta"
        Me.cmbFilSta.Size = New System.Drawing.Size(99, 21)
        Me.cmbFilSta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFilSta, "Status de depósito")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(105, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Iva"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Tasa de iva")
        '
        'cmbFilIva
        '
        Me.cmbFilIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilIva.FormattingEnabled = True
        Me.cmbFilIva.Items.AddRange(New Object() {"0", "11", "16", "Todo"})
        Me.cmbFilIva.Location = New System.Drawing.Point(105, 23)
        Me.cmbFilIva.Name = "cmbFilIva"
        Me.cmbFilIva.Size = New System.Drawing.Size(58, 21)
        Me.cmbFilIva.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbFilIva, "Tasa de iva")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(163, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 118
        Me.Label8.Text = "Depositante"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Nombre del depositante")
        '
        'txtFilNomDep
        '
        Me.txtFilNomDep.Location = New System.Drawing.Point(163, 24)
        Me.txtFilNomDep.MaxLength = 80
        Me.txtFilNomDep.Name = "txtFilNomDep"
        Me.txtFilNomDep.Size = New System.Drawing.Size(70, 20)
        Me.txtFilNomDep.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtFilNomDep, "Nombre del depositante")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(233, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 16)
        Me.Label13.TabIndex = 121
        Me.Label13.Text = "DIva"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Mes en que se declaró el Iva")
        '
        'cmbFilMesDec
        '
        Me.cmbFilMesDec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilMesDec.FormattingEnabled = True
        Me.cmbFilMesDec.Items.AddRange(New Object() {"No", "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic", "Todo"})
        Me.cmbFilMesDec.Location = New System.Drawing.Point(233, 23)
        Me.cmbFilMesDec.Name = "cmbFilMesDec"
        Me.cmbFilMesDec.Size = New System.Drawing.Size(61, 21)
        Me.cmbFilMesDec.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbFilMesDec, "Mes en que se declaró el Iva")
        '
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(35, 597)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(10, 21)
        Me.cmbBan.TabIndex = 126
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        Me.cmbBan.Visible = False
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(6, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 16)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "Mes"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label24, "Mes de depósito")
        '
        'cmbFilMes
        '
        Me.cmbFilMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilMes.FormattingEnabled = True
        Me.cmbFilMes.Items.AddRange(New Object() {"Año", "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"})
        Me.cmbFilMes.Location = New System.Drawing.Point(6, 23)
        Me.cmbFilMes.Name = "cmbFilMes"
        Me.cmbFilMes.Size = New System.Drawing.Size(44, 21)
        Me.cmbFilMes.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbFilMes, "Mes de depósito")
        '
        'cmbStaGrl
        '
        Me.cmbStaGrl.FormattingEnabled = True
        Me.cmbStaGrl.Items.AddRange(New Object() {"No Identificado", "Facturado", "Acreedores", "Traspaso", "Cheq/devuelto", "IDE acreditado", "Devolución", "Intereses", "Comp/dólares", ""})
        Me.cmbStaGrl.Location = New System.Drawing.Point(51, 597)
        Me.cmbStaGrl.Name = "cmbStaGrl"
        Me.cmbStaGrl.Size = New System.Drawing.Size(14, 21)
        Me.cmbStaGrl.TabIndex = 130
        Me.cmbStaGrl.Text = "No Identificado"
        Me.ToolTip1.SetToolTip(Me.cmbStaGrl, "Status de depósito")
        Me.cmbStaGrl.Visible = False
        '
        'cmbIvaGrl
        '
        Me.cmbIvaGrl.FormattingEnabled = True
        Me.cmbIvaGrl.Items.AddRange(New Object() {"0", "11", "16"})
        Me.cmbIvaGrl.Location = New System.Drawing.Point(87, 597)
        Me.cmbIvaGrl.Name = "cmbIvaGrl"
        Me.cmbIvaGrl.Size = New System.Drawing.Size(10, 21)
        Me.cmbIvaGrl.TabIndex = 131
        Me.cmbIvaGrl.Text = "0"
        Me.ToolTip1.SetToolTip(Me.cmbIvaGrl, "Tasa de iva")
        Me.cmbIvaGrl.Visible = False
        '
        'cmbDecGrl
        '
        Me.cmbDecGrl.FormattingEnabled = True
        Me.cmbDecGrl.Items.AddRange(New Object() {"No", "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"})
        Me.cmbDecGrl.Location = New System.Drawing.Point(71, 597)
        Me.cmbDecGrl.Name = "cmbDecGrl"
        Me.cmbDecGrl.Size = New System.Drawing.Size(10, 21)
        Me.cmbDecGrl.TabIndex = 132
        Me.cmbDecGrl.Text = "May"
        Me.ToolTip1.SetToolTip(Me.cmbDecGrl, "Mes en que se declaró el Iva")
        Me.cmbDecGrl.Visible = False
        '
        'txtArch
        '
        Me.txtArch.Location = New System.Drawing.Point(8, 24)
        Me.txtArch.MaxLength = 30
        Me.txtArch.Name = "txtArch"
        Me.txtArch.Size = New System.Drawing.Size(88, 20)
        Me.txtArch.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.txtArch, "Nombre del archivo transferencia del banco")
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 16)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Nombre del archivo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label16, "Nombre del archivo transferencia del banco")
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(96, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 20)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = ".csv"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label14, "Extension")
        '
        'chkDlls
        '
        Me.chkDlls.AutoSize = True
        Me.chkDlls.Location = New System.Drawing.Point(246, 606)
        Me.chkDlls.Name = "chkDlls"
        Me.chkDlls.Size = New System.Drawing.Size(15, 14)
        Me.chkDlls.TabIndex = 133
        Me.ToolTip1.SetToolTip(Me.chkDlls, "Cuenta de dólares.  Multiplica importes por tipo de cambio.")
        Me.chkDlls.UseVisualStyleBackColor = True
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Cancelar, Me.ToolBarButton3, Me.Imprimir, Me.ToolBarButton5, Me.Transferir, Me.ToolBarButton6, Me.Borrar, Me.ToolBarButton7, Me.Parámetros, Me.ToolBarButton8, Me.AltaTc, Me.ToolBarButton9, Me.MesAud, Me.ToolBarButton10, Me.IvaFav, Me.ToolBarButton4, Me.ImpIvaPag})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(975, 28)
        Me.tbaPrincipal.TabIndex = 46
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 7
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Nueva Cuenta Bancaria"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 8
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Transferir
        '
        Me.Transferir.ImageIndex = 10
        Me.Transferir.Name = "Transferir"
        Me.Transferir.ToolTipText = "Transferir y grabar movimientos de Archivo del Banco.  Este proceso actualiza Sa" & _
            "ldos."
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 4
        Me.Borrar.Name = "Borrar"
        Me.Borrar.ToolTipText = "Borrar estado de cuenta del mes"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Parámetros
        '
        Me.Parámetros.ImageIndex = 9
        Me.Parámetros.Name = "Parámetros"
        Me.Parámetros.ToolTipText = "Parámetros"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'AltaTc
        '
        Me.AltaTc.ImageIndex = 11
        Me.AltaTc.Name = "AltaTc"
        Me.AltaTc.ToolTipText = "Alta de tipos de cambio"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'MesAud
        '
        Me.MesAud.ImageIndex = 13
        Me.MesAud.Name = "MesAud"
        Me.MesAud.ToolTipText = "Auditar Mes"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'IvaFav
        '
        Me.IvaFav.ImageIndex = 16
        Me.IvaFav.Name = "IvaFav"
        Me.IvaFav.ToolTipText = "Actualizar Iva a Favor"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImpIvaPag
        '
        Me.ImpIvaPag.ImageIndex = 14
        Me.ImpIvaPag.Name = "ImpIvaPag"
        Me.ImpIvaPag.ToolTipText = "Reporte de Iva por Pagar"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "CASH02C.ICO")
        Me.imlToolBar.Images.SetKeyName(12, "mes.gif")
        Me.imlToolBar.Images.SetKeyName(13, "SECUR02B.ICO")
        Me.imlToolBar.Images.SetKeyName(14, "print.gif")
        Me.imlToolBar.Images.SetKeyName(15, "Update.png")
        Me.imlToolBar.Images.SetKeyName(16, "UPDATE.ICO")
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblCtaBco)
        Me.GroupBox9.Controls.Add(Me.lblNomBco)
        Me.GroupBox9.Controls.Add(Me.lblCta)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.txtBco)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.PicLogoBanco)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(416, 48)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        '
        'lblCtaBco
        '
        Me.lblCtaBco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCtaBco.Location = New System.Drawing.Point(152, 24)
        Me.lblCtaBco.Name = "lblCtaBco"
        Me.lblCtaBco.Size = New System.Drawing.Size(96, 20)
        Me.lblCtaBco.TabIndex = 59
        Me.lblCtaBco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNomBco
        '
        Me.lblNomBco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomBco.Location = New System.Drawing.Point(40, 24)
        Me.lblNomBco.Name = "lblNomBco"
        Me.lblNomBco.Size = New System.Drawing.Size(112, 20)
        Me.lblNomBco.TabIndex = 58
        Me.lblNomBco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCta
        '
        Me.lblCta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCta.Location = New System.Drawing.Point(152, 8)
        Me.lblCta.Name = "lblCta"
        Me.lblCta.Size = New System.Drawing.Size(96, 16)
        Me.lblCta.TabIndex = 57
        Me.lblCta.Text = "Cuenta"
        Me.lblCta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(40, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Nombre del Banco"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox10
        '
        Me.GroupBox10.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(960, 8)
        Me.GroupBox10.TabIndex = 55
        Me.GroupBox10.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCdx)
        Me.GroupBox1.Controls.Add(Me.btnGrabar)
        Me.GroupBox1.Controls.Add(Me.grdReg)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(957, 504)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionText = "Depósitos"
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(6, 75)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(945, 423)
        Me.grdCdx.TabIndex = 96
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Fecha, Me.DepNoIde, Me.DepIde, Me.StatusDes, Me.PorcIva, Me.IvaZf, Me.IvaInt, Me.Document, Me.DepDesMes, Me.Depositante, Me.Coment})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tblCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Fecha
        '
        Me.Fecha.Format = ""
        Me.Fecha.FormatInfo = Nothing
        Me.Fecha.HeaderText = "   Fecha"
        Me.Fecha.MappingName = "aFec"
        Me.Fecha.NullText = ""
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 70
        '
        'DepNoIde
        '
        Me.DepNoIde.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DepNoIde.Format = "#,##0.00"
        Me.DepNoIde.FormatInfo = Nothing
        Me.DepNoIde.HeaderText = "No Gravado  ."
        Me.DepNoIde.MappingName = "aDepNoIde"
        Me.DepNoIde.NullText = ""
        Me.DepNoIde.ReadOnly = True
        Me.DepNoIde.Width = 95
        '
        'DepIde
        '
        Me.DepIde.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DepIde.Format = "#,##0.00"
        Me.DepIde.FormatInfo = Nothing
        Me.DepIde.HeaderText = "Gravado  ."
        Me.DepIde.MappingName = "aDepIde"
        Me.DepIde.NullText = ""
        Me.DepIde.ReadOnly = True
        Me.DepIde.Width = 95
        '
        'StatusDes
        '
        Me.StatusDes.Format = ""
        Me.StatusDes.FormatInfo = Nothing
        Me.StatusDes.HeaderText = "      Status"
        Me.StatusDes.MappingName = "aDepDesSta"
        Me.StatusDes.NullText = ""
        Me.StatusDes.ReadOnly = True
        Me.StatusDes.Width = 84
        '
        'PorcIva
        '
        Me.PorcIva.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.PorcIva.Format = "#0.00"
        Me.PorcIva.FormatInfo = Nothing
        Me.PorcIva.HeaderText = "Iva  ."
        Me.PorcIva.MappingName = "aDepPorIva"
        Me.PorcIva.NullText = ""
        Me.PorcIva.ReadOnly = True
        Me.PorcIva.Width = 40
        '
        'IvaZf
        '
        Me.IvaZf.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.IvaZf.Format = "#,##0.00"
        Me.IvaZf.FormatInfo = Nothing
        Me.IvaZf.HeaderText = "Iva Frontera  ."
        Me.IvaZf.MappingName = "aDepIvaZf"
        Me.IvaZf.NullText = ""
        Me.IvaZf.ReadOnly = True
        Me.IvaZf.Width = 75
        '
        'IvaInt
        '
        Me.IvaInt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.IvaInt.Format = "#,##0.00"
        Me.IvaInt.FormatInfo = Nothing
        Me.IvaInt.HeaderText = "Iva Interior  ."
        Me.IvaInt.MappingName = "aDepIvaInt"
        Me.IvaInt.NullText = ""
        Me.IvaInt.ReadOnly = True
        Me.IvaInt.Width = 75
        '
        'Document
        '
        Me.Document.Format = ""
        Me.Document.FormatInfo = Nothing
        Me.Document.HeaderText = "Documento"
        Me.Document.MappingName = "aDepDoc"
        Me.Document.NullText = ""
        Me.Document.ReadOnly = True
        Me.Document.Width = 65
        '
        'DepDesMes
        '
        Me.DepDesMes.Format = ""
        Me.DepDesMes.FormatInfo = Nothing
        Me.DepDesMes.HeaderText = "Mes"
        Me.DepDesMes.MappingName = "aDepDesMesDec"
        Me.DepDesMes.NullText = ""
        Me.DepDesMes.ReadOnly = True
        Me.DepDesMes.Width = 30
        '
        'Depositante
        '
        Me.Depositante.Format = ""
        Me.Depositante.FormatInfo = Nothing
        Me.Depositante.HeaderText = "           Depositante"
        Me.Depositante.MappingName = "aDepNomDep"
        Me.Depositante.NullText = ""
        Me.Depositante.ReadOnly = True
        Me.Depositante.Width = 250
        '
        'Coment
        '
        Me.Coment.Format = ""
        Me.Coment.FormatInfo = Nothing
        Me.Coment.HeaderText = "                 Comentario"
        Me.Coment.MappingName = "aDepComent"
        Me.Coment.NullText = ""
        Me.Coment.ReadOnly = True
        Me.Coment.Width = 400
        '
        'grdReg
        '
        Me.grdReg.Controls.Add(Me.Label23)
        Me.grdReg.Controls.Add(Me.txtNomDep)
        Me.grdReg.Controls.Add(Me.Label22)
        Me.grdReg.Controls.Add(Me.Label21)
        Me.grdReg.Controls.Add(Me.Label20)
        Me.grdReg.Controls.Add(Me.cmbIva)
        Me.grdReg.Controls.Add(Me.Label19)
        Me.grdReg.Controls.Add(Me.Label4)
        Me.grdReg.Controls.Add(Me.Label15)
        Me.grdReg.Controls.Add(Me.cmbMes)
        Me.grdReg.Controls.Add(Me.Label11)
        Me.grdReg.Controls.Add(Me.cmbSta)
        Me.grdReg.Controls.Add(Me.Label6)
        Me.grdReg.Controls.Add(Me.txtDoc)
        Me.grdReg.Controls.Add(Me.lblIvaInt)
        Me.grdReg.Controls.Add(Me.lblIvaZf)
        Me.grdReg.Controls.Add(Me.lblDepIde)
        Me.grdReg.Controls.Add(Me.lblDepNoIde)
        Me.grdReg.Controls.Add(Me.dtpFec)
        Me.grdReg.Controls.Add(Me.Label3)
        Me.grdReg.Controls.Add(Me.Label5)
        Me.grdReg.Controls.Add(Me.txtComent)
        Me.grdReg.Location = New System.Drawing.Point(6, 11)
        Me.grdReg.Name = "grdReg"
        Me.grdReg.Size = New System.Drawing.Size(918, 58)
        Me.grdReg.TabIndex = 4
        Me.grdReg.TabStop = False
        Me.grdReg.Tag = "Intercambiar columnas"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.cmbFilMes)
        Me.GroupBox3.Location = New System.Drawing.Point(267, 598)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(64, 49)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.lblTotDepIde)
        Me.GroupBox4.Controls.Add(Me.lblTotDepNoIde)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Lable9)
        Me.GroupBox4.Controls.Add(Me.lblTotDep)
        Me.GroupBox4.Controls.Add(Me.lblReg)
        Me.GroupBox4.Location = New System.Drawing.Point(641, 598)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(327, 48)
        Me.GroupBox4.TabIndex = 106
        Me.GroupBox4.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(572, 36)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(297, 46)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 123
        Me.PictureBox2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbFilMesDec)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtFilNomDep)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbFilIva)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cmbFilSta)
        Me.GroupBox2.Location = New System.Drawing.Point(333, 598)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 48)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(875, 36)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(93, 46)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 128
        Me.PictureBox3.TabStop = False
        '
        'grdCdx2
        '
        Me.grdCdx2.DataMember = ""
        Me.grdCdx2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx2.Location = New System.Drawing.Point(17, 597)
        Me.grdCdx2.Name = "grdCdx2"
        Me.grdCdx2.Size = New System.Drawing.Size(12, 21)
        Me.grdCdx2.TabIndex = 129
        Me.grdCdx2.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtArch)
        Me.GroupBox5.Location = New System.Drawing.Point(430, 32)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'frmCba_IdeDep
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(975, 668)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.chkDlls)
        Me.Controls.Add(Me.lblNomMes)
        Me.Controls.Add(Me.cmbDecGrl)
        Me.Controls.Add(Me.cmbIvaGrl)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.cmbStaGrl)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.grdCdx2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.cmbBan)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_IdeDep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Identificación de Depósitos"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsConCli.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grdReg.ResumeLayout(False)
        Me.grdReg.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
