Partial Public Class frmCba_AltaBancos
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ttbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmnCatCen As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuConCatCen As System.Windows.Forms.MenuItem
    Friend WithEvents ConsultarCuentas As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtBan As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblSub3 As System.Windows.Forms.Label
    Friend WithEvents lblSub2 As System.Windows.Forms.Label
    Friend WithEvents lblSub1 As System.Windows.Forms.Label
    Friend WithEvents lblMayor As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSub3x As System.Windows.Forms.Label
    Friend WithEvents lblSub2x As System.Windows.Forms.Label
    Friend WithEvents lblSub1x As System.Windows.Forms.Label
    Friend WithEvents lblMayorx As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNom As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtSuc As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtCtaBan As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents rad2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCc1x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc4x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc3x As System.Windows.Forms.TextBox
    Friend WithEvents txtcc2x As System.Windows.Forms.TextBox
    Friend WithEvents fraCom2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraCom As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraCta As System.Windows.Forms.GroupBox
    Friend WithEvents fraMon As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BorraCtaContab As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BorrarCtaComp As System.Windows.Forms.ToolBarButton
    Friend WithEvents PicLogoBanco As System.Windows.Forms.PictureBox
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton
    Friend WithEvents BorrarLogo As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmnCtaContab As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuCtaComp As System.Windows.Forms.ContextMenu
    Friend WithEvents mniConCatCta As System.Windows.Forms.MenuItem
    Friend WithEvents mniConCatComp As System.Windows.Forms.MenuItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtSalIniBan As System.Windows.Forms.TextBox
    Friend WithEvents txtSalIni As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipBan As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_AltaBancos))
        Me.Borrar = New System.Windows.Forms.ToolBarButton()
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton()
        Me.Cancelar = New System.Windows.Forms.ToolBarButton()
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu()
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSalIniBan = New System.Windows.Forms.TextBox()
        Me.txtSalIni = New System.Windows.Forms.TextBox()
        Me.cmbTipBan = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbBan = New System.Windows.Forms.ComboBox()
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox()
        Me.txtCtaBan = New ControlTextBoxString.clase_TextBoxString()
        Me.txtSuc = New ControlTextBoxString.clase_TextBoxString()
        Me.txtNom = New ControlTextBoxString.clase_TextBoxString()
        Me.fraCom2 = New System.Windows.Forms.GroupBox()
        Me.lblSub3x = New System.Windows.Forms.Label()
        Me.lblSub2x = New System.Windows.Forms.Label()
        Me.lblSub1x = New System.Windows.Forms.Label()
        Me.lblMayorx = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.fraCom = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtCc1x = New System.Windows.Forms.TextBox()
        Me.cmnuCtaComp = New System.Windows.Forms.ContextMenu()
        Me.mniConCatComp = New System.Windows.Forms.MenuItem()
        Me.txtcc4x = New System.Windows.Forms.TextBox()
        Me.txtcc3x = New System.Windows.Forms.TextBox()
        Me.txtcc2x = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.fraCta2 = New System.Windows.Forms.GroupBox()
        Me.lblSub3 = New System.Windows.Forms.Label()
        Me.lblSub2 = New System.Windows.Forms.Label()
        Me.lblSub1 = New System.Windows.Forms.Label()
        Me.lblMayor = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fraCta = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCc1 = New System.Windows.Forms.TextBox()
        Me.cmnCtaContab = New System.Windows.Forms.ContextMenu()
        Me.mniConCatCta = New System.Windows.Forms.MenuItem()
        Me.txtCc4 = New System.Windows.Forms.TextBox()
        Me.txtCc3 = New System.Windows.Forms.TextBox()
        Me.txtCc2 = New System.Windows.Forms.TextBox()
        Me.fraMon = New System.Windows.Forms.GroupBox()
        Me.rad2 = New System.Windows.Forms.RadioButton()
        Me.rad1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBan = New System.Windows.Forms.TextBox()
        Me.ttbaSep1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ConsultarCuentas = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.Grabar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton()
        Me.BorraCtaContab = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.BorrarCtaComp = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton()
        Me.BorrarLogo = New System.Windows.Forms.ToolBarButton()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCom2.SuspendLayout()
        Me.fraCom.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.fraCta2.SuspendLayout()
        Me.fraCta.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.fraMon.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 7
        Me.Borrar.Name = "Borrar"
        Me.Borrar.ToolTipText = "Borrar"
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 6
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtSalIniBan)
        Me.GroupBox1.Controls.Add(Me.txtSalIni)
        Me.GroupBox1.Controls.Add(Me.cmbTipBan)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbBan)
        Me.GroupBox1.Controls.Add(Me.PicLogoBanco)
        Me.GroupBox1.Controls.Add(Me.txtCtaBan)
        Me.GroupBox1.Controls.Add(Me.txtSuc)
        Me.GroupBox1.Controls.Add(Me.txtNom)
        Me.GroupBox1.Controls.Add(Me.fraCom2)
        Me.GroupBox1.Controls.Add(Me.fraCom)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.fraCta2)
        Me.GroupBox1.Controls.Add(Me.fraCta)
        Me.GroupBox1.Controls.Add(Me.fraMon)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtBan)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 352)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TxtSalIniBan
        '
        Me.TxtSalIniBan.Location = New System.Drawing.Point(400, 24)
        Me.TxtSalIniBan.MaxLength = 10
        Me.TxtSalIniBan.Name = "TxtSalIniBan"
        Me.TxtSalIniBan.Size = New System.Drawing.Size(72, 20)
        Me.TxtSalIniBan.TabIndex = 98
        Me.TxtSalIniBan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtSalIniBan, "Saldo inicial bancos")
        '
        'txtSalIni
        '
        Me.txtSalIni.Location = New System.Drawing.Point(328, 24)
        Me.txtSalIni.MaxLength = 10
        Me.txtSalIni.Name = "txtSalIni"
        Me.txtSalIni.Size = New System.Drawing.Size(72, 20)
        Me.txtSalIni.TabIndex = 97
        Me.txtSalIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtSalIni, "Saldo inicial libros")
        '
        'cmbTipBan
        '
        Me.cmbTipBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipBan.Items.AddRange(New Object() {"Banamex", "Bancomer", "Banorte", "HSBC", "Santander", "Scotiabank", "BanRegio", "Banco del Bajio", "Banco Azteca", "Afirme"})
        Me.cmbTipBan.Location = New System.Drawing.Point(128, 24)
        Me.cmbTipBan.Name = "cmbTipBan"
        Me.cmbTipBan.Size = New System.Drawing.Size(104, 21)
        Me.cmbTipBan.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbTipBan, "Banco")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(400, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 96
        Me.Label11.Text = "Bancos"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Saldo Inicial en Bancos al 1 de enero")
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(328, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "Libros"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Saldo Inicial en Libros al 1 de enero")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(256, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 92
        Me.Label7.Text = "Saldo Inicial "
        Me.ToolTip1.SetToolTip(Me.Label7, "Saldo al 1 de enero")
        '
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(320, 136)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(152, 21)
        Me.cmbBan.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        '
        'PicLogoBanco
        '
        Me.PicLogoBanco.Location = New System.Drawing.Point(320, 104)
        Me.PicLogoBanco.Name = "PicLogoBanco"
        Me.PicLogoBanco.Size = New System.Drawing.Size(152, 32)
        Me.PicLogoBanco.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoBanco.TabIndex = 69
        Me.PicLogoBanco.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogoBanco, "Logo del banco")
        '
        'txtCtaBan
        '
        Me.txtCtaBan.Location = New System.Drawing.Point(104, 96)
        Me.txtCtaBan.MaxLength = 80
        Me.txtCtaBan.Name = "txtCtaBan"
        Me.txtCtaBan.Size = New System.Drawing.Size(168, 20)
        Me.txtCtaBan.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtCtaBan, "Cuenta Bancaria de la empresa")
        '
        'txtSuc
        '
        Me.txtSuc.Location = New System.Drawing.Point(104, 72)
        Me.txtSuc.MaxLength = 80
        Me.txtSuc.Name = "txtSuc"
        Me.txtSuc.Size = New System.Drawing.Size(368, 20)
        Me.txtSuc.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtSuc, "Sucursal del banco")
        '
        'txtNom
        '
        Me.txtNom.Location = New System.Drawing.Point(104, 48)
        Me.txtNom.MaxLength = 80
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(368, 20)
        Me.txtNom.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNom, "Nombre del banco")
        '
        'fraCom2
        '
        Me.fraCom2.Controls.Add(Me.lblSub3x)
        Me.fraCom2.Controls.Add(Me.lblSub2x)
        Me.fraCom2.Controls.Add(Me.lblSub1x)
        Me.fraCom2.Controls.Add(Me.lblMayorx)
        Me.fraCom2.Controls.Add(Me.Label13)
        Me.fraCom2.Location = New System.Drawing.Point(168, 264)
        Me.fraCom2.Name = "fraCom2"
        Me.fraCom2.Size = New System.Drawing.Size(304, 80)
        Me.fraCom2.TabIndex = 62
        Me.fraCom2.TabStop = False
        '
        'lblSub3x
        '
        Me.lblSub3x.AutoSize = True
        Me.lblSub3x.ForeColor = System.Drawing.Color.Red
        Me.lblSub3x.Location = New System.Drawing.Point(16, 57)
        Me.lblSub3x.Name = "lblSub3x"
        Me.lblSub3x.Size = New System.Drawing.Size(59, 13)
        Me.lblSub3x.TabIndex = 64
        Me.lblSub3x.Text = "BANAMEX"
        Me.lblSub3x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub3x, "Sub Cuenta 3")
        '
        'lblSub2x
        '
        Me.lblSub2x.AutoSize = True
        Me.lblSub2x.ForeColor = System.Drawing.Color.Green
        Me.lblSub2x.Location = New System.Drawing.Point(16, 41)
        Me.lblSub2x.Name = "lblSub2x"
        Me.lblSub2x.Size = New System.Drawing.Size(111, 13)
        Me.lblSub2x.TabIndex = 63
        Me.lblSub2x.Text = "MONEDA NACIONAL"
        Me.lblSub2x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub2x, "Sub Cuenta 2")
        '
        'lblSub1x
        '
        Me.lblSub1x.AutoSize = True
        Me.lblSub1x.ForeColor = System.Drawing.Color.Blue
        Me.lblSub1x.Location = New System.Drawing.Point(16, 25)
        Me.lblSub1x.Name = "lblSub1x"
        Me.lblSub1x.Size = New System.Drawing.Size(48, 13)
        Me.lblSub1x.TabIndex = 62
        Me.lblSub1x.Text = "MATRIZ"
        Me.lblSub1x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub1x, "Sub Cuenta 1")
        '
        'lblMayorx
        '
        Me.lblMayorx.AutoSize = True
        Me.lblMayorx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMayorx.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblMayorx.Location = New System.Drawing.Point(16, 11)
        Me.lblMayorx.Name = "lblMayorx"
        Me.lblMayorx.Size = New System.Drawing.Size(57, 13)
        Me.lblMayorx.TabIndex = 61
        Me.lblMayorx.Text = "BANCOS"
        Me.lblMayorx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblMayorx, "Cuenta de Mayor")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(288, 67)
        Me.Label13.TabIndex = 57
        '
        'fraCom
        '
        Me.fraCom.Controls.Add(Me.Label14)
        Me.fraCom.Controls.Add(Me.GroupBox9)
        Me.fraCom.Location = New System.Drawing.Point(8, 264)
        Me.fraCom.Name = "fraCom"
        Me.fraCom.Size = New System.Drawing.Size(160, 56)
        Me.fraCom.TabIndex = 60
        Me.fraCom.TabStop = False
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 16)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Complementaria Dólares"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCc1x)
        Me.GroupBox9.Controls.Add(Me.txtcc4x)
        Me.GroupBox9.Controls.Add(Me.txtcc3x)
        Me.GroupBox9.Controls.Add(Me.txtcc2x)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox9.TabIndex = 61
        Me.GroupBox9.TabStop = False
        '
        'txtCc1x
        '
        Me.txtCc1x.ContextMenu = Me.cmnuCtaComp
        Me.txtCc1x.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1x.MaxLength = 4
        Me.txtCc1x.Name = "txtCc1x"
        Me.txtCc1x.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1x.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1x, "Clic derecho para consultar cuentas")
        '
        'cmnuCtaComp
        '
        Me.cmnuCtaComp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatComp})
        '
        'mniConCatComp
        '
        Me.mniConCatComp.Index = 0
        Me.mniConCatComp.Text = "&Consultar catálogo de cuentas"
        '
        'txtcc4x
        '
        Me.txtcc4x.Location = New System.Drawing.Point(104, 8)
        Me.txtcc4x.MaxLength = 4
        Me.txtcc4x.Name = "txtcc4x"
        Me.txtcc4x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc4x.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtcc4x, "SubCuenta3")
        '
        'txtcc3x
        '
        Me.txtcc3x.Location = New System.Drawing.Point(72, 8)
        Me.txtcc3x.MaxLength = 4
        Me.txtcc3x.Name = "txtcc3x"
        Me.txtcc3x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc3x.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtcc3x, "SubCuenta2")
        '
        'txtcc2x
        '
        Me.txtcc2x.Location = New System.Drawing.Point(40, 8)
        Me.txtcc2x.MaxLength = 4
        Me.txtcc2x.Name = "txtcc2x"
        Me.txtcc2x.Size = New System.Drawing.Size(32, 20)
        Me.txtcc2x.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtcc2x, "SubCuenta1")
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(464, 8)
        Me.GroupBox6.TabIndex = 64
        Me.GroupBox6.TabStop = False
        '
        'fraCta2
        '
        Me.fraCta2.Controls.Add(Me.lblSub3)
        Me.fraCta2.Controls.Add(Me.lblSub2)
        Me.fraCta2.Controls.Add(Me.lblSub1)
        Me.fraCta2.Controls.Add(Me.lblMayor)
        Me.fraCta2.Controls.Add(Me.Label9)
        Me.fraCta2.Location = New System.Drawing.Point(168, 184)
        Me.fraCta2.Name = "fraCta2"
        Me.fraCta2.Size = New System.Drawing.Size(304, 80)
        Me.fraCta2.TabIndex = 53
        Me.fraCta2.TabStop = False
        '
        'lblSub3
        '
        Me.lblSub3.AutoSize = True
        Me.lblSub3.ForeColor = System.Drawing.Color.Red
        Me.lblSub3.Location = New System.Drawing.Point(16, 57)
        Me.lblSub3.Name = "lblSub3"
        Me.lblSub3.Size = New System.Drawing.Size(59, 13)
        Me.lblSub3.TabIndex = 64
        Me.lblSub3.Text = "BANAMEX"
        Me.lblSub3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub3, "Sub Cuenta 3")
        '
        'lblSub2
        '
        Me.lblSub2.AutoSize = True
        Me.lblSub2.ForeColor = System.Drawing.Color.Green
        Me.lblSub2.Location = New System.Drawing.Point(16, 41)
        Me.lblSub2.Name = "lblSub2"
        Me.lblSub2.Size = New System.Drawing.Size(111, 13)
        Me.lblSub2.TabIndex = 63
        Me.lblSub2.Text = "MONEDA NACIONAL"
        Me.lblSub2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub2, "Sub Cuenta 2")
        '
        'lblSub1
        '
        Me.lblSub1.AutoSize = True
        Me.lblSub1.ForeColor = System.Drawing.Color.Blue
        Me.lblSub1.Location = New System.Drawing.Point(16, 25)
        Me.lblSub1.Name = "lblSub1"
        Me.lblSub1.Size = New System.Drawing.Size(48, 13)
        Me.lblSub1.TabIndex = 62
        Me.lblSub1.Text = "MATRIZ"
        Me.lblSub1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblSub1, "Sub Cuenta 1")
        '
        'lblMayor
        '
        Me.lblMayor.AutoSize = True
        Me.lblMayor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMayor.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblMayor.Location = New System.Drawing.Point(16, 11)
        Me.lblMayor.Name = "lblMayor"
        Me.lblMayor.Size = New System.Drawing.Size(57, 13)
        Me.lblMayor.TabIndex = 61
        Me.lblMayor.Text = "BANCOS"
        Me.lblMayor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblMayor, "Cuenta de Mayor")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 67)
        Me.Label9.TabIndex = 57
        '
        'fraCta
        '
        Me.fraCta.Controls.Add(Me.Label8)
        Me.fraCta.Controls.Add(Me.GroupBox4)
        Me.fraCta.Location = New System.Drawing.Point(8, 184)
        Me.fraCta.Name = "fraCta"
        Me.fraCta.Size = New System.Drawing.Size(160, 56)
        Me.fraCta.TabIndex = 51
        Me.fraCta.TabStop = False
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 16)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Cuenta Contable"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCc1)
        Me.GroupBox4.Controls.Add(Me.txtCc4)
        Me.GroupBox4.Controls.Add(Me.txtCc3)
        Me.GroupBox4.Controls.Add(Me.txtCc2)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(144, 32)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        '
        'txtCc1
        '
        Me.txtCc1.ContextMenu = Me.cmnCtaContab
        Me.txtCc1.Location = New System.Drawing.Point(8, 8)
        Me.txtCc1.MaxLength = 4
        Me.txtCc1.Name = "txtCc1"
        Me.txtCc1.Size = New System.Drawing.Size(32, 20)
        Me.txtCc1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtCc1, "Clic derecho para consultar cuentas")
        '
        'cmnCtaContab
        '
        Me.cmnCtaContab.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniConCatCta})
        '
        'mniConCatCta
        '
        Me.mniConCatCta.Index = 0
        Me.mniConCatCta.Text = "&Consultar catálogo de cuentas"
        '
        'txtCc4
        '
        Me.txtCc4.Location = New System.Drawing.Point(104, 8)
        Me.txtCc4.MaxLength = 4
        Me.txtCc4.Name = "txtCc4"
        Me.txtCc4.Size = New System.Drawing.Size(32, 20)
        Me.txtCc4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtCc4, "SubCuenta3")
        '
        'txtCc3
        '
        Me.txtCc3.Location = New System.Drawing.Point(72, 8)
        Me.txtCc3.MaxLength = 4
        Me.txtCc3.Name = "txtCc3"
        Me.txtCc3.Size = New System.Drawing.Size(32, 20)
        Me.txtCc3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtCc3, "SubCuenta2")
        '
        'txtCc2
        '
        Me.txtCc2.Location = New System.Drawing.Point(40, 8)
        Me.txtCc2.MaxLength = 4
        Me.txtCc2.Name = "txtCc2"
        Me.txtCc2.Size = New System.Drawing.Size(32, 20)
        Me.txtCc2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCc2, "SubCuenta1")
        '
        'fraMon
        '
        Me.fraMon.Controls.Add(Me.rad2)
        Me.fraMon.Controls.Add(Me.rad1)
        Me.fraMon.Location = New System.Drawing.Point(104, 120)
        Me.fraMon.Name = "fraMon"
        Me.fraMon.Size = New System.Drawing.Size(136, 32)
        Me.fraMon.TabIndex = 50
        Me.fraMon.TabStop = False
        '
        'rad2
        '
        Me.rad2.Location = New System.Drawing.Point(64, 8)
        Me.rad2.Name = "rad2"
        Me.rad2.Size = New System.Drawing.Size(64, 16)
        Me.rad2.TabIndex = 1
        Me.rad2.Text = "Dólares"
        Me.ToolTip1.SetToolTip(Me.rad2, "Moneda dólares")
        '
        'rad1
        '
        Me.rad1.Checked = True
        Me.rad1.Location = New System.Drawing.Point(8, 8)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(56, 16)
        Me.rad1.TabIndex = 0
        Me.rad1.TabStop = True
        Me.rad1.Text = "Pesos"
        Me.ToolTip1.SetToolTip(Me.rad1, "Moneda pesos")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Moneda"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Cuenta Bancaria"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Sucursal"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Cuenta Bancaria"
        Me.ToolTip1.SetToolTip(Me.Label5, "Cuenta Bancaria")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Nombre"
        '
        'txtBan
        '
        Me.txtBan.ContextMenu = Me.cmnCatCen
        Me.txtBan.Location = New System.Drawing.Point(104, 24)
        Me.txtBan.MaxLength = 3
        Me.txtBan.Name = "txtBan"
        Me.txtBan.Size = New System.Drawing.Size(24, 20)
        Me.txtBan.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtBan, "Clic derecho para consultar cuentas bancarias")
        '
        'ttbaSep1
        '
        Me.ttbaSep1.Name = "ttbaSep1"
        Me.ttbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ConsultarCuentas
        '
        Me.ConsultarCuentas.ImageIndex = 14
        Me.ConsultarCuentas.Name = "ConsultarCuentas"
        Me.ConsultarCuentas.ToolTipText = "Consultar Cuentas Bancarias"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 5
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Grabar"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ttbaSep1, Me.ToolBarButton10, Me.ConsultarCuentas, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton1, Me.Grabar, Me.ToolBarButton11, Me.Cancelar, Me.ToolBarButton13, Me.Borrar, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton14, Me.BorraCtaContab, Me.ToolBarButton12, Me.BorrarCtaComp, Me.ToolBarButton15, Me.BorrarLogo})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(502, 28)
        Me.tbaPrincipal.TabIndex = 40
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Name = "ToolBarButton14"
        Me.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BorraCtaContab
        '
        Me.BorraCtaContab.ImageIndex = 15
        Me.BorraCtaContab.Name = "BorraCtaContab"
        Me.BorraCtaContab.ToolTipText = "Borrar cuenta contable"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BorrarCtaComp
        '
        Me.BorrarCtaComp.ImageIndex = 15
        Me.BorrarCtaComp.Name = "BorrarCtaComp"
        Me.BorrarCtaComp.ToolTipText = "Borrar cuenta complementaria dólares"
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.Name = "ToolBarButton15"
        Me.ToolBarButton15.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BorrarLogo
        '
        Me.BorrarLogo.ImageIndex = 15
        Me.BorrarLogo.Name = "BorrarLogo"
        Me.BorrarLogo.ToolTipText = "Borrar Logo"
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
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 392)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'frmCba_AltaBancos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(502, 428)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_AltaBancos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Alta de Cuentas Bancarias"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCom2.ResumeLayout(False)
        Me.fraCom2.PerformLayout()
        Me.fraCom.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.fraCta2.ResumeLayout(False)
        Me.fraCta2.PerformLayout()
        Me.fraCta.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.fraMon.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
