Partial Public Class frmCba_RepMovConc
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblNomBco As System.Windows.Forms.Label
    Friend WithEvents lblCtaBco As System.Windows.Forms.Label
    Friend WithEvents cmnCatCen As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuConCatCen As System.Windows.Forms.MenuItem
    Friend WithEvents txtBco As System.Windows.Forms.TextBox
    Friend WithEvents PicLogoBanco As System.Windows.Forms.PictureBox
    Friend WithEvents lblCta As System.Windows.Forms.Label
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lable9 As System.Windows.Forms.Label
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tipo As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fec As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Libros As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Bancos As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Referencia As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Descripcion As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblSalBan As System.Windows.Forms.Label
    Friend WithEvents lblSalLib As System.Windows.Forms.Label
    Friend WithEvents lblTotCheEnTra As System.Windows.Forms.Label
    Friend WithEvents lblTotDepNoAcr As System.Windows.Forms.Label
    Friend WithEvents lblTotDepNoCoi As System.Windows.Forms.Label
    Friend WithEvents lblTotCarNoCoi As System.Windows.Forms.Label
    Friend WithEvents lblSalban2 As System.Windows.Forms.Label
    Friend WithEvents lblSalLib2 As System.Windows.Forms.Label
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents grdLib As System.Windows.Forms.DataGrid
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_RepMovConc))
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtBco = New System.Windows.Forms.TextBox
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblTotCheEnTra = New System.Windows.Forms.Label
        Me.lblTotDepNoAcr = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSalBan = New System.Windows.Forms.Label
        Me.Lable9 = New System.Windows.Forms.Label
        Me.lblSalLib = New System.Windows.Forms.Label
        Me.cmbBan = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblTotDepNoCoi = New System.Windows.Forms.Label
        Me.lblTotCarNoCoi = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblSalban2 = New System.Windows.Forms.Label
        Me.lblSalLib2 = New System.Windows.Forms.Label
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkRep = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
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
        Me.Tipo = New DataGridTextBoxColumnNoActiveCell
        Me.Referencia = New DataGridTextBoxColumnNoActiveCell
        Me.Fec = New DataGridTextBoxColumnNoActiveCell
        Me.Libros = New DataGridTextBoxColumnNoActiveCell
        Me.Bancos = New DataGridTextBoxColumnNoActiveCell
        Me.Descripcion = New DataGridTextBoxColumnNoActiveCell
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbRep = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.grdLib = New System.Windows.Forms.DataGrid
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(7, 612)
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
        'lblNomMes
        '
        Me.lblNomMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.Red
        Me.lblNomMes.Location = New System.Drawing.Point(279, 612)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(128, 24)
        Me.lblNomMes.TabIndex = 100
        Me.lblNomMes.Text = "Septiembre"
        Me.lblNomMes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTot.Location = New System.Drawing.Point(632, 24)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(40, 20)
        Me.lblTot.TabIndex = 103
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTot, "Total registros")
        '
        'lblTotCheEnTra
        '
        Me.lblTotCheEnTra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotCheEnTra.Location = New System.Drawing.Point(216, 24)
        Me.lblTotCheEnTra.Name = "lblTotCheEnTra"
        Me.lblTotCheEnTra.Size = New System.Drawing.Size(104, 20)
        Me.lblTotCheEnTra.TabIndex = 112
        Me.lblTotCheEnTra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotCheEnTra, "Cheques en tránsito, o no pagados por el banco")
        '
        'lblTotDepNoAcr
        '
        Me.lblTotDepNoAcr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDepNoAcr.Location = New System.Drawing.Point(112, 24)
        Me.lblTotDepNoAcr.Name = "lblTotDepNoAcr"
        Me.lblTotDepNoAcr.Size = New System.Drawing.Size(104, 20)
        Me.lblTotDepNoAcr.TabIndex = 111
        Me.lblTotDepNoAcr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDepNoAcr, "depósitos no acreditados por el banco")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(216, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Cheq EnTránsito"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Cheques en tránsito, o no pagados por el banco")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(112, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Dep NoAcreditados"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Depositos no acreditados por el banco")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Saldo en Bancos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Saldo en bancos")
        '
        'lblSalBan
        '
        Me.lblSalBan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalBan.Location = New System.Drawing.Point(8, 24)
        Me.lblSalBan.Name = "lblSalBan"
        Me.lblSalBan.Size = New System.Drawing.Size(104, 20)
        Me.lblSalBan.TabIndex = 105
        Me.lblSalBan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalBan, "Saldo en bancos")
        '
        'Lable9
        '
        Me.Lable9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lable9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lable9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lable9.Location = New System.Drawing.Point(528, 8)
        Me.Lable9.Name = "Lable9"
        Me.Lable9.Size = New System.Drawing.Size(104, 16)
        Me.Lable9.TabIndex = 108
        Me.Lable9.Text = "Saldo en Libros"
        Me.Lable9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Lable9, "Saldo en Libros")
        '
        'lblSalLib
        '
        Me.lblSalLib.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalLib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalLib.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSalLib.Location = New System.Drawing.Point(528, 24)
        Me.lblSalLib.Name = "lblSalLib"
        Me.lblSalLib.Size = New System.Drawing.Size(104, 20)
        Me.lblSalLib.TabIndex = 107
        Me.lblSalLib.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalLib, "Saldo en Libros Conciliado")
        '
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(767, 596)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(32, 21)
        Me.cmbBan.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        Me.cmbBan.Visible = False
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(632, 8)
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
        Me.PBar1.Size = New System.Drawing.Size(806, 16)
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
        'lblTotDepNoCoi
        '
        Me.lblTotDepNoCoi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDepNoCoi.Location = New System.Drawing.Point(320, 24)
        Me.lblTotDepNoCoi.Name = "lblTotDepNoCoi"
        Me.lblTotDepNoCoi.Size = New System.Drawing.Size(104, 20)
        Me.lblTotDepNoCoi.TabIndex = 114
        Me.lblTotDepNoCoi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDepNoCoi, "Depósitos No Conciliados")
        '
        'lblTotCarNoCoi
        '
        Me.lblTotCarNoCoi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotCarNoCoi.Location = New System.Drawing.Point(424, 24)
        Me.lblTotCarNoCoi.Name = "lblTotCarNoCoi"
        Me.lblTotCarNoCoi.Size = New System.Drawing.Size(104, 20)
        Me.lblTotCarNoCoi.TabIndex = 115
        Me.lblTotCarNoCoi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotCarNoCoi, "Cargos no conciliados")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(320, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Dep NoConciliados"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Depósitos No Conciliados")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(424, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "Cgo NoConciliados"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Cargos no conciliados")
        '
        'lblSalban2
        '
        Me.lblSalban2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalban2.Location = New System.Drawing.Point(127, 596)
        Me.lblSalban2.Name = "lblSalban2"
        Me.lblSalban2.Size = New System.Drawing.Size(104, 20)
        Me.lblSalban2.TabIndex = 115
        Me.lblSalban2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalban2, "Saldo en bancos")
        Me.lblSalban2.Visible = False
        '
        'lblSalLib2
        '
        Me.lblSalLib2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalLib2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalLib2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSalLib2.Location = New System.Drawing.Point(647, 596)
        Me.lblSalLib2.Name = "lblSalLib2"
        Me.lblSalLib2.Size = New System.Drawing.Size(104, 20)
        Me.lblSalLib2.TabIndex = 116
        Me.lblSalLib2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalLib2, "Saldo en Libros Contable")
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(626, 620)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(173, 28)
        Me.lblMsgBD.TabIndex = 119
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Reporte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Saldo en bancos")
        '
        'chkRep
        '
        Me.chkRep.Location = New System.Drawing.Point(8, 24)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(16, 16)
        Me.chkRep.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.chkRep, "Imprimir descripción completa")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "R"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Imprimir descripción completa")
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Cancelar, Me.ToolBarButton3, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(806, 28)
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
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        Me.imlToolBar.Images.SetKeyName(15, "")
        Me.imlToolBar.Images.SetKeyName(16, "")
        Me.imlToolBar.Images.SetKeyName(17, "")
        Me.imlToolBar.Images.SetKeyName(18, "")
        Me.imlToolBar.Images.SetKeyName(19, "")
        Me.imlToolBar.Images.SetKeyName(20, "")
        Me.imlToolBar.Images.SetKeyName(21, "")
        Me.imlToolBar.Images.SetKeyName(22, "")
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
        Me.GroupBox9.TabIndex = 54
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
        Me.GroupBox10.Size = New System.Drawing.Size(792, 8)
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
        Me.GroupBox1.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 454)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(8, 16)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(776, 432)
        Me.grdCdx.TabIndex = 96
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Tipo, Me.Referencia, Me.Fec, Me.Libros, Me.Bancos, Me.Descripcion})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Tipo
        '
        Me.Tipo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tipo.Format = ""
        Me.Tipo.FormatInfo = Nothing
        Me.Tipo.HeaderText = "Tip"
        Me.Tipo.MappingName = "aTip"
        Me.Tipo.NullText = ""
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 30
        '
        'Referencia
        '
        Me.Referencia.Format = ""
        Me.Referencia.FormatInfo = Nothing
        Me.Referencia.HeaderText = "Ref"
        Me.Referencia.MappingName = "aRef"
        Me.Referencia.NullText = ""
        Me.Referencia.ReadOnly = True
        Me.Referencia.Width = 70
        '
        'Fec
        '
        Me.Fec.Format = ""
        Me.Fec.FormatInfo = Nothing
        Me.Fec.HeaderText = "Fecha"
        Me.Fec.MappingName = "aFec"
        Me.Fec.NullText = ""
        Me.Fec.ReadOnly = True
        Me.Fec.Width = 70
        '
        'Libros
        '
        Me.Libros.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Libros.Format = "#,##0.00"
        Me.Libros.FormatInfo = Nothing
        Me.Libros.HeaderText = "Libros  ."
        Me.Libros.MappingName = "aLib"
        Me.Libros.NullText = ""
        Me.Libros.ReadOnly = True
        Me.Libros.Width = 105
        '
        'Bancos
        '
        Me.Bancos.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Bancos.Format = "#,##0.00"
        Me.Bancos.FormatInfo = Nothing
        Me.Bancos.HeaderText = "Bancos  ."
        Me.Bancos.MappingName = "aBan"
        Me.Bancos.NullText = ""
        Me.Bancos.ReadOnly = True
        Me.Bancos.Width = 105
        '
        'Descripcion
        '
        Me.Descripcion.Format = ""
        Me.Descripcion.FormatInfo = Nothing
        Me.Descripcion.HeaderText = "            Descripción"
        Me.Descripcion.MappingName = "aDes"
        Me.Descripcion.NullText = ""
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 370
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.lblTotCarNoCoi)
        Me.GroupBox4.Controls.Add(Me.lblTotDepNoCoi)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.lblTotCheEnTra)
        Me.GroupBox4.Controls.Add(Me.lblTotDepNoAcr)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.lblSalBan)
        Me.GroupBox4.Controls.Add(Me.Lable9)
        Me.GroupBox4.Controls.Add(Me.lblSalLib)
        Me.GroupBox4.Controls.Add(Me.lblTot)
        Me.GroupBox4.Location = New System.Drawing.Point(119, 548)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(680, 48)
        Me.GroupBox4.TabIndex = 106
        Me.GroupBox4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(424, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(376, 48)
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbRep)
        Me.GroupBox2.Location = New System.Drawing.Point(452, 596)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 48)
        Me.GroupBox2.TabIndex = 120
        Me.GroupBox2.TabStop = False
        '
        'cmbRep
        '
        Me.cmbRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRep.Items.AddRange(New Object() {"Depósitos Conciliados", "Cheques Conciliados"})
        Me.cmbRep.Location = New System.Drawing.Point(8, 24)
        Me.cmbRep.Name = "cmbRep"
        Me.cmbRep.Size = New System.Drawing.Size(152, 21)
        Me.cmbRep.TabIndex = 121
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.chkRep)
        Me.GroupBox3.Location = New System.Drawing.Point(87, 548)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(32, 48)
        Me.GroupBox3.TabIndex = 121
        Me.GroupBox3.TabStop = False
        '
        'grdLib
        '
        Me.grdLib.DataMember = ""
        Me.grdLib.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdLib.Location = New System.Drawing.Point(423, 612)
        Me.grdLib.Name = "grdLib"
        Me.grdLib.Size = New System.Drawing.Size(24, 24)
        Me.grdLib.TabIndex = 122
        Me.grdLib.Visible = False
        '
        'frmCba_RepMovConc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(806, 668)
        Me.Controls.Add(Me.grdLib)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.lblSalLib2)
        Me.Controls.Add(Me.lblSalban2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.cmbBan)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblNomMes)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_RepMovConc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Depósitos Conciliados"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
