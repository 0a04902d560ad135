Partial Public Class frmCba_AltMovLib
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Grabar As System.Windows.Forms.ToolBarButton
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
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDep As System.Windows.Forms.TextBox
    Friend WithEvents txtDes As System.Windows.Forms.TextBox
    Friend WithEvents txtChe As System.Windows.Forms.TextBox
    Friend WithEvents Ref As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Fecha As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Dep As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Che As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Des As AlviRel.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotChe As System.Windows.Forms.Label
    Friend WithEvents lblTotDep As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSalIni As System.Windows.Forms.Label
    Friend WithEvents Lable9 As System.Windows.Forms.Label
    Friend WithEvents lblSalFin As System.Windows.Forms.Label
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Transferir As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grdReg As System.Windows.Forms.GroupBox
    Friend WithEvents lblMsgBD As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRep As System.Windows.Forms.CheckBox
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Trf As AlviRel.DataGridTextBoxColumnNoActiveCell
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms. 
    'No lo modifique usando el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_AltMovLib))
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtBco = New System.Windows.Forms.TextBox
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpFec = New System.Windows.Forms.DateTimePicker
        Me.txtDep = New System.Windows.Forms.TextBox
        Me.txtDes = New System.Windows.Forms.TextBox
        Me.btnBorrar = New System.Windows.Forms.Button
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.txtChe = New System.Windows.Forms.TextBox
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.txtRef = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblTotChe = New System.Windows.Forms.Label
        Me.lblTotDep = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSalIni = New System.Windows.Forms.Label
        Me.Lable9 = New System.Windows.Forms.Label
        Me.lblSalFin = New System.Windows.Forms.Label
        Me.cmbBan = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PBar1 = New System.Windows.Forms.ProgressBar
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblMsgBD = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkRep = New System.Windows.Forms.CheckBox
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.Transferir = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.Borrar = New System.Windows.Forms.ToolBarButton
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
        Me.Trf = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.Ref = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.Fecha = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.Dep = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.Che = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.Des = New AlviRel.DataGridTextBoxColumnNoActiveCell
        Me.grdReg = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grdReg.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(16, 614)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 45
        Me.PicLogo.TabStop = False
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 2
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Grabar"
        '
        'ToolTip1
        '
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
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Referencia"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Referencia. Número de cheque.")
        '
        'dtpFec
        '
        Me.dtpFec.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFec.Location = New System.Drawing.Point(80, 24)
        Me.dtpFec.Name = "dtpFec"
        Me.dtpFec.Size = New System.Drawing.Size(88, 20)
        Me.dtpFec.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.dtpFec, "Fecha de transacción")
        '
        'txtDep
        '
        Me.txtDep.Location = New System.Drawing.Point(168, 24)
        Me.txtDep.MaxLength = 12
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(80, 20)
        Me.txtDep.TabIndex = 61
        Me.txtDep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtDep, "Importe del depósito")
        '
        'txtDes
        '
        Me.txtDes.Location = New System.Drawing.Point(328, 24)
        Me.txtDes.MaxLength = 150
        Me.txtDes.Name = "txtDes"
        Me.txtDes.Size = New System.Drawing.Size(376, 20)
        Me.txtDes.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.txtDes, "Descripción de la transacción")
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = CType(resources.GetObject("btnBorrar.Image"), System.Drawing.Image)
        Me.btnBorrar.Location = New System.Drawing.Point(8, 32)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(24, 24)
        Me.btnBorrar.TabIndex = 65
        Me.ToolTip1.SetToolTip(Me.btnBorrar, "Borrar el registro")
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = CType(resources.GetObject("btnGrabar.Image"), System.Drawing.Image)
        Me.btnGrabar.Location = New System.Drawing.Point(760, 32)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(24, 24)
        Me.btnGrabar.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Grabar el registro")
        '
        'txtChe
        '
        Me.txtChe.Location = New System.Drawing.Point(248, 24)
        Me.txtChe.MaxLength = 12
        Me.txtChe.Name = "txtChe"
        Me.txtChe.Size = New System.Drawing.Size(80, 20)
        Me.txtChe.TabIndex = 65
        Me.txtChe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtChe, "Importe del cheque")
        '
        'lblNomMes
        '
        Me.lblNomMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.Red
        Me.lblNomMes.Location = New System.Drawing.Point(144, 587)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(128, 24)
        Me.lblNomMes.TabIndex = 100
        Me.lblNomMes.Text = "Septiembre"
        Me.lblNomMes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(8, 24)
        Me.txtRef.MaxLength = 10
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(72, 20)
        Me.txtRef.TabIndex = 58
        Me.txtRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtRef, "Referencia. Número de cheque.")
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(248, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Cheque"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Importe del cheque")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(80, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Fecha"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Fecha de transacción")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(328, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(376, 16)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Descripción"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Descripción de la transacción")
        '
        'lblTot
        '
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTot.Location = New System.Drawing.Point(424, 24)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(40, 20)
        Me.lblTot.TabIndex = 103
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTot, "Total registros")
        '
        'lblTotChe
        '
        Me.lblTotChe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotChe.Location = New System.Drawing.Point(216, 24)
        Me.lblTotChe.Name = "lblTotChe"
        Me.lblTotChe.Size = New System.Drawing.Size(104, 20)
        Me.lblTotChe.TabIndex = 112
        Me.lblTotChe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotChe, "Total cheques o retiros")
        '
        'lblTotDep
        '
        Me.lblTotDep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotDep.Location = New System.Drawing.Point(112, 24)
        Me.lblTotDep.Name = "lblTotDep"
        Me.lblTotDep.Size = New System.Drawing.Size(104, 20)
        Me.lblTotDep.TabIndex = 111
        Me.lblTotDep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTotDep, "Total depósitos")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(216, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Cheques"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Total cheques o retiros")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(112, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Depósitos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Total depósitos")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "Saldo Inicial"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Saldo al inicio del mes")
        '
        'lblSalIni
        '
        Me.lblSalIni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalIni.Location = New System.Drawing.Point(8, 24)
        Me.lblSalIni.Name = "lblSalIni"
        Me.lblSalIni.Size = New System.Drawing.Size(104, 20)
        Me.lblSalIni.TabIndex = 105
        Me.lblSalIni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalIni, "Saldo al inicio del mes")
        '
        'Lable9
        '
        Me.Lable9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lable9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lable9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lable9.Location = New System.Drawing.Point(320, 8)
        Me.Lable9.Name = "Lable9"
        Me.Lable9.Size = New System.Drawing.Size(104, 16)
        Me.Lable9.TabIndex = 108
        Me.Lable9.Text = "Saldo Final"
        Me.Lable9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Lable9, "Saldo al final del mes")
        '
        'lblSalFin
        '
        Me.lblSalFin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalFin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSalFin.Location = New System.Drawing.Point(320, 24)
        Me.lblSalFin.Name = "lblSalFin"
        Me.lblSalFin.Size = New System.Drawing.Size(104, 20)
        Me.lblSalFin.TabIndex = 107
        Me.lblSalFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSalFin, "Saldo al final del mes")
        '
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(768, 56)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(32, 21)
        Me.cmbBan.TabIndex = 107
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        Me.cmbBan.Visible = False
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(424, 8)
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
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(122, 614)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(170, 32)
        Me.lblMsgBD.TabIndex = 120
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "R"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Imprimir descripción en una sola línea")
        '
        'chkRep
        '
        Me.chkRep.Location = New System.Drawing.Point(8, 24)
        Me.chkRep.Name = "chkRep"
        Me.chkRep.Size = New System.Drawing.Size(16, 16)
        Me.chkRep.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.chkRep, "Imprimir descripción en una sola línea")
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Cancelar, Me.ToolBarButton3, Me.Grabar, Me.ToolBarButton4, Me.Imprimir, Me.ToolBarButton5, Me.Transferir, Me.ToolBarButton6, Me.Borrar})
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
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.Transferir.ToolTipText = "Transferir y grabar movimientos de Contabilidad.  Este proceso actualiza saldos."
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
        Me.Borrar.ToolTipText = "Borrar movimientos del mes"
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
        Me.GroupBox1.Controls.Add(Me.btnGrabar)
        Me.GroupBox1.Controls.Add(Me.grdReg)
        Me.GroupBox1.Controls.Add(Me.btnBorrar)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 496)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(8, 64)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(776, 426)
        Me.grdCdx.TabIndex = 96
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Trf, Me.Ref, Me.Fecha, Me.Dep, Me.Che, Me.Des})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tblCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Trf
        '
        Me.Trf.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Trf.Format = ""
        Me.Trf.FormatInfo = Nothing
        Me.Trf.HeaderText = "T"
        Me.Trf.MappingName = "aTrfL"
        Me.Trf.NullText = ""
        Me.Trf.ReadOnly = True
        Me.Trf.Width = 25
        '
        'Ref
        '
        Me.Ref.Format = ""
        Me.Ref.FormatInfo = Nothing
        Me.Ref.HeaderText = " Referencia"
        Me.Ref.MappingName = "aRefL"
        Me.Ref.NullText = ""
        Me.Ref.ReadOnly = True
        Me.Ref.Width = 70
        '
        'Fecha
        '
        Me.Fecha.Format = ""
        Me.Fecha.FormatInfo = Nothing
        Me.Fecha.HeaderText = "   Fecha"
        Me.Fecha.MappingName = "aFecL"
        Me.Fecha.NullText = ""
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 70
        '
        'Dep
        '
        Me.Dep.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dep.Format = "#,##0.00"
        Me.Dep.FormatInfo = Nothing
        Me.Dep.HeaderText = "Depósitos  ."
        Me.Dep.MappingName = "aDepL"
        Me.Dep.NullText = ""
        Me.Dep.ReadOnly = True
        Me.Dep.Width = 105
        '
        'Che
        '
        Me.Che.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Che.Format = "#,##0.00"
        Me.Che.FormatInfo = Nothing
        Me.Che.HeaderText = "Cheques  ."
        Me.Che.MappingName = "aCheL"
        Me.Che.NullText = ""
        Me.Che.ReadOnly = True
        Me.Che.Width = 105
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "           Descripción"
        Me.Des.MappingName = "aDesL"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 345
        '
        'grdReg
        '
        Me.grdReg.Controls.Add(Me.Label6)
        Me.grdReg.Controls.Add(Me.txtChe)
        Me.grdReg.Controls.Add(Me.txtRef)
        Me.grdReg.Controls.Add(Me.Label2)
        Me.grdReg.Controls.Add(Me.dtpFec)
        Me.grdReg.Controls.Add(Me.Label3)
        Me.grdReg.Controls.Add(Me.Label4)
        Me.grdReg.Controls.Add(Me.Label5)
        Me.grdReg.Controls.Add(Me.txtDep)
        Me.grdReg.Controls.Add(Me.txtDes)
        Me.grdReg.Location = New System.Drawing.Point(40, 8)
        Me.grdReg.Name = "grdReg"
        Me.grdReg.Size = New System.Drawing.Size(712, 48)
        Me.grdReg.TabIndex = 66
        Me.grdReg.TabStop = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(168, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Depósito"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.lblTotChe)
        Me.GroupBox4.Controls.Add(Me.lblTotDep)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.lblSalIni)
        Me.GroupBox4.Controls.Add(Me.Lable9)
        Me.GroupBox4.Controls.Add(Me.lblSalFin)
        Me.GroupBox4.Controls.Add(Me.lblTot)
        Me.GroupBox4.Location = New System.Drawing.Point(328, 598)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(472, 48)
        Me.GroupBox4.TabIndex = 106
        Me.GroupBox4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(536, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 48)
        Me.PictureBox1.TabIndex = 112
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chkRep)
        Me.GroupBox3.Location = New System.Drawing.Point(296, 598)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(32, 48)
        Me.GroupBox3.TabIndex = 122
        Me.GroupBox3.TabStop = False
        '
        'frmCba_AltMovLib
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(806, 668)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblMsgBD)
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
        Me.Name = "frmCba_AltMovLib"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - LIBROS: Cheques y Depósitos"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grdReg.ResumeLayout(False)
        Me.grdReg.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
