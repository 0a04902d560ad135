' Declares a Windows Forms form: the controls the designer manages, and the private state that the
' form's other members share. The controls include a toolbar, two data grids with custom column
' types, filter and entry combo boxes, and labels for totals. The private fields include separate
' SQL Server connections, commands, adapters, datasets, views and readers for each data area, plus
' counters, totals, paths and flags. The constructor runs the base Form constructor and then
' InitializeComponent, and Dispose releases the component container before the base form. Every
' field is an instance field, so any method can read or change what another method left in it.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers in this class, such as the New connections, bLoad and the path strings,
    ''' run right after MyBase.New and before InitializeComponent. So they already hold their values
    ''' if designer code raises an event during initialization.
    ''' </summary>
    Public Sub New()
        ' The WithEvents control fields stay Nothing until InitializeComponent runs. Any code that
        ' touches a control must therefore run after this constructor finishes.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is True the call comes from Dispose() rather than a finalizer, so it is valid
    ''' to release managed objects. When it is False, only the base class cleanup runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when nothing was registered with a container. The check avoids
        ' a NullReferenceException in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths, because it releases the form's own window
        ' resources and its child controls.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Container whose contents are released in Dispose. It holds only the components that were
    ''' added to it when the form was initialized.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Assigning
    ''' a new instance to one of these fields moves those handlers to the new object.
    ''' </summary>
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dtpFec As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtComent As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid columns use the project type DataGridTextBoxColumnNoActiveCell rather than the
    ''' standard DataGridTextBoxColumn.
    ''' </summary>
    Friend WithEvents Fecha As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DepNoIde As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DepIde As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Coment As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotDepIde As System.Windows.Forms.Label
    Friend WithEvents lblTotDepNoIde As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lable9 As System.Windows.Forms.Label
    Friend WithEvents lblTotDep As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Transferir As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents grdReg As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblIvaZf As System.Windows.Forms.Label
    Friend WithEvents lblDepIde As System.Windows.Forms.Label
    Friend WithEvents lblDepNoIde As System.Windows.Forms.Label
    Friend WithEvents lblIvaInt As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbSta As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNomDep As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFilIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbFilSta As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbFilMesDec As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFilNomDep As System.Windows.Forms.TextBox
    Friend WithEvents cmbBan As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbFilMes As System.Windows.Forms.ComboBox
    Friend WithEvents StatusDes As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PorcIva As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents IvaZf As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents IvaInt As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Document As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Depositante As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DepDesMes As DataGridTextBoxColumnNoActiveCell
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Second grid, separate from grdCdx. It can be bound to its own data source, such as the
    ''' davCdx2/datCdx2 group declared below.
    ''' </summary>
    Friend WithEvents grdCdx2 As System.Windows.Forms.DataGrid
    Friend WithEvents cmbDecGrl As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIvaGrl As System.Windows.Forms.ComboBox
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Parámetros As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtArch As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents AltaTc As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkDlls As System.Windows.Forms.CheckBox
    Friend WithEvents cmsConCli As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmsConCli As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MesAud As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImpIvaPag As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents IvaFav As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmbStaGrl As System.Windows.Forms.ComboBox
#End Region

    ''' <summary>
    ''' Each New here creates a fresh object per form instance, so two open copies of the form never
    ''' share a connection or dataset.
    ''' </summary>
    Private claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' A SqlConnection created with New has no connection string. ConnectionString must be set
    ''' before Open, or Open throws InvalidOperationException.
    ''' </summary>
    Private cnnBDCbaCdx As New SqlConnection
    Private cnnBDCbaCdx2 As New SqlConnection
    Private cnnBDCbaSal As New SqlConnection
    Private cnnBDCbaCmb As New SqlConnection
    Private cnnBDCnt As New SqlConnection
    Private cnnBDOpe As New SqlConnection
    Private cnnBDCba As New SqlConnection
    Private frmConCatBan As New frmCba_ConsultarBancos
    Private frmImp As New frmCba_ImpReportes
    ''' <summary>
    ''' The fields come in groups per data area (Cba, Cdx, Cdx2, Cmb, Cnt, Ban, Sal): a command, an
    ''' adapter, a reader and usually a dataset, table, view and SQL string. On one connection
    ''' without MARS, an open SqlDataReader must be closed before another command runs there.
    ''' </summary>
    Private dapCba As New SqlDataAdapter
    ''' <summary>
    ''' Reader fields are not created with New. They stay Nothing until assigned the result of
    ''' ExecuteReader.
    ''' </summary>
    Private darCba As SqlDataReader
    Private cmdCba As New SqlCommand
    Private strCba As String
    ''' <summary>
    ''' A DataView created with New has no table. Setting its Table property, or replacing it with a
    ''' table's DefaultView, must come before filtering, sorting or binding it.
    ''' </summary>
    Private davCdx As New DataView
    Private dapCdx As New SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    Private cmdCdx As New SqlCommand
    Private darCdx As SqlDataReader
    Private davCdxAnt As New DataView
    Private davCdx2 As New DataView
    Private dapCdx2 As New SqlDataAdapter
    Private dasCdx2 As New DataSet
    Private datCdx2 As New DataTable
    Private strCdx2 As String
    Private cmdCdx2 As New SqlCommand
    Private darCdx2 As SqlDataReader
    Private davCmb As New DataView
    Private dapCmb As New SqlDataAdapter
    Private dasCmb As New DataSet
    Private datCmb As New DataTable
    Private strCmb As String
    Private cmdCmb As New SqlCommand
    Private darCmb As SqlDataReader
    Private dapCnt As New SqlDataAdapter
    Private cmdCnt As New SqlCommand
    Private darCnt As SqlDataReader
    Private dasCnt As New DataSet
    Private datCnt As New DataTable
    Private davCnt As New DataView
    Private strCnt As String
    Private dapBan As New SqlDataAdapter
    Private cmdBan As New SqlCommand
    Private darBan As SqlDataReader
    Private dasBan As New DataSet
    Private datBan As New DataTable
    Private davBan As New DataView
    Private strBan As String
    Private dapSal As New SqlDataAdapter
    Private cmdSal As New SqlCommand
    Private darSal As SqlDataReader
    Private dasSal As New DataSet
    Private strSal As String
    Private strPrm As String
    Private cmdDatos As New SqlCommand
    Private darDatos As SqlDataReader
    Private strDatos As String
    Private Respuesta As Object
    ''' <summary>
    ''' Declared with upper bound 12, the array has 13 slots, indexes 0 through 12. Month numbers 1
    ''' to 12 can index it directly, leaving slot 0 spare, and every slot starts as Nothing.
    ''' </summary>
    Private ctrlVecMes(12) As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Kept as a String so the leading zeros stay. As an Integer the value would become 1.
    ''' </summary>
    Private strClave As String = "0001"
    ''' <summary>
    ''' Boolean fields start False and Decimal fields start 0. A method that relies on a fresh value
    ''' must reset these itself, because a value left by an earlier call carries over.
    ''' </summary>
    Private bolExisteRegistro As Boolean
    Private bolExisteBan As Boolean
    Private bolNuevoCdx As Boolean
    Private bolTrfEcb As Boolean
    ''' <summary>
    ''' Shared scratch counters. If a method loops on intI and calls another method that also
    ''' changes intI, the outer loop sees the changed value.
    ''' </summary>
    Private intI As Integer
    Private intK As Integer
    Private intMes As Integer
    Private strNum As String
    Private strMes As String
    Private strMon As String
    Private strFechaG As String
    ''' <summary>
    ''' Starting balances for the book side and the bank side, alongside the later
    ''' decSalIni/decSalFin pairs. Like the other decimals they begin at 0 until assigned.
    ''' </summary>
    Private decSalIniLib As Decimal
    Private decSalIniBan As Decimal
    Private decSalBan As Decimal
    Private bolErrorNum As Boolean
    Private bolFin As Boolean
    Private imgLogo As System.Drawing.Image
    Private strPF As String
    Private intCRI As Integer
    Private intMax As Integer
    Private intJ As Integer
    Private intPri As Integer
    Private intPos As Integer
    Private intBan As Integer
    Private intT As Integer
    Private datFec As Date
    Private dr1 As DataRow
    Private dr2 As DataRow
    Private strPol As String
    Private strCta As String
    Private strNom As String
    Private strRef As String
    Private strDes As String
    Private strErp As String
    Private strCtaContab As String
    Private strArch As String
    Private decDep As Decimal
    Private decChe As Decimal
    Private decTotDep As Decimal
    Private decTotChe As Decimal
    Private decTotDif As Decimal
    Private decSalIni As Decimal
    Private decSalFin As Decimal
    Private decSalIniEcb As Decimal
    Private decSalFinEcb As Decimal
    Private decSalIniAnt As Decimal
    Private decSalAct As Decimal
    ''' <summary>
    ''' These path pieces begin with a backslash and have no drive. Concatenating a base without a
    ''' trailing separator gives a full path: "C:" &amp; strPathBan is "C:\TrfBan", while "C:\"
    ''' &amp; strPathBan doubles the backslash.
    ''' </summary>
    Private strPathBan As String = "\TrfBan"
    Private strPathBd As String = "\SierraBD\Cba"
    Private strDirUti As String = "\Utilerias SIERRA\Utilerias de Base de Datos SQL"
    Private strFue As String
    Private strPath As String
    Private strLinea As String
    Private strRep As String
    Private strTot As String
    Private strTipNom As String
    Private strFec As String
    Private strTip As String
    Private strMesOpe As String
    ''' <summary>
    ''' Comma separator for splitting or joining lines. For example, Split("10,20,30", strDelim)
    ''' gives three items.
    ''' </summary>
    Private strDelim As String = ","
    Private strLin1 As String
    Private strLin2 As String
    Private strLin3 As String
    Private strDiaX As String
    Private strMesX As String
    Private strAnoX As String
    Private strBco As String
    Private strTrf As String
    Private intNumAud As Integer
    Private intUlt As Integer
    Private strVecAud As String
    ''' <summary>
    ''' Running totals for unidentified and identified deposits and the two IVA amounts. They start
    ''' at 0 and keep their values across calls until reset.
    ''' </summary>
    Private decDepNoIde As Decimal
    Private decDepIde As Decimal
    Private decIvaZf As Decimal
    Private decIvaInt As Decimal
    Private strDepSta As String
    Private strDepTabIva As String
    Private strDepDoc As String
    Private strDepNomDep As String
    Private strDepComent As String
    Private strDepMesDec As String
    Private decDep1 As Decimal
    Private decDep2 As Decimal
    Private decDep3 As Decimal
    Private decTotDepNoIde As Decimal
    Private decTotDepIde As Decimal
    Private decIva As Decimal
    Private decTc As Decimal
    Private decTot As Decimal
    Private decTem1 As Decimal
    Private decTem2 As Decimal
    Private intCon As Integer
    Private intMesSel As Integer
    Private strComent As String
    Private strTem As String
    ''' <summary>
    ''' Starts True, and because field initializers run before InitializeComponent, it is already
    ''' True while designer code runs. Any change handler that tests it can tell loading apart from
    ''' user edits, as long as some method sets it to False afterwards.
    ''' </summary>
    Private bLoad As Boolean = True
    Private bolExiste As Boolean
    ''' <summary>
    ''' Filter fragments, one per filter control (month, status, IVA, name, declared month).
    ''' strFiltro holds the combined value.
    ''' </summary>
    Private strFiltro As String
    Private strFilMes As String
    Private strFilSta As String
    Private strFilIva As String
    Private strFilNom As String
    Private strFilMesDec As String
    Private staCnxOpe As String
    ''' <summary>
    ''' Strings for the previous year's database, name and path. Like every String field without an
    ''' initializer, they start as Nothing.
    ''' </summary>
    Private strBDAnoPasado As String
    Private strAnoPasado As String
    Private strPathBDAnoPasado As String
    ''' <summary>
    ''' Connection string text, kept apart from the SqlConnection objects. It must be assigned
    ''' before it is copied into any ConnectionString.
    ''' </summary>
    Private strCnnBD As String

End Class
