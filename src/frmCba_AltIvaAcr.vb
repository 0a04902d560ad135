' Declares the state behind a Windows form: designer-managed controls, six separate SQL Server
' connections, and matched adapter, command, reader, dataset, view and query-string sets per data
' source, plus working variables such as twelve numbered decimals. The constructor builds the
' controls through InitializeComponent, and Dispose releases the designer's component container
' before deferring to the base form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' In VB, field initializers run right after MyBase.New and before InitializeComponent, so
        ' every field declared with New, such as the connections, adapters and frmImp, already
        ' exists when the controls are built.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True; a finalizer call passes False
    ''' and skips them, leaving only the base cleanup.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container stays Nothing when the designer added no components, and this check
            ' prevents a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Cancelar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ttbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtCve As System.Windows.Forms.TextBox
    Friend WithEvents cmnuGpo As System.Windows.Forms.ContextMenu
    Friend WithEvents txt01 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt07 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt06 As ControlTextBoxDecimal.clase_TextBoxDecimal
    Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' A second form instance is created whenever this form is constructed, even if it is never
    ''' shown.
    ''' </summary>
    Dim frmImp As New frmCba_ImpReportes

    Dim cnnBDCdx As New SqlConnection   ' Conexión a la Base de Datos
    Dim cnnBDCba As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cnnBDBco As New SqlConnection
    Dim cnnBDBan As New SqlConnection
    Dim cnnBDCnt As New SqlConnection

    Dim dapBan As New SqlDataAdapter   ' Habilita adaptador para consulta
    Dim dasBan As New DataSet          ' Tabla de datos para el grid
    Dim cmdBan As New SqlCommand
    Dim strBan As String
    Dim davBan As New DataView  ' Vista de datos para desplegar en el grid
    ''' <summary>
    ''' Reader fields have no New, so they hold Nothing until a query assigns them.
    ''' </summary>
    Dim darBan As SqlDataReader     ' Para verificación del último registro
    Dim datBan As New DataTable
    Dim dapBco As New SqlDataAdapter   ' Habilita adaptador para consulta
    Dim dasBco As New DataSet          ' Tabla de datos para el grid
    Dim cmdBco As New SqlCommand
    Dim strBco As String
    Dim davBco As New DataView  ' Vista de datos para desplegar en el grid
    Dim datBco As New DataTable
    Dim dapCba As New SqlDataAdapter   ' Habilita adaptador para consulta
    Dim darCba As SqlDataReader       ' Para verificación del último registro
    Dim cmdCba As New SqlCommand
    Dim strCba As String

    Dim dapCdx As New SqlDataAdapter
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    Dim dasCdx As New DataSet
    Dim davCdx As New DataView
    Dim datCdx As New DataTable
    Dim strCdx As String

    Dim dapCdx2 As New SqlDataAdapter
    Dim cmdCdx2 As New SqlCommand
    Dim darCdx2 As SqlDataReader
    Dim dasCdx2 As New DataSet
    Dim davCdx2 As New DataView
    Dim datCdx2 As New DataTable
    Dim strCdx2 As String

    Dim cmdSum As New SqlCommand
    Dim strSum As String

    Dim strPrm As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim bolExisteCdx As Boolean
    Dim bolNuevoCdx As Boolean
    Dim bolSta As Boolean
    Dim intMensaje As Integer ' Codigo del mensaje
    ''' <summary>
    ''' With Option Strict Off, this Object can take any returned value and be compared through late
    ''' binding.
    ''' </summary>
    Dim Respuesta As Object ' Respuesta del usuario ante el mensaje
    Dim bolError As Boolean
    Dim strTemporal As String
    ''' <summary>
    ''' The bound 10 is the upper index, so the array holds 11 strings, indices 0 through 10.
    ''' </summary>
    Dim MsgErr(10) As String

    Dim intI As Integer
    Dim intJ As Integer
    Dim intMes As Integer
    Dim intK As Integer
    Dim intMax As Integer
    Dim intMaxMes As Integer
    Dim intMesDec As Integer

    'Variables para grabar en la base de datos
    Dim strClaveIns As String = ""
    ''' <summary>
    ''' The explicit 0D matches the Decimal default, and the other decimal fields also start at
    ''' zero.
    ''' </summary>
    Dim decCan As Decimal = 0D
    Dim strCtoVta As String
    ''' <summary>
    ''' The As clause applies to every name in the list, so both are String and start as Nothing,
    ''' unlike strClaveIns, which starts as an empty string.
    ''' </summary>
    Dim strClave, strDes As String
    Dim strCve, strMes, strMon As String
    ''' <summary>
    ''' All twelve names share the trailing As Decimal, so dec01 to dec12 are Decimal fields.
    ''' </summary>
    Dim dec01, dec02, dec03, dec04, dec05, dec06, dec07, dec08, dec09, dec10, dec11, dec12 As Decimal
    Dim decIvaCob, decIvaFav, decIvaAcr As Decimal
    Dim decIvaDev, decIvaDif, decIvaPag, decIvaFavAnt As Decimal
    Dim decIvaCobTem, decIdeCom As Decimal
    Dim intAno As Integer
    Dim strFechaG As String
    ''' <summary>
    ''' Both Date fields start at Date.MinValue until assigned.
    ''' </summary>
    Dim datFec, datFecMax As Date
    Dim decIvaZf, decIvaInt, decTc As Decimal
    Dim bolExiste As Boolean

    Dim claRegSeg As New claseRegistraSeguridad

End Class
