<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCba_Menu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuPrincipal = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuCatalogos = New System.Windows.Forms.MenuItem
        Me.mnuAltaBancos = New System.Windows.Forms.MenuItem
        Me.mnuSaldos = New System.Windows.Forms.MenuItem
        Me.mnuMovimientos = New System.Windows.Forms.MenuItem
        Me.mnuAltMovBan = New System.Windows.Forms.MenuItem
        Me.mnuAltMovLib = New System.Windows.Forms.MenuItem
        Me.mnuManLibParConc = New System.Windows.Forms.MenuItem
        Me.mnuIdeDep = New System.Windows.Forms.MenuItem
        Me.mnuReportes = New System.Windows.Forms.MenuItem
        Me.mnuRepConcBanc = New System.Windows.Forms.MenuItem
        Me.mnuRepDepConc = New System.Windows.Forms.MenuItem
        Me.mnuRepCheConc = New System.Windows.Forms.MenuItem
        Me.mnuRepCuentas = New System.Windows.Forms.MenuItem
        Me.mnuRepBancos = New System.Windows.Forms.MenuItem
        Me.mnuRepTc = New System.Windows.Forms.MenuItem
        Me.mnuRepSeguridad = New System.Windows.Forms.MenuItem
        Me.mnuRepUsuarios = New System.Windows.Forms.MenuItem
        Me.mnuProcesos = New System.Windows.Forms.MenuItem
        Me.mnuManCieAnu = New System.Windows.Forms.MenuItem
        Me.mnuSalir = New System.Windows.Forms.MenuItem
        Me.lblEmpresa = New System.Windows.Forms.Label
        Me.lblPeriodo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCatalogos, Me.mnuMovimientos, Me.mnuReportes, Me.mnuProcesos, Me.mnuSalir})
        Me.mnuCatalogos.Text = "&Catálogos"
        Me.mnuCatalogos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltaBancos, Me.mnuSaldos})
        Me.mnuAltaBancos.Text = "Cuentas &bancarias"
        Me.mnuSaldos.Text = "&Saldos"
        Me.mnuMovimientos.Text = "&Movimientos"
        Me.mnuMovimientos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAltMovBan, Me.mnuAltMovLib, Me.mnuManLibParConc, Me.mnuIdeDep})
        Me.mnuAltMovBan.Text = "Movimientos de &bancos"
        Me.mnuAltMovLib.Text = "Movimientos de &libros"
        Me.mnuManLibParConc.Text = "&Partidas de libros en conciliación"
        Me.mnuIdeDep.Text = "&Identificación de depósitos"
        Me.mnuReportes.Text = "&Reportes"
        Me.mnuReportes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRepConcBanc, Me.mnuRepDepConc, Me.mnuRepCheConc, Me.mnuRepCuentas, Me.mnuRepBancos, Me.mnuRepTc, Me.mnuRepSeguridad, Me.mnuRepUsuarios})
        Me.mnuRepConcBanc.Text = "&Conciliación bancaria"
        Me.mnuRepDepConc.Text = "&Depósitos conciliados"
        Me.mnuRepCheConc.Text = "C&heques conciliados"
        Me.mnuRepCuentas.Text = "Catálogo de cuen&tas"
        Me.mnuRepBancos.Text = "Cuentas &bancarias"
        Me.mnuRepTc.Text = "Tipos de ca&mbio"
        Me.mnuRepSeguridad.Text = "Registro de &seguridad"
        Me.mnuRepUsuarios.Text = "&Usuarios"
        Me.mnuProcesos.Text = "&Procesos"
        Me.mnuProcesos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuManCieAnu})
        Me.mnuManCieAnu.Text = "Cierre &anual"
        Me.mnuSalir.Text = "&Salir"
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblEmpresa.Location = New System.Drawing.Point(16, 16)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(520, 24)
        '
        'lblPeriodo
        '
        Me.lblPeriodo.Location = New System.Drawing.Point(16, 48)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(520, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.Text = "Registro de seguridad desde:"
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDesde.Location = New System.Drawing.Point(260, 86)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(120, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 20)
        Me.Label2.Text = "Registro de seguridad hasta:"
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpHasta.Location = New System.Drawing.Point(260, 112)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(120, 20)
        '
        'frmCba_Menu
        '
        Me.ClientSize = New System.Drawing.Size(560, 160)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.lblPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpDesde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpHasta)
        Me.Menu = Me.mnuPrincipal
        Me.Name = "frmCba_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conciliación Bancaria"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MainMenu
    Friend WithEvents mnuCatalogos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltaBancos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaldos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMovimientos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltMovBan As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltMovLib As System.Windows.Forms.MenuItem
    Friend WithEvents mnuManLibParConc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuIdeDep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReportes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepConcBanc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepDepConc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepCheConc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepCuentas As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepBancos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepTc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepSeguridad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepUsuarios As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProcesos As System.Windows.Forms.MenuItem
    Friend WithEvents mnuManCieAnu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSalir As System.Windows.Forms.MenuItem
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
End Class
