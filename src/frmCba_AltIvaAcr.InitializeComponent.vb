Option Strict Off
Option Explicit On

Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_AltIvaAcr))
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Cancelar = New System.Windows.Forms.ToolBarButton()
        Me.cmnuGpo = New System.Windows.Forms.ContextMenu()
        Me.mnuConGpo = New System.Windows.Forms.MenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblDes = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt12 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt11 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt10 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt09 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt08 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt07 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt06 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt05 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt04 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt03 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt02 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt01 = New ControlTextBoxDecimal.clase_TextBoxDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCve = New System.Windows.Forms.TextBox()
        Me.ttbaSep1 = New System.Windows.Forms.ToolBarButton()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblMsgBD = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.Imprimir = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.Calcular = New System.Windows.Forms.ToolBarButton()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdCdx = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Cve = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Des = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.EneA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.FebA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.MarA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.AbrA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.MayA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.JunA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.JulA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.AgoA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.SepA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.OctA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.NovA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DicA = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.grdBan = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle()
        Me.DataGridTextBoxColumn31 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn32 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn33 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn34 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn35 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn36 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn37 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn38 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn39 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn40 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn41 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle()
        Me.grdBco = New System.Windows.Forms.DataGrid()
        Me.DataGridTextBoxColumn23 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn24 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn25 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn26 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn27 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn28 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn29 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn30 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn22 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn21 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn20 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn19 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn18 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn17 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn16 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumn15 = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridTextBoxColumn14 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn13 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn12 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn11 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn10 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn9 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn8 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn7 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn6 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn5 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn4 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn3 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn2 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.DataGridTextBoxColumn1 = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Dic = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Nov = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Oct = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Sep = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Ago = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Jul = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Jun = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.May = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Abr = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Mar = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Feb = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.Ene = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.aDes = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        Me.aCve = New AlviRel.DataGridTextBoxColumnNoActiveCell()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'Cancelar
        '
        Me.Cancelar.ImageIndex = 6
        Me.Cancelar.Name = "Cancelar"
        Me.Cancelar.ToolTipText = "Cancelar"
        '
        'cmnuGpo
        '
        Me.cmnuGpo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConGpo})
        '
        'mnuConGpo
        '
        Me.mnuConGpo.Index = 0
        Me.mnuConGpo.Text = "&Consultar tabla INPC"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblDes)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txt12)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txt11)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txt10)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txt09)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt08)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt07)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt06)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt05)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt04)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt03)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt02)
        Me.GroupBox1.Controls.Add(Me.btnGrabar)
        Me.GroupBox1.Controls.Add(Me.btnBorrar)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt01)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCve)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1115, 64)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(45, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 16)
        Me.Label14.TabIndex = 119
        Me.Label14.Text = "Descripción"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label14, "Descripción")
        '
        'lblDes
        '
        Me.lblDes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDes.ForeColor = System.Drawing.Color.Blue
        Me.lblDes.Location = New System.Drawing.Point(45, 32)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.Size = New System.Drawing.Size(110, 20)
        Me.lblDes.TabIndex = 118
        Me.lblDes.Text = "IVA DEVOLUCIONES"
        Me.lblDes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDes, "Descripción")
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(1004, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 16)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Diciembre"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Diciembre")
        '
        'txt12
        '
        Me.txt12.Location = New System.Drawing.Point(1004, 32)
        Me.txt12.MaxLength = 12
        Me.txt12.Name = "txt12"
        Me.txt12.Size = New System.Drawing.Size(77, 20)
        Me.txt12.TabIndex = 12
        Me.txt12.Text = "9,999.99"
        Me.txt12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt12, "Diciembre")
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(927, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 16)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "Noviembre"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label12, "Noviembre")
        '
        'txt11
        '
        Me.txt11.Location = New System.Drawing.Point(927, 32)
        Me.txt11.MaxLength = 12
        Me.txt11.Name = "txt11"
        Me.txt11.Size = New System.Drawing.Size(77, 20)
        Me.txt11.TabIndex = 11
        Me.txt11.Text = "9,999.99"
        Me.txt11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt11, "Noviembre")
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(850, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 16)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "Octubre"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txt10
        '
        Me.txt10.Location = New System.Drawing.Point(850, 32)
        Me.txt10.MaxLength = 12
        Me.txt10.Name = "txt10"
        Me.txt10.Size = New System.Drawing.Size(77, 20)
        Me.txt10.TabIndex = 10
        Me.txt10.Text = "9,999.99"
        Me.txt10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt10, "Octubre")
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(773, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 16)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Septiembre"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Septiembre")
        '
        'txt09
        '
        Me.txt09.Location = New System.Drawing.Point(773, 32)
        Me.txt09.MaxLength = 12
        Me.txt09.Name = "txt09"
        Me.txt09.Size = New System.Drawing.Size(77, 20)
        Me.txt09.TabIndex = 9
        Me.txt09.Text = "9,999.99"
        Me.txt09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt09, "Septiembre")
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(696, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Agosto"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Agosto")
        '
        'txt08
        '
        Me.txt08.Location = New System.Drawing.Point(696, 32)
        Me.txt08.MaxLength = 12
        Me.txt08.Name = "txt08"
        Me.txt08.Size = New System.Drawing.Size(77, 20)
        Me.txt08.TabIndex = 8
        Me.txt08.Text = "9,999.99"
        Me.txt08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt08, "Agosto")
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(619, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 16)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Julio"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Julio")
        '
        'txt07
        '
        Me.txt07.Location = New System.Drawing.Point(619, 32)
        Me.txt07.MaxLength = 12
        Me.txt07.Name = "txt07"
        Me.txt07.Size = New System.Drawing.Size(77, 20)
        Me.txt07.TabIndex = 7
        Me.txt07.Text = "9,999.99"
        Me.txt07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt07, "Julio")
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(542, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 16)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Junio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Junio")
        '
        'txt06
        '
        Me.txt06.Location = New System.Drawing.Point(542, 32)
        Me.txt06.MaxLength = 12
        Me.txt06.Name = "txt06"
        Me.txt06.Size = New System.Drawing.Size(77, 20)
        Me.txt06.TabIndex = 6
        Me.txt06.Text = "9,999.99"
        Me.txt06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt06, "Junio")
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(465, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 16)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Mayo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Mayo")
        '
        'txt05
        '
        Me.txt05.Location = New System.Drawing.Point(465, 32)
        Me.txt05.MaxLength = 12
        Me.txt05.Name = "txt05"
        Me.txt05.Size = New System.Drawing.Size(77, 20)
        Me.txt05.TabIndex = 5
        Me.txt05.Text = "9,999.99"
        Me.txt05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt05, "Mayo")
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(388, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 16)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Abril"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Abril")
        '
        'txt04
        '
        Me.txt04.Location = New System.Drawing.Point(388, 32)
        Me.txt04.MaxLength = 12
        Me.txt04.Name = "txt04"
        Me.txt04.Size = New System.Drawing.Size(77, 20)
        Me.txt04.TabIndex = 4
        Me.txt04.Text = "9,999.99"
        Me.txt04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt04, "Abril")
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(311, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 16)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Marzo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Marzo")
        '
        'txt03
        '
        Me.txt03.Location = New System.Drawing.Point(311, 32)
        Me.txt03.MaxLength = 12
        Me.txt03.Name = "txt03"
        Me.txt03.Size = New System.Drawing.Size(77, 20)
        Me.txt03.TabIndex = 3
        Me.txt03.Text = "9,999.99"
        Me.txt03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt03, "Marzo")
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(234, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Febrero"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Febrero")
        '
        'txt02
        '
        Me.txt02.Location = New System.Drawing.Point(234, 32)
        Me.txt02.MaxLength = 12
        Me.txt02.Name = "txt02"
        Me.txt02.Size = New System.Drawing.Size(77, 20)
        Me.txt02.TabIndex = 2
        Me.txt02.Text = "9,999.99"
        Me.txt02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt02, "Febrero")
        '
        'btnGrabar
        '
        Me.btnGrabar.Image = CType(resources.GetObject("btnGrabar.Image"), System.Drawing.Image)
        Me.btnGrabar.Location = New System.Drawing.Point(1081, 28)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(24, 24)
        Me.btnGrabar.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.btnGrabar, "Grabar")
        '
        'btnBorrar
        '
        Me.btnBorrar.Image = CType(resources.GetObject("btnBorrar.Image"), System.Drawing.Image)
        Me.btnBorrar.Location = New System.Drawing.Point(1083, 7)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(24, 24)
        Me.btnBorrar.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.btnBorrar, "Borrar")
        Me.btnBorrar.Visible = False
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(157, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 16)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Enero"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Enero")
        '
        'txt01
        '
        Me.txt01.Location = New System.Drawing.Point(157, 32)
        Me.txt01.MaxLength = 12
        Me.txt01.Name = "txt01"
        Me.txt01.Size = New System.Drawing.Size(77, 20)
        Me.txt01.TabIndex = 1
        Me.txt01.Text = "9,999.99"
        Me.txt01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txt01, "Enero")
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(9, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Cve"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Clave")
        '
        'txtCve
        '
        Me.txtCve.ContextMenu = Me.cmnuGpo
        Me.txtCve.ForeColor = System.Drawing.Color.Blue
        Me.txtCve.Location = New System.Drawing.Point(9, 32)
        Me.txtCve.MaxLength = 4
        Me.txtCve.Name = "txtCve"
        Me.txtCve.Size = New System.Drawing.Size(37, 20)
        Me.txtCve.TabIndex = 0
        Me.txtCve.Text = "99"
        Me.txtCve.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCve, "Clave")
        '
        'ttbaSep1
        '
        Me.ttbaSep1.Name = "ttbaSep1"
        Me.ttbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.imlToolBar.Images.SetKeyName(15, "PRINT.BMP")
        Me.imlToolBar.Images.SetKeyName(16, "SETUP1.ICO")
        '
        'PBar1
        '
        Me.PBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBar1.Location = New System.Drawing.Point(0, 652)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(1126, 16)
        Me.PBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBar1.TabIndex = 110
        Me.ToolTip1.SetToolTip(Me.PBar1, "Avance")
        Me.PBar1.Visible = False
        '
        'lblMsgBD
        '
        Me.lblMsgBD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsgBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgBD.ForeColor = System.Drawing.Color.Red
        Me.lblMsgBD.Location = New System.Drawing.Point(935, 605)
        Me.lblMsgBD.Name = "lblMsgBD"
        Me.lblMsgBD.Size = New System.Drawing.Size(178, 31)
        Me.lblMsgBD.TabIndex = 118
        Me.lblMsgBD.Text = "Interfase a Contabilidad inactivada.  BDCnt_000999_2008 sin conexión."
        Me.ToolTip1.SetToolTip(Me.lblMsgBD, "Interfase a Contabilidad inactivada.")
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
        Me.ToolTip1.SetToolTip(Me.Label24, "Mes")
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Items.AddRange(New Object() {"Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"})
        Me.cmbMes.Location = New System.Drawing.Point(6, 25)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(44, 21)
        Me.cmbMes.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbMes, "Mes")
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ttbaSep1, Me.ToolBarButton1, Me.Cancelar, Me.ToolBarButton2, Me.Imprimir, Me.ToolBarButton3, Me.Calcular})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1126, 28)
        Me.tbaPrincipal.TabIndex = 40
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 15
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Calcular
        '
        Me.Calcular.ImageIndex = 16
        Me.Calcular.Name = "Calcular"
        Me.Calcular.ToolTipText = "Calcular iva por pagar"
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 614)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdCdx)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1115, 489)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.CaptionText = "REPORTE  DE  IVA  A  PAGAR"
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(8, 13)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(1098, 470)
        Me.grdCdx.TabIndex = 1
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Des, Me.EneA, Me.FebA, Me.MarA, Me.AbrA, Me.MayA, Me.JunA, Me.JulA, Me.AgoA, Me.SepA, Me.OctA, Me.NovA, Me.DicA})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Cve
        '
        Me.Cve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Cve"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 39
        '
        'Des
        '
        Me.Des.Format = ""
        Me.Des.FormatInfo = Nothing
        Me.Des.HeaderText = "  Descripción"
        Me.Des.MappingName = "aDes"
        Me.Des.NullText = ""
        Me.Des.ReadOnly = True
        Me.Des.Width = 120
        '
        'EneA
        '
        Me.EneA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.EneA.Format = "#,##.00"
        Me.EneA.FormatInfo = Nothing
        Me.EneA.HeaderText = "Ene  ."
        Me.EneA.MappingName = "Ene"
        Me.EneA.NullText = ""
        Me.EneA.ReadOnly = True
        Me.EneA.Width = 75
        '
        'FebA
        '
        Me.FebA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.FebA.Format = "#,##.00"
        Me.FebA.FormatInfo = Nothing
        Me.FebA.HeaderText = "Feb  ."
        Me.FebA.MappingName = "Feb"
        Me.FebA.NullText = ""
        Me.FebA.ReadOnly = True
        Me.FebA.Width = 75
        '
        'MarA
        '
        Me.MarA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.MarA.Format = "#,##.00"
        Me.MarA.FormatInfo = Nothing
        Me.MarA.HeaderText = "Mar  ."
        Me.MarA.MappingName = "Mar"
        Me.MarA.NullText = ""
        Me.MarA.ReadOnly = True
        Me.MarA.Width = 75
        '
        'AbrA
        '
        Me.AbrA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.AbrA.Format = "#,##.00"
        Me.AbrA.FormatInfo = Nothing
        Me.AbrA.HeaderText = "Abr  ."
        Me.AbrA.MappingName = "Abr"
        Me.AbrA.NullText = ""
        Me.AbrA.ReadOnly = True
        Me.AbrA.Width = 75
        '
        'MayA
        '
        Me.MayA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.MayA.Format = "#,##.00"
        Me.MayA.FormatInfo = Nothing
        Me.MayA.HeaderText = "May  ."
        Me.MayA.MappingName = "May"
        Me.MayA.NullText = ""
        Me.MayA.ReadOnly = True
        Me.MayA.Width = 75
        '
        'JunA
        '
        Me.JunA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.JunA.Format = "#,##.00"
        Me.JunA.FormatInfo = Nothing
        Me.JunA.HeaderText = "Jun  ."
        Me.JunA.MappingName = "Jun"
        Me.JunA.NullText = ""
        Me.JunA.ReadOnly = True
        Me.JunA.Width = 75
        '
        'JulA
        '
        Me.JulA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.JulA.Format = "#,##.00"
        Me.JulA.FormatInfo = Nothing
        Me.JulA.HeaderText = "Jul  ."
        Me.JulA.MappingName = "Jul"
        Me.JulA.NullText = ""
        Me.JulA.ReadOnly = True
        Me.JulA.Width = 75
        '
        'AgoA
        '
        Me.AgoA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.AgoA.Format = "#,##.00"
        Me.AgoA.FormatInfo = Nothing
        Me.AgoA.HeaderText = "Ago  ."
        Me.AgoA.MappingName = "Ago"
        Me.AgoA.NullText = ""
        Me.AgoA.ReadOnly = True
        Me.AgoA.Width = 75
        '
        'SepA
        '
        Me.SepA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.SepA.Format = "#,##.00"
        Me.SepA.FormatInfo = Nothing
        Me.SepA.HeaderText = "Sep  ."
        Me.SepA.MappingName = "Sep"
        Me.SepA.NullText = ""
        Me.SepA.ReadOnly = True
        Me.SepA.Width = 75
        '
        'OctA
        '
        Me.OctA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.OctA.Format = "#,##.00"
        Me.OctA.FormatInfo = Nothing
        Me.OctA.HeaderText = "Oct  ."
        Me.OctA.MappingName = "Oct"
        Me.OctA.NullText = ""
        Me.OctA.ReadOnly = True
        Me.OctA.Width = 75
        '
        'NovA
        '
        Me.NovA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.NovA.Format = "#,##.00"
        Me.NovA.FormatInfo = Nothing
        Me.NovA.HeaderText = "Nov  ."
        Me.NovA.MappingName = "Nov"
        Me.NovA.NullText = ""
        Me.NovA.ReadOnly = True
        Me.NovA.Width = 75
        '
        'DicA
        '
        Me.DicA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.DicA.Format = "#,##.00"
        Me.DicA.FormatInfo = Nothing
        Me.DicA.HeaderText = "Dic  ."
        Me.DicA.MappingName = "Dic"
        Me.DicA.NullText = ""
        Me.DicA.ReadOnly = True
        Me.DicA.Width = 75
        '
        'grdBan
        '
        Me.grdBan.DataMember = ""
        Me.grdBan.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdBan.Location = New System.Drawing.Point(126, 630)
        Me.grdBan.Name = "grdBan"
        Me.grdBan.ReadOnly = True
        Me.grdBan.Size = New System.Drawing.Size(23, 16)
        Me.grdBan.TabIndex = 44
        Me.grdBan.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        Me.grdBan.Visible = False
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.grdBan
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn31, Me.DataGridTextBoxColumn32, Me.DataGridTextBoxColumn33, Me.DataGridTextBoxColumn34, Me.DataGridTextBoxColumn35, Me.DataGridTextBoxColumn36, Me.DataGridTextBoxColumn37, Me.DataGridTextBoxColumn38, Me.DataGridTextBoxColumn39, Me.DataGridTextBoxColumn40, Me.DataGridTextBoxColumn41})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "tabBan"
        Me.DataGridTableStyle3.ReadOnly = True
        '
        'DataGridTextBoxColumn31
        '
        Me.DataGridTextBoxColumn31.Format = ""
        Me.DataGridTextBoxColumn31.FormatInfo = Nothing
        Me.DataGridTextBoxColumn31.MappingName = "aFec"
        Me.DataGridTextBoxColumn31.NullText = ""
        Me.DataGridTextBoxColumn31.ReadOnly = True
        Me.DataGridTextBoxColumn31.Width = 75
        '
        'DataGridTextBoxColumn32
        '
        Me.DataGridTextBoxColumn32.Format = ""
        Me.DataGridTextBoxColumn32.FormatInfo = Nothing
        Me.DataGridTextBoxColumn32.MappingName = "aDepNoIde"
        Me.DataGridTextBoxColumn32.NullText = ""
        Me.DataGridTextBoxColumn32.ReadOnly = True
        Me.DataGridTextBoxColumn32.Width = 75
        '
        'DataGridTextBoxColumn33
        '
        Me.DataGridTextBoxColumn33.Format = ""
        Me.DataGridTextBoxColumn33.FormatInfo = Nothing
        Me.DataGridTextBoxColumn33.MappingName = "aDepIde"
        Me.DataGridTextBoxColumn33.NullText = ""
        Me.DataGridTextBoxColumn33.ReadOnly = True
        Me.DataGridTextBoxColumn33.Width = 75
        '
        'DataGridTextBoxColumn34
        '
        Me.DataGridTextBoxColumn34.Format = ""
        Me.DataGridTextBoxColumn34.FormatInfo = Nothing
        Me.DataGridTextBoxColumn34.MappingName = "aDepDesSta"
        Me.DataGridTextBoxColumn34.NullText = ""
        Me.DataGridTextBoxColumn34.ReadOnly = True
        Me.DataGridTextBoxColumn34.Width = 75
        '
        'DataGridTextBoxColumn35
        '
        Me.DataGridTextBoxColumn35.Format = ""
        Me.DataGridTextBoxColumn35.FormatInfo = Nothing
        Me.DataGridTextBoxColumn35.MappingName = "aDepPorIva"
        Me.DataGridTextBoxColumn35.NullText = ""
        Me.DataGridTextBoxColumn35.ReadOnly = True
        Me.DataGridTextBoxColumn35.Width = 75
        '
        'DataGridTextBoxColumn36
        '
        Me.DataGridTextBoxColumn36.Format = ""
        Me.DataGridTextBoxColumn36.FormatInfo = Nothing
        Me.DataGridTextBoxColumn36.MappingName = "aDepIvaZf"
        Me.DataGridTextBoxColumn36.NullText = ""
        Me.DataGridTextBoxColumn36.ReadOnly = True
        Me.DataGridTextBoxColumn36.Width = 75
        '
        'DataGridTextBoxColumn37
        '
        Me.DataGridTextBoxColumn37.Format = ""
        Me.DataGridTextBoxColumn37.FormatInfo = Nothing
        Me.DataGridTextBoxColumn37.MappingName = "aDepIvaInt"
        Me.DataGridTextBoxColumn37.NullText = ""
        Me.DataGridTextBoxColumn37.ReadOnly = True
        Me.DataGridTextBoxColumn37.Width = 75
        '
        'DataGridTextBoxColumn38
        '
        Me.DataGridTextBoxColumn38.Format = ""
        Me.DataGridTextBoxColumn38.FormatInfo = Nothing
        Me.DataGridTextBoxColumn38.MappingName = "aDepDoc"
        Me.DataGridTextBoxColumn38.NullText = ""
        Me.DataGridTextBoxColumn38.ReadOnly = True
        Me.DataGridTextBoxColumn38.Width = 75
        '
        'DataGridTextBoxColumn39
        '
        Me.DataGridTextBoxColumn39.Format = ""
        Me.DataGridTextBoxColumn39.FormatInfo = Nothing
        Me.DataGridTextBoxColumn39.MappingName = "aDepDesMesDec"
        Me.DataGridTextBoxColumn39.NullText = ""
        Me.DataGridTextBoxColumn39.ReadOnly = True
        Me.DataGridTextBoxColumn39.Width = 75
        '
        'DataGridTextBoxColumn40
        '
        Me.DataGridTextBoxColumn40.Format = ""
        Me.DataGridTextBoxColumn40.FormatInfo = Nothing
        Me.DataGridTextBoxColumn40.MappingName = "aDepNomDep"
        Me.DataGridTextBoxColumn40.NullText = ""
        Me.DataGridTextBoxColumn40.ReadOnly = True
        Me.DataGridTextBoxColumn40.Width = 75
        '
        'DataGridTextBoxColumn41
        '
        Me.DataGridTextBoxColumn41.Format = ""
        Me.DataGridTextBoxColumn41.FormatInfo = Nothing
        Me.DataGridTextBoxColumn41.MappingName = "aDepComent"
        Me.DataGridTextBoxColumn41.NullText = ""
        Me.DataGridTextBoxColumn41.ReadOnly = True
        Me.DataGridTextBoxColumn41.Width = 75
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdBco
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn23, Me.DataGridTextBoxColumn24, Me.DataGridTextBoxColumn25, Me.DataGridTextBoxColumn26, Me.DataGridTextBoxColumn27, Me.DataGridTextBoxColumn28, Me.DataGridTextBoxColumn29, Me.DataGridTextBoxColumn30})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabBco"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'grdBco
        '
        Me.grdBco.DataMember = ""
        Me.grdBco.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdBco.Location = New System.Drawing.Point(126, 614)
        Me.grdBco.Name = "grdBco"
        Me.grdBco.ReadOnly = True
        Me.grdBco.Size = New System.Drawing.Size(23, 16)
        Me.grdBco.TabIndex = 43
        Me.grdBco.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.grdBco.Visible = False
        '
        'DataGridTextBoxColumn23
        '
        Me.DataGridTextBoxColumn23.Format = ""
        Me.DataGridTextBoxColumn23.FormatInfo = Nothing
        Me.DataGridTextBoxColumn23.MappingName = "aBco"
        Me.DataGridTextBoxColumn23.NullText = ""
        Me.DataGridTextBoxColumn23.ReadOnly = True
        Me.DataGridTextBoxColumn23.Width = 75
        '
        'DataGridTextBoxColumn24
        '
        Me.DataGridTextBoxColumn24.Format = ""
        Me.DataGridTextBoxColumn24.FormatInfo = Nothing
        Me.DataGridTextBoxColumn24.MappingName = "aNom"
        Me.DataGridTextBoxColumn24.NullText = ""
        Me.DataGridTextBoxColumn24.ReadOnly = True
        Me.DataGridTextBoxColumn24.Width = 75
        '
        'DataGridTextBoxColumn25
        '
        Me.DataGridTextBoxColumn25.Format = ""
        Me.DataGridTextBoxColumn25.FormatInfo = Nothing
        Me.DataGridTextBoxColumn25.MappingName = "aSuc"
        Me.DataGridTextBoxColumn25.NullText = ""
        Me.DataGridTextBoxColumn25.ReadOnly = True
        Me.DataGridTextBoxColumn25.Width = 75
        '
        'DataGridTextBoxColumn26
        '
        Me.DataGridTextBoxColumn26.Format = ""
        Me.DataGridTextBoxColumn26.FormatInfo = Nothing
        Me.DataGridTextBoxColumn26.MappingName = "aCtaBco"
        Me.DataGridTextBoxColumn26.NullText = ""
        Me.DataGridTextBoxColumn26.ReadOnly = True
        Me.DataGridTextBoxColumn26.Width = 75
        '
        'DataGridTextBoxColumn27
        '
        Me.DataGridTextBoxColumn27.Format = ""
        Me.DataGridTextBoxColumn27.FormatInfo = Nothing
        Me.DataGridTextBoxColumn27.MappingName = "aDesMon"
        Me.DataGridTextBoxColumn27.NullText = ""
        Me.DataGridTextBoxColumn27.ReadOnly = True
        Me.DataGridTextBoxColumn27.Width = 75
        '
        'DataGridTextBoxColumn28
        '
        Me.DataGridTextBoxColumn28.Format = ""
        Me.DataGridTextBoxColumn28.FormatInfo = Nothing
        Me.DataGridTextBoxColumn28.MappingName = "aCtaCnt"
        Me.DataGridTextBoxColumn28.NullText = ""
        Me.DataGridTextBoxColumn28.ReadOnly = True
        Me.DataGridTextBoxColumn28.Width = 75
        '
        'DataGridTextBoxColumn29
        '
        Me.DataGridTextBoxColumn29.Format = ""
        Me.DataGridTextBoxColumn29.FormatInfo = Nothing
        Me.DataGridTextBoxColumn29.MappingName = "aCtaCom"
        Me.DataGridTextBoxColumn29.NullText = ""
        Me.DataGridTextBoxColumn29.ReadOnly = True
        Me.DataGridTextBoxColumn29.Width = 75
        '
        'DataGridTextBoxColumn30
        '
        Me.DataGridTextBoxColumn30.Format = ""
        Me.DataGridTextBoxColumn30.FormatInfo = Nothing
        Me.DataGridTextBoxColumn30.MappingName = "aDig"
        Me.DataGridTextBoxColumn30.NullText = ""
        Me.DataGridTextBoxColumn30.ReadOnly = True
        Me.DataGridTextBoxColumn30.Width = 75
        '
        'DataGridTextBoxColumn22
        '
        Me.DataGridTextBoxColumn22.Format = ""
        Me.DataGridTextBoxColumn22.FormatInfo = Nothing
        Me.DataGridTextBoxColumn22.MappingName = "aDig"
        Me.DataGridTextBoxColumn22.NullText = ""
        Me.DataGridTextBoxColumn22.ReadOnly = True
        Me.DataGridTextBoxColumn22.Width = 75
        '
        'DataGridTextBoxColumn21
        '
        Me.DataGridTextBoxColumn21.Format = ""
        Me.DataGridTextBoxColumn21.FormatInfo = Nothing
        Me.DataGridTextBoxColumn21.MappingName = "aCtaCom"
        Me.DataGridTextBoxColumn21.NullText = ""
        Me.DataGridTextBoxColumn21.ReadOnly = True
        Me.DataGridTextBoxColumn21.Width = 75
        '
        'DataGridTextBoxColumn20
        '
        Me.DataGridTextBoxColumn20.Format = ""
        Me.DataGridTextBoxColumn20.FormatInfo = Nothing
        Me.DataGridTextBoxColumn20.MappingName = "aCtaCnt"
        Me.DataGridTextBoxColumn20.NullText = ""
        Me.DataGridTextBoxColumn20.ReadOnly = True
        Me.DataGridTextBoxColumn20.Width = 75
        '
        'DataGridTextBoxColumn19
        '
        Me.DataGridTextBoxColumn19.Format = ""
        Me.DataGridTextBoxColumn19.FormatInfo = Nothing
        Me.DataGridTextBoxColumn19.MappingName = "aDesMon"
        Me.DataGridTextBoxColumn19.NullText = ""
        Me.DataGridTextBoxColumn19.ReadOnly = True
        Me.DataGridTextBoxColumn19.Width = 75
        '
        'DataGridTextBoxColumn18
        '
        Me.DataGridTextBoxColumn18.Format = ""
        Me.DataGridTextBoxColumn18.FormatInfo = Nothing
        Me.DataGridTextBoxColumn18.MappingName = "aCtaBco"
        Me.DataGridTextBoxColumn18.NullText = ""
        Me.DataGridTextBoxColumn18.ReadOnly = True
        Me.DataGridTextBoxColumn18.Width = 75
        '
        'DataGridTextBoxColumn17
        '
        Me.DataGridTextBoxColumn17.Format = ""
        Me.DataGridTextBoxColumn17.FormatInfo = Nothing
        Me.DataGridTextBoxColumn17.MappingName = "aSuc"
        Me.DataGridTextBoxColumn17.NullText = ""
        Me.DataGridTextBoxColumn17.ReadOnly = True
        Me.DataGridTextBoxColumn17.Width = 75
        '
        'DataGridTextBoxColumn16
        '
        Me.DataGridTextBoxColumn16.Format = ""
        Me.DataGridTextBoxColumn16.FormatInfo = Nothing
        Me.DataGridTextBoxColumn16.MappingName = "aNom"
        Me.DataGridTextBoxColumn16.NullText = ""
        Me.DataGridTextBoxColumn16.ReadOnly = True
        Me.DataGridTextBoxColumn16.Width = 75
        '
        'DataGridTextBoxColumn15
        '
        Me.DataGridTextBoxColumn15.Format = ""
        Me.DataGridTextBoxColumn15.FormatInfo = Nothing
        Me.DataGridTextBoxColumn15.MappingName = "aBco"
        Me.DataGridTextBoxColumn15.NullText = ""
        Me.DataGridTextBoxColumn15.ReadOnly = True
        Me.DataGridTextBoxColumn15.Width = 75
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.cmbMes)
        Me.GroupBox3.Location = New System.Drawing.Point(165, 597)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(64, 49)
        Me.GroupBox3.TabIndex = 119
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'DataGridTextBoxColumn14
        '
        Me.DataGridTextBoxColumn14.Format = ""
        Me.DataGridTextBoxColumn14.FormatInfo = Nothing
        Me.DataGridTextBoxColumn14.MappingName = "Dic"
        Me.DataGridTextBoxColumn14.NullText = ""
        Me.DataGridTextBoxColumn14.ReadOnly = True
        Me.DataGridTextBoxColumn14.Width = 75
        '
        'DataGridTextBoxColumn13
        '
        Me.DataGridTextBoxColumn13.Format = ""
        Me.DataGridTextBoxColumn13.FormatInfo = Nothing
        Me.DataGridTextBoxColumn13.MappingName = "Nov"
        Me.DataGridTextBoxColumn13.NullText = ""
        Me.DataGridTextBoxColumn13.ReadOnly = True
        Me.DataGridTextBoxColumn13.Width = 75
        '
        'DataGridTextBoxColumn12
        '
        Me.DataGridTextBoxColumn12.Format = ""
        Me.DataGridTextBoxColumn12.FormatInfo = Nothing
        Me.DataGridTextBoxColumn12.MappingName = "Oct"
        Me.DataGridTextBoxColumn12.NullText = ""
        Me.DataGridTextBoxColumn12.ReadOnly = True
        Me.DataGridTextBoxColumn12.Width = 75
        '
        'DataGridTextBoxColumn11
        '
        Me.DataGridTextBoxColumn11.Format = ""
        Me.DataGridTextBoxColumn11.FormatInfo = Nothing
        Me.DataGridTextBoxColumn11.MappingName = "Sep"
        Me.DataGridTextBoxColumn11.NullText = ""
        Me.DataGridTextBoxColumn11.ReadOnly = True
        Me.DataGridTextBoxColumn11.Width = 75
        '
        'DataGridTextBoxColumn10
        '
        Me.DataGridTextBoxColumn10.Format = ""
        Me.DataGridTextBoxColumn10.FormatInfo = Nothing
        Me.DataGridTextBoxColumn10.MappingName = "Ago"
        Me.DataGridTextBoxColumn10.NullText = ""
        Me.DataGridTextBoxColumn10.ReadOnly = True
        Me.DataGridTextBoxColumn10.Width = 75
        '
        'DataGridTextBoxColumn9
        '
        Me.DataGridTextBoxColumn9.Format = ""
        Me.DataGridTextBoxColumn9.FormatInfo = Nothing
        Me.DataGridTextBoxColumn9.MappingName = "Jul"
        Me.DataGridTextBoxColumn9.NullText = ""
        Me.DataGridTextBoxColumn9.ReadOnly = True
        Me.DataGridTextBoxColumn9.Width = 75
        '
        'DataGridTextBoxColumn8
        '
        Me.DataGridTextBoxColumn8.Format = ""
        Me.DataGridTextBoxColumn8.FormatInfo = Nothing
        Me.DataGridTextBoxColumn8.MappingName = "Jun"
        Me.DataGridTextBoxColumn8.NullText = ""
        Me.DataGridTextBoxColumn8.ReadOnly = True
        Me.DataGridTextBoxColumn8.Width = 75
        '
        'DataGridTextBoxColumn7
        '
        Me.DataGridTextBoxColumn7.Format = ""
        Me.DataGridTextBoxColumn7.FormatInfo = Nothing
        Me.DataGridTextBoxColumn7.MappingName = "May"
        Me.DataGridTextBoxColumn7.NullText = ""
        Me.DataGridTextBoxColumn7.ReadOnly = True
        Me.DataGridTextBoxColumn7.Width = 75
        '
        'DataGridTextBoxColumn6
        '
        Me.DataGridTextBoxColumn6.Format = ""
        Me.DataGridTextBoxColumn6.FormatInfo = Nothing
        Me.DataGridTextBoxColumn6.MappingName = "Abr"
        Me.DataGridTextBoxColumn6.NullText = ""
        Me.DataGridTextBoxColumn6.ReadOnly = True
        Me.DataGridTextBoxColumn6.Width = 75
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.MappingName = "Mar"
        Me.DataGridTextBoxColumn5.NullText = ""
        Me.DataGridTextBoxColumn5.ReadOnly = True
        Me.DataGridTextBoxColumn5.Width = 75
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.MappingName = "Feb"
        Me.DataGridTextBoxColumn4.NullText = ""
        Me.DataGridTextBoxColumn4.ReadOnly = True
        Me.DataGridTextBoxColumn4.Width = 75
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.MappingName = "Ene"
        Me.DataGridTextBoxColumn3.NullText = ""
        Me.DataGridTextBoxColumn3.ReadOnly = True
        Me.DataGridTextBoxColumn3.Width = 75
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.MappingName = "aDes"
        Me.DataGridTextBoxColumn2.NullText = ""
        Me.DataGridTextBoxColumn2.ReadOnly = True
        Me.DataGridTextBoxColumn2.Width = 75
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.MappingName = "aCve"
        Me.DataGridTextBoxColumn1.NullText = ""
        Me.DataGridTextBoxColumn1.ReadOnly = True
        Me.DataGridTextBoxColumn1.Width = 75
        '
        'Dic
        '
        Me.Dic.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Dic.Format = "#,##0.00"
        Me.Dic.FormatInfo = Nothing
        Me.Dic.HeaderText = "Dic  ."
        Me.Dic.MappingName = "DIC"
        Me.Dic.NullText = ""
        Me.Dic.ReadOnly = True
        Me.Dic.Width = 75
        '
        'Nov
        '
        Me.Nov.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Nov.Format = "#,##0.00"
        Me.Nov.FormatInfo = Nothing
        Me.Nov.HeaderText = "Nov  ."
        Me.Nov.MappingName = "Nov"
        Me.Nov.NullText = ""
        Me.Nov.ReadOnly = True
        Me.Nov.Width = 75
        '
        'Oct
        '
        Me.Oct.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Oct.Format = "#,##0.00"
        Me.Oct.FormatInfo = Nothing
        Me.Oct.HeaderText = "Oct  ."
        Me.Oct.MappingName = "Oct"
        Me.Oct.NullText = ""
        Me.Oct.ReadOnly = True
        Me.Oct.Width = 75
        '
        'Sep
        '
        Me.Sep.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sep.Format = "#,##0.00"
        Me.Sep.FormatInfo = Nothing
        Me.Sep.HeaderText = "Sep  ."
        Me.Sep.MappingName = "Sep"
        Me.Sep.NullText = ""
        Me.Sep.ReadOnly = True
        Me.Sep.Width = 75
        '
        'Ago
        '
        Me.Ago.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ago.Format = "#,##0.00"
        Me.Ago.FormatInfo = Nothing
        Me.Ago.HeaderText = "Ago  ."
        Me.Ago.MappingName = "Ago"
        Me.Ago.NullText = ""
        Me.Ago.ReadOnly = True
        Me.Ago.Width = 75
        '
        'Jul
        '
        Me.Jul.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Jul.Format = "#,##0.00"
        Me.Jul.FormatInfo = Nothing
        Me.Jul.HeaderText = "Jul  ."
        Me.Jul.MappingName = "Jul"
        Me.Jul.NullText = ""
        Me.Jul.ReadOnly = True
        Me.Jul.Width = 75
        '
        'Jun
        '
        Me.Jun.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Jun.Format = "#,##0.00"
        Me.Jun.FormatInfo = Nothing
        Me.Jun.HeaderText = "Jun  ."
        Me.Jun.MappingName = "Jun"
        Me.Jun.NullText = ""
        Me.Jun.ReadOnly = True
        Me.Jun.Width = 75
        '
        'May
        '
        Me.May.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.May.Format = "#,##0.00"
        Me.May.FormatInfo = Nothing
        Me.May.HeaderText = "May  ."
        Me.May.MappingName = "May"
        Me.May.NullText = ""
        Me.May.ReadOnly = True
        Me.May.Width = 75
        '
        'Abr
        '
        Me.Abr.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Abr.Format = "#,##0.00"
        Me.Abr.FormatInfo = Nothing
        Me.Abr.HeaderText = "Abr  ."
        Me.Abr.MappingName = "Abr"
        Me.Abr.NullText = ""
        Me.Abr.ReadOnly = True
        Me.Abr.Width = 75
        '
        'Mar
        '
        Me.Mar.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Mar.Format = "#,##0.00"
        Me.Mar.FormatInfo = Nothing
        Me.Mar.HeaderText = "Mar  ."
        Me.Mar.MappingName = "Mar"
        Me.Mar.NullText = ""
        Me.Mar.ReadOnly = True
        Me.Mar.Width = 75
        '
        'Feb
        '
        Me.Feb.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Feb.Format = "#,##0.00"
        Me.Feb.FormatInfo = Nothing
        Me.Feb.HeaderText = "Feb  ."
        Me.Feb.MappingName = "Feb"
        Me.Feb.NullText = ""
        Me.Feb.ReadOnly = True
        Me.Feb.Width = 75
        '
        'Ene
        '
        Me.Ene.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ene.Format = "#,##0.00"
        Me.Ene.FormatInfo = Nothing
        Me.Ene.HeaderText = "Ene  ."
        Me.Ene.MappingName = "Ene"
        Me.Ene.NullText = ""
        Me.Ene.ReadOnly = True
        Me.Ene.Width = 75
        '
        'aDes
        '
        Me.aDes.Format = ""
        Me.aDes.FormatInfo = Nothing
        Me.aDes.HeaderText = "  Descripción"
        Me.aDes.MappingName = "aDes"
        Me.aDes.NullText = ""
        Me.aDes.ReadOnly = True
        Me.aDes.Width = 120
        '
        'aCve
        '
        Me.aCve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.aCve.Format = ""
        Me.aCve.FormatInfo = Nothing
        Me.aCve.HeaderText = "Cve"
        Me.aCve.MappingName = "aCve"
        Me.aCve.NullText = ""
        Me.aCve.ReadOnly = True
        Me.aCve.Width = 38
        '
        'frmCba_AltIvaAcr
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1126, 668)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblMsgBD)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.grdBan)
        Me.Controls.Add(Me.grdBco)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_AltIvaAcr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Alta Reporte de Iva a Por Pagar"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
