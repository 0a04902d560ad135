<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCba_Saldos
    Inherits System.Windows.Forms.Form

    'Descartar los recursos utilizados por el formulario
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents T06 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T05 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T04 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T03 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T02 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T01 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T07 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T08 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T09 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T10 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T11 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L06 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L05 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L04 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L03 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L02 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L01 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L07 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L08 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L09 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L10 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L11 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents L12 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B06 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B05 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B04 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B03 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B02 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B01 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B07 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B08 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B09 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B10 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B11 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents B12 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents T12 As ControlTextBoxDecimal.clase_TextBoxDecimal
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
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents lblCta As System.Windows.Forms.Label
    Friend WithEvents grdTc As System.Windows.Forms.GroupBox
    Friend WithEvents grdLib As System.Windows.Forms.GroupBox
    Friend WithEvents grdBan As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblSalIni As System.Windows.Forms.Label
    Friend WithEvents lblSalIniBan As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCba_Saldos))
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.grdTc = New System.Windows.Forms.GroupBox
        Me.T06 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T05 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T04 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T03 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T02 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T01 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T07 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T08 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T09 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T10 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T11 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.T12 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Grabar = New System.Windows.Forms.ToolBarButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label13 = New System.Windows.Forms.Label
        Me.grdLib = New System.Windows.Forms.GroupBox
        Me.L06 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L05 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L04 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L03 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L02 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L01 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L07 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L08 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L09 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L10 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L11 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.L12 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.grdBan = New System.Windows.Forms.GroupBox
        Me.B06 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B05 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B04 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B03 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B02 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B01 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B07 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B08 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B09 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B10 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B11 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.B12 = New ControlTextBoxDecimal.clase_TextBoxDecimal
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtBco = New System.Windows.Forms.TextBox
        Me.cmnCatCen = New System.Windows.Forms.ContextMenu
        Me.cmnuConCatCen = New System.Windows.Forms.MenuItem
        Me.PicLogoBanco = New System.Windows.Forms.PictureBox
        Me.cmbBan = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblSalIni = New System.Windows.Forms.Label
        Me.lblSalIniBan = New System.Windows.Forms.Label
        Me.lblCtaBco = New System.Windows.Forms.Label
        Me.lblNomBco = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Cancelar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lblCta = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grdCdx = New System.Windows.Forms.DataGrid
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grdTc.SuspendLayout()
        Me.grdLib.SuspendLayout()
        Me.grdBan.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(8, 472)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 45
        Me.PicLogo.TabStop = False
        '
        'grdTc
        '
        Me.grdTc.Controls.Add(Me.T06)
        Me.grdTc.Controls.Add(Me.T05)
        Me.grdTc.Controls.Add(Me.T04)
        Me.grdTc.Controls.Add(Me.T03)
        Me.grdTc.Controls.Add(Me.T02)
        Me.grdTc.Controls.Add(Me.T01)
        Me.grdTc.Controls.Add(Me.T07)
        Me.grdTc.Controls.Add(Me.T08)
        Me.grdTc.Controls.Add(Me.T09)
        Me.grdTc.Controls.Add(Me.T10)
        Me.grdTc.Controls.Add(Me.T11)
        Me.grdTc.Controls.Add(Me.T12)
        Me.grdTc.Location = New System.Drawing.Point(336, 152)
        Me.grdTc.Name = "grdTc"
        Me.grdTc.Size = New System.Drawing.Size(88, 312)
        Me.grdTc.TabIndex = 2
        Me.grdTc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grdTc, "Auditado significa, que no puede modificar pólizas en este período.")
        '
        'T06
        '
        Me.T06.Location = New System.Drawing.Point(8, 136)
        Me.T06.Name = "T06"
        Me.T06.Size = New System.Drawing.Size(72, 20)
        Me.T06.TabIndex = 5
        Me.T06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T06, "Tipo de cambio")
        '
        'T05
        '
        Me.T05.Location = New System.Drawing.Point(8, 112)
        Me.T05.Name = "T05"
        Me.T05.Size = New System.Drawing.Size(72, 20)
        Me.T05.TabIndex = 4
        Me.T05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T05, "Tipo de cambio")
        '
        'T04
        '
        Me.T04.Location = New System.Drawing.Point(8, 88)
        Me.T04.Name = "T04"
        Me.T04.Size = New System.Drawing.Size(72, 20)
        Me.T04.TabIndex = 3
        Me.T04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T04, "Tipo de cambio")
        '
        'T03
        '
        Me.T03.Location = New System.Drawing.Point(8, 64)
        Me.T03.Name = "T03"
        Me.T03.Size = New System.Drawing.Size(72, 20)
        Me.T03.TabIndex = 2
        Me.T03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T03, "Tipo de cambio")
        '
        'T02
        '
        Me.T02.Location = New System.Drawing.Point(8, 40)
        Me.T02.Name = "T02"
        Me.T02.Size = New System.Drawing.Size(72, 20)
        Me.T02.TabIndex = 1
        Me.T02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T02, "Tipo de cambio")
        '
        'T01
        '
        Me.T01.Location = New System.Drawing.Point(8, 16)
        Me.T01.Name = "T01"
        Me.T01.Size = New System.Drawing.Size(72, 20)
        Me.T01.TabIndex = 0
        Me.T01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T01, "Tipo de cambio")
        '
        'T07
        '
        Me.T07.Location = New System.Drawing.Point(8, 160)
        Me.T07.Name = "T07"
        Me.T07.Size = New System.Drawing.Size(72, 20)
        Me.T07.TabIndex = 6
        Me.T07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T07, "Tipo de cambio")
        '
        'T08
        '
        Me.T08.Location = New System.Drawing.Point(8, 184)
        Me.T08.Name = "T08"
        Me.T08.Size = New System.Drawing.Size(72, 20)
        Me.T08.TabIndex = 7
        Me.T08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T08, "Tipo de cambio")
        '
        'T09
        '
        Me.T09.Location = New System.Drawing.Point(8, 208)
        Me.T09.Name = "T09"
        Me.T09.Size = New System.Drawing.Size(72, 20)
        Me.T09.TabIndex = 8
        Me.T09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T09, "Tipo de cambio")
        '
        'T10
        '
        Me.T10.Location = New System.Drawing.Point(8, 232)
        Me.T10.Name = "T10"
        Me.T10.Size = New System.Drawing.Size(72, 20)
        Me.T10.TabIndex = 9
        Me.T10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T10, "Tipo de cambio")
        '
        'T11
        '
        Me.T11.Location = New System.Drawing.Point(8, 256)
        Me.T11.Name = "T11"
        Me.T11.Size = New System.Drawing.Size(72, 20)
        Me.T11.TabIndex = 10
        Me.T11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T11, "Tipo de cambio")
        '
        'T12
        '
        Me.T12.Location = New System.Drawing.Point(8, 280)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(72, 20)
        Me.T12.TabIndex = 11
        Me.T12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.T12, "Tipo de cambio")
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Junio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 20)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Mayo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Abril"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Marzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Febrero"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Enero"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Grabar
        '
        Me.Grabar.ImageIndex = 2
        Me.Grabar.Name = "Grabar"
        Me.Grabar.ToolTipText = "Grabar"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 20)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "MES"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label13, "Mes")
        '
        'grdLib
        '
        Me.grdLib.Controls.Add(Me.L06)
        Me.grdLib.Controls.Add(Me.L05)
        Me.grdLib.Controls.Add(Me.L04)
        Me.grdLib.Controls.Add(Me.L03)
        Me.grdLib.Controls.Add(Me.L02)
        Me.grdLib.Controls.Add(Me.L01)
        Me.grdLib.Controls.Add(Me.L07)
        Me.grdLib.Controls.Add(Me.L08)
        Me.grdLib.Controls.Add(Me.L09)
        Me.grdLib.Controls.Add(Me.L10)
        Me.grdLib.Controls.Add(Me.L11)
        Me.grdLib.Controls.Add(Me.L12)
        Me.grdLib.Location = New System.Drawing.Point(88, 152)
        Me.grdLib.Name = "grdLib"
        Me.grdLib.Size = New System.Drawing.Size(88, 312)
        Me.grdLib.TabIndex = 0
        Me.grdLib.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grdLib, "Auditado significa, que no puede modificar pólizas en este período.")
        '
        'L06
        '
        Me.L06.Location = New System.Drawing.Point(8, 136)
        Me.L06.Name = "L06"
        Me.L06.Size = New System.Drawing.Size(72, 20)
        Me.L06.TabIndex = 5
        Me.L06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L06, "Saldo en Libros")
        '
        'L05
        '
        Me.L05.Location = New System.Drawing.Point(8, 112)
        Me.L05.Name = "L05"
        Me.L05.Size = New System.Drawing.Size(72, 20)
        Me.L05.TabIndex = 4
        Me.L05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L05, "Saldo en Libros al final del mes")
        '
        'L04
        '
        Me.L04.Location = New System.Drawing.Point(8, 88)
        Me.L04.Name = "L04"
        Me.L04.Size = New System.Drawing.Size(72, 20)
        Me.L04.TabIndex = 3
        Me.L04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L04, "Saldo en Libros al final del mes")
        '
        'L03
        '
        Me.L03.Location = New System.Drawing.Point(8, 64)
        Me.L03.Name = "L03"
        Me.L03.Size = New System.Drawing.Size(72, 20)
        Me.L03.TabIndex = 2
        Me.L03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L03, "Saldo en Libros al final del mes")
        '
        'L02
        '
        Me.L02.Location = New System.Drawing.Point(8, 40)
        Me.L02.Name = "L02"
        Me.L02.Size = New System.Drawing.Size(72, 20)
        Me.L02.TabIndex = 1
        Me.L02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L02, "Saldo en Libros al final del mes")
        '
        'L01
        '
        Me.L01.Location = New System.Drawing.Point(8, 16)
        Me.L01.Name = "L01"
        Me.L01.Size = New System.Drawing.Size(72, 20)
        Me.L01.TabIndex = 0
        Me.L01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L01, "Saldo en Libros al final del mes")
        '
        'L07
        '
        Me.L07.Location = New System.Drawing.Point(8, 160)
        Me.L07.Name = "L07"
        Me.L07.Size = New System.Drawing.Size(72, 20)
        Me.L07.TabIndex = 6
        Me.L07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L07, "Saldo en Libros al final del mes")
        '
        'L08
        '
        Me.L08.Location = New System.Drawing.Point(8, 184)
        Me.L08.Name = "L08"
        Me.L08.Size = New System.Drawing.Size(72, 20)
        Me.L08.TabIndex = 7
        Me.L08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L08, "Saldo en Libros al final del mes")
        '
        'L09
        '
        Me.L09.Location = New System.Drawing.Point(8, 208)
        Me.L09.Name = "L09"
        Me.L09.Size = New System.Drawing.Size(72, 20)
        Me.L09.TabIndex = 8
        Me.L09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L09, "Saldo en Libros al final del mes")
        '
        'L10
        '
        Me.L10.Location = New System.Drawing.Point(8, 232)
        Me.L10.Name = "L10"
        Me.L10.Size = New System.Drawing.Size(72, 20)
        Me.L10.TabIndex = 9
        Me.L10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L10, "Saldo en Libros al final del mes")
        '
        'L11
        '
        Me.L11.Location = New System.Drawing.Point(8, 256)
        Me.L11.Name = "L11"
        Me.L11.Size = New System.Drawing.Size(72, 20)
        Me.L11.TabIndex = 10
        Me.L11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L11, "Saldo en Libros al final del mes")
        '
        'L12
        '
        Me.L12.Location = New System.Drawing.Point(8, 280)
        Me.L12.Name = "L12"
        Me.L12.Size = New System.Drawing.Size(72, 20)
        Me.L12.TabIndex = 11
        Me.L12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.L12, "Saldo en Libros al final del mes")
        '
        'grdBan
        '
        Me.grdBan.Controls.Add(Me.B06)
        Me.grdBan.Controls.Add(Me.B05)
        Me.grdBan.Controls.Add(Me.B04)
        Me.grdBan.Controls.Add(Me.B03)
        Me.grdBan.Controls.Add(Me.B02)
        Me.grdBan.Controls.Add(Me.B01)
        Me.grdBan.Controls.Add(Me.B07)
        Me.grdBan.Controls.Add(Me.B08)
        Me.grdBan.Controls.Add(Me.B09)
        Me.grdBan.Controls.Add(Me.B10)
        Me.grdBan.Controls.Add(Me.B11)
        Me.grdBan.Controls.Add(Me.B12)
        Me.grdBan.Location = New System.Drawing.Point(176, 152)
        Me.grdBan.Name = "grdBan"
        Me.grdBan.Size = New System.Drawing.Size(88, 312)
        Me.grdBan.TabIndex = 1
        Me.grdBan.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grdBan, "Auditado significa, que no puede modificar pólizas en este período.")
        '
        'B06
        '
        Me.B06.Location = New System.Drawing.Point(8, 136)
        Me.B06.Name = "B06"
        Me.B06.Size = New System.Drawing.Size(72, 20)
        Me.B06.TabIndex = 5
        Me.B06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B06, "Saldo en Bancos al final del mes")
        '
        'B05
        '
        Me.B05.Location = New System.Drawing.Point(8, 112)
        Me.B05.Name = "B05"
        Me.B05.Size = New System.Drawing.Size(72, 20)
        Me.B05.TabIndex = 4
        Me.B05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B05, "Saldo en Bancos al final del mes")
        '
        'B04
        '
        Me.B04.Location = New System.Drawing.Point(8, 88)
        Me.B04.Name = "B04"
        Me.B04.Size = New System.Drawing.Size(72, 20)
        Me.B04.TabIndex = 3
        Me.B04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B04, "Saldo en Bancos al final del mes")
        '
        'B03
        '
        Me.B03.Location = New System.Drawing.Point(8, 64)
        Me.B03.Name = "B03"
        Me.B03.Size = New System.Drawing.Size(72, 20)
        Me.B03.TabIndex = 2
        Me.B03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B03, "Saldo en Bancos al final del mes")
        '
        'B02
        '
        Me.B02.Location = New System.Drawing.Point(8, 40)
        Me.B02.Name = "B02"
        Me.B02.Size = New System.Drawing.Size(72, 20)
        Me.B02.TabIndex = 1
        Me.B02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B02, "Saldo en Bancos al final del mes")
        '
        'B01
        '
        Me.B01.Location = New System.Drawing.Point(8, 16)
        Me.B01.Name = "B01"
        Me.B01.Size = New System.Drawing.Size(72, 20)
        Me.B01.TabIndex = 0
        Me.B01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B01, "Saldo en Bancos al final del mes")
        '
        'B07
        '
        Me.B07.Location = New System.Drawing.Point(8, 160)
        Me.B07.Name = "B07"
        Me.B07.Size = New System.Drawing.Size(72, 20)
        Me.B07.TabIndex = 6
        Me.B07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B07, "Saldo en Bancos al final del mes")
        '
        'B08
        '
        Me.B08.Location = New System.Drawing.Point(8, 184)
        Me.B08.Name = "B08"
        Me.B08.Size = New System.Drawing.Size(72, 20)
        Me.B08.TabIndex = 7
        Me.B08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B08, "Saldo en Bancos al final del mes")
        '
        'B09
        '
        Me.B09.Location = New System.Drawing.Point(8, 208)
        Me.B09.Name = "B09"
        Me.B09.Size = New System.Drawing.Size(72, 20)
        Me.B09.TabIndex = 8
        Me.B09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B09, "Saldo en Bancos al final del mes")
        '
        'B10
        '
        Me.B10.Location = New System.Drawing.Point(8, 232)
        Me.B10.Name = "B10"
        Me.B10.Size = New System.Drawing.Size(72, 20)
        Me.B10.TabIndex = 9
        Me.B10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B10, "Saldo en Bancos al final del mes")
        '
        'B11
        '
        Me.B11.Location = New System.Drawing.Point(8, 256)
        Me.B11.Name = "B11"
        Me.B11.Size = New System.Drawing.Size(72, 20)
        Me.B11.TabIndex = 10
        Me.B11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B11, "Saldo en Bancos al final del mes")
        '
        'B12
        '
        Me.B12.Location = New System.Drawing.Point(8, 280)
        Me.B12.Name = "B12"
        Me.B12.Size = New System.Drawing.Size(72, 20)
        Me.B12.TabIndex = 11
        Me.B12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.B12, "Saldo en Bancos al final del mes")
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 20)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "LIBROS"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label14, "Saldo en libros al final del mes")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(176, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(88, 32)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "Saldo en bancos")
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 20)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "BANCOS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label15, "Saldo en bancos al final del mes")
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 20)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "TC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label16, "Tipo de cambio")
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
        Me.ToolTip1.SetToolTip(Me.txtBco, "Cuenta bancaria")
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
        'cmbBan
        '
        Me.cmbBan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBan.Location = New System.Drawing.Point(392, 480)
        Me.cmbBan.Name = "cmbBan"
        Me.cmbBan.Size = New System.Drawing.Size(32, 21)
        Me.cmbBan.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.cmbBan, "Logo del banco")
        Me.cmbBan.Visible = False
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(8, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 20)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "Saldo Inicial"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label19, "Saldo Inicial en Libros")
        '
        'lblSalIni
        '
        Me.lblSalIni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalIni.Location = New System.Drawing.Point(88, 8)
        Me.lblSalIni.Name = "lblSalIni"
        Me.lblSalIni.Size = New System.Drawing.Size(72, 20)
        Me.lblSalIni.TabIndex = 58
        Me.lblSalIni.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ToolTip1.SetToolTip(Me.lblSalIni, "Saldo inicial en Libros al 1 de enero")
        '
        'lblSalIniBan
        '
        Me.lblSalIniBan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSalIniBan.Location = New System.Drawing.Point(176, 8)
        Me.lblSalIniBan.Name = "lblSalIniBan"
        Me.lblSalIniBan.Size = New System.Drawing.Size(72, 20)
        Me.lblSalIniBan.TabIndex = 59
        Me.lblSalIniBan.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ToolTip1.SetToolTip(Me.lblSalIniBan, "Saldo inicial en Bancos al 1 de enero")
        '
        'lblCtaBco
        '
        Me.lblCtaBco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCtaBco.Location = New System.Drawing.Point(152, 24)
        Me.lblCtaBco.Name = "lblCtaBco"
        Me.lblCtaBco.Size = New System.Drawing.Size(96, 20)
        Me.lblCtaBco.TabIndex = 59
        Me.lblCtaBco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCtaBco, "Cuenta bancaria")
        '
        'lblNomBco
        '
        Me.lblNomBco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomBco.Location = New System.Drawing.Point(40, 24)
        Me.lblNomBco.Name = "lblNomBco"
        Me.lblNomBco.Size = New System.Drawing.Size(112, 20)
        Me.lblNomBco.TabIndex = 58
        Me.lblNomBco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNomBco, "Nombre del banco")
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Cta"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label17, "Cuenta Bancaria")
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(8, 280)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Diciembre"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(8, 256)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Noviembre"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 20)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Octubre"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(8, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Septiembre"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(8, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 20)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Agosto"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(8, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 20)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Julio"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.Cancelar, Me.ToolBarButton3, Me.Grabar, Me.ToolBarButton4, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(430, 28)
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
        Me.Cancelar.ToolTipText = "Nueva cuenta bancaria"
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
        Me.Imprimir.ImageIndex = 1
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
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(80, 312)
        Me.GroupBox4.TabIndex = 47
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(80, 32)
        Me.GroupBox5.TabIndex = 48
        Me.GroupBox5.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(88, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(88, 32)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Location = New System.Drawing.Point(336, 120)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(88, 32)
        Me.GroupBox8.TabIndex = 53
        Me.GroupBox8.TabStop = False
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
        Me.GroupBox10.Size = New System.Drawing.Size(416, 8)
        Me.GroupBox10.TabIndex = 55
        Me.GroupBox10.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lblSalIni)
        Me.GroupBox1.Controls.Add(Me.lblSalIniBan)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(256, 32)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        '
        'grdCdx
        '
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(352, 480)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.Size = New System.Drawing.Size(32, 24)
        Me.grdCdx.TabIndex = 61
        Me.grdCdx.Visible = False
        '
        'frmCba_Saldos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(430, 508)
        Me.Controls.Add(Me.grdCdx)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbBan)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grdBan)
        Me.Controls.Add(Me.grdLib)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.grdTc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCba_Saldos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de Conciliación Bancaria - Saldos"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grdTc.ResumeLayout(False)
        Me.grdTc.PerformLayout()
        Me.grdLib.ResumeLayout(False)
        Me.grdLib.PerformLayout()
        Me.grdBan.ResumeLayout(False)
        Me.grdBan.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PicLogoBanco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
