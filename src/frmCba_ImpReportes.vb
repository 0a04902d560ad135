' Shows one Crystal report in the form's viewer, picked by the shared value modRep and fed from
' the shared modDataView plus module-level parameter values that must be set before the form
' loads. On load the form puts a Program Files folder path into strPF. ExhibeReporte then copies
' the view's visible rows into a new DataTable, binds it to the report instance whose number
' matches modRep, sets that report's named parameters and hands it to CrystalReportViewer1. Every
' report object is created once with the form and reused, so a form instance shows only the report
' chosen when it loaded. ConfiguraReporte trims the viewer's built-in chrome by hiding its status
' bar and collapsing its page tab strip.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System.ComponentModel
Partial Public Class frmCba_ImpReportes

    ''' <summary>
    ''' Builds the designer controls, including CrystalReportViewer1, before any report is bound.
    ''' Load fires later, when the form is first shown, so modRep and the other shared values only
    ''' need to be in place by then.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' One instance per report layout, created with the form. ExhibeReporte binds data and
    ''' parameters only to the one whose case number matches modRep, and those numbers run from 1 to
    ''' 17 plus 90 and 91.
    ''' </summary>
    Private cyrReporte1 As New cyrCuentas3
    Private cyrReporte2 As New cyrBancos
    Private cyrReporte3 As New cyrLibros
    Private cyrReporte4 As New cyrSaldos
    Private cyrReporte5 As New cyrBancosDC
    Private cyrReporte6 As New cyrCba
    Private cyrReporte7 As New cyrCba2
    Private cyrReporte8 As New cyrCba1
    Private cyrReporte9 As New cyrCba2x
    Private cyrReporte10 As New cyrLibros2
    Private cyrreporte11 As New cyrBancosDC2
    Private cyrReporte12 As New cyrLibrosParEnConc
    Private cyrReporte13 As New cyrLibrosParEnConc2
    Private cyrReporte14 As New cyrIdentDep
    Private cyrReporte15 As New cyrTc
    Private cyrReporte16 As New cyrClientes
    Private cyrReporte17 As New cyrIvaPorPagar

    ''' <summary>
    ''' Cases 90 and 91 use these two. Any modRep value outside the listed cases matches no branch,
    ''' so the viewer is left with no report source.
    ''' </summary>
    Private cyrReporte90 As New cyrRepSeguridad
    Private cyrReporte91 As New cyrRepUsuarios

    ''' <summary>
    ''' Working copy of the shared modDataView. Every case in ExhibeReporte reassigns it before
    ''' converting, so the DataView created here is not the one those cases read.
    ''' </summary>
    Private davCdx As New DataView
    ''' <summary>
    ''' Target of Convierte_DataView_en_Tabla. Each call replaces it with a new table, so the report
    ''' always receives its own detached copy of the rows.
    ''' </summary>
    Private datTabla As New DataTable
    ''' <summary>
    ''' datTabla2 and datTabla3 are filled the same way by the numbered variants of the conversion
    ''' routine.
    ''' </summary>
    Private datTabla2 As New DataTable
    Private datTabla3 As New DataTable

    ''' <summary>
    ''' Loop counter shared by the three conversion routines. Because it is a field, it keeps its
    ''' value after a loop ends: for a view of 3 rows it is left at 3, one past the last index.
    ''' </summary>
    Private intI As Integer
    Private strCheque As String
    Private strPF As String
    ''' <summary>
    ''' Both folder fragments start with a backslash. Appending one directly to a folder path that
    ''' has no trailing separator, such as the Program Files value in strPF, therefore gives a
    ''' well-formed subpath.
    ''' </summary>
    Private strDirSie As String = "\Soluciones Alfa"
    Private strDirChp As String = "\Cheques Póliza\Reps"
    Private strMon As String

    Private Sub frmCba_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PROCESSOR_ARCHITECTURE reports the bitness of the running process, not the OS. A 64-bit
        ' process on x64 sees AMD64 and reads ProgramFiles(x86). A 32-bit process there sees x86
        ' and reads ProgramFiles, which Windows already points at the x86 folder for it. So on x64
        ' Windows strPF names the 32-bit Program Files folder either way. Variable names are
        ' case-insensitive, but the value is compared exactly with AMD64.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        ' ExhibeReporte sets and resets this same cursor itself, so these two lines repeat its
        ' bracket around the call.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ExhibeReporte()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmCba_ImpReportes_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim i As Integer = modRep
    End Sub
    ''' <summary>
    ''' Every case follows the same order: copy modDataView into davCdx, rebuild datTabla from it,
    ''' call SetDataSource, set the named parameters, and only then assign ReportSource. The viewer
    ''' therefore receives a report only after its data and parameters are in place. Each case has
    ''' its own Try, so a failure affects only the report being shown.
    ''' </summary>
    Private Sub ExhibeReporte()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Select Case modRep
            Case 1
                Try
                    ' Takes the rows exactly as the caller's view filters and sorts them. If
                    ' modDataView is Nothing, reading davCdx.Table in the conversion throws, and
                    ' the Catch below reports it.
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte1.SetDataSource(datTabla)

                    ' Parameter names must match those defined in the report. Crystal raises an
                    ' exception for an unknown name, which ends the case in the Catch before the
                    ' viewer gets a source.
                    cyrReporte1.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte1
                    ' In the Crystal viewer a zoom factor of 1 means fit to page width, not 1
                    ' percent. A factor of 2 means whole page, and larger values are percentages.
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    ' Visual Basic fills Err from the exception caught here, so Err.Number and
                    ' Err.Description describe exc. The user sees a message box and the form stays
                    ' open with no report bound.
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 2
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte2.SetDataSource(datTabla)

                    cyrReporte2.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte2
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 3
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte3.SetDataSource(datTabla)

                    cyrReporte3.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Cases 3, 5, 10, 11, 12 and 13 pass this same five-parameter set:
                    ' NombreEmpresa, Encabezado, Mes, SaldoInicial and SaldoFinal. The values come
                    ' from modNombreEmpresa, modEncabezado, modNomMes, moddecSalIni and
                    ' moddecSalFin.
                    cyrReporte3.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte3.SetParameterValue("Mes", modNomMes)
                    cyrReporte3.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrReporte3.SetParameterValue("SaldoFinal", moddecSalFin)
                    CrystalReportViewer1.ReportSource = cyrReporte3
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 4
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte4.SetDataSource(datTabla)

                    cyrReporte4.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' This is the only report that takes NumBco and Mon, read from the shared
                    ' modBco and modMon values.
                    cyrReporte4.SetParameterValue("NumBco", modBco)
                    cyrReporte4.SetParameterValue("Mon", modMon)
                    CrystalReportViewer1.ReportSource = cyrReporte4
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 5
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte5.SetDataSource(datTabla)

                    cyrReporte5.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte5.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte5.SetParameterValue("Mes", modNomMes)
                    cyrReporte5.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrReporte5.SetParameterValue("SaldoFinal", moddecSalFin)


                    CrystalReportViewer1.ReportSource = cyrReporte5
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 6
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte6.SetDataSource(datTabla)

                    cyrReporte6.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte6.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte6.SetParameterValue("Mes", modNomMes)
                    ' Cases 6 and 8 receive the same eleven parameters. Besides the name, heading
                    ' and month, they get the message and seven totals, each read from its shared
                    ' modDec value.
                    cyrReporte6.SetParameterValue("Mensaje", modMensaje)
                    cyrReporte6.SetParameterValue("SalBan", modDecSalBan)
                    cyrReporte6.SetParameterValue("SalLib", modDecSalLib)
                    cyrReporte6.SetParameterValue("Movimientos", modDecMov)
                    cyrReporte6.SetParameterValue("DepNoAcr", modDecDepNoAcr)
                    cyrReporte6.SetParameterValue("CheqEnTra", modDecCheEnTra)
                    cyrReporte6.SetParameterValue("DepNoConc", modDecDepNoConc)
                    cyrReporte6.SetParameterValue("CgoNoConc", modDecCgoNoConc)

                    CrystalReportViewer1.ReportSource = cyrReporte6
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 7
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte7.SetDataSource(datTabla)

                    cyrReporte7.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' Cases 7 and 9 need only the company name, heading and month name on top of
                    ' the bound table.
                    cyrReporte7.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte7.SetParameterValue("Mes", modNomMes)
                    CrystalReportViewer1.ReportSource = cyrReporte7
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 8
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte8.SetDataSource(datTabla)

                    cyrReporte8.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte8.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte8.SetParameterValue("Mes", modNomMes)
                    cyrReporte8.SetParameterValue("Mensaje", modMensaje)
                    cyrReporte8.SetParameterValue("SalBan", modDecSalBan)
                    cyrReporte8.SetParameterValue("SalLib", modDecSalLib)
                    cyrReporte8.SetParameterValue("Movimientos", modDecMov)
                    cyrReporte8.SetParameterValue("DepNoAcr", modDecDepNoAcr)
                    cyrReporte8.SetParameterValue("CheqEnTra", modDecCheEnTra)
                    cyrReporte8.SetParameterValue("DepNoConc", modDecDepNoConc)
                    cyrReporte8.SetParameterValue("CgoNoConc", modDecCgoNoConc)


                    CrystalReportViewer1.ReportSource = cyrReporte8
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 9
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte9.SetDataSource(datTabla)

                    cyrReporte9.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte9.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte9.SetParameterValue("Mes", modNomMes)
                    CrystalReportViewer1.ReportSource = cyrReporte9
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 10
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte10.SetDataSource(datTabla)

                    cyrReporte10.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte10.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte10.SetParameterValue("Mes", modNomMes)
                    cyrReporte10.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrReporte10.SetParameterValue("SaldoFinal", moddecSalFin)
                    CrystalReportViewer1.ReportSource = cyrReporte10
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 11
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrreporte11.SetDataSource(datTabla)

                    cyrreporte11.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrreporte11.SetParameterValue("Encabezado", modEncabezado)
                    cyrreporte11.SetParameterValue("Mes", modNomMes)
                    cyrreporte11.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrreporte11.SetParameterValue("SaldoFinal", moddecSalFin)


                    CrystalReportViewer1.ReportSource = cyrreporte11
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 12
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte12.SetDataSource(datTabla)

                    cyrReporte12.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte12.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte12.SetParameterValue("Mes", modNomMes)
                    cyrReporte12.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrReporte12.SetParameterValue("SaldoFinal", moddecSalFin)
                    CrystalReportViewer1.ReportSource = cyrReporte12
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 13
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte13.SetDataSource(datTabla)

                    cyrReporte13.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte13.SetParameterValue("Encabezado", modEncabezado)
                    cyrReporte13.SetParameterValue("Mes", modNomMes)
                    cyrReporte13.SetParameterValue("SaldoInicial", moddecSalIni)
                    cyrReporte13.SetParameterValue("SaldoFinal", moddecSalFin)
                    CrystalReportViewer1.ReportSource = cyrReporte13
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 14
                ' Derives the factors the report receives as fIvaZf and fIvaInt by dividing 1 by
                ' the rate and then multiplying by 100. A rate of 16 gives 1 / 16 * 100 = 6.25. A
                ' rate of 0 is mapped straight to a factor of 0 instead of being divided into.
                If mIvaZf = 0 Then
                    mFivaZf = 0
                Else
                    mFivaZf = 1 / (mIvaZf) * 100
                End If
                If mIvaInt = 0 Then
                    mFivaInt = 0
                Else
                    mFivaInt = 1 / (mIvaInt) * 100
                End If

                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte14.SetDataSource(datTabla)

                    ' Besides the two rates and their two factors, this report gets nine pairs of
                    ' parameters, Nom01 to Nom09 and Imp01 to Imp09, taken from the matching
                    ' mNomId and mImpId shared values.
                    cyrReporte14.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte14.SetParameterValue("Filtros", modFiltros)
                    cyrReporte14.SetParameterValue("IvaZf", mIvaZf)
                    cyrReporte14.SetParameterValue("IvaInt", mIvaInt)
                    cyrReporte14.SetParameterValue("fIvaZf", mFivaZf)
                    cyrReporte14.SetParameterValue("fIvaInt", mFivaInt)
                    cyrReporte14.SetParameterValue("Nom01", mNomId01)
                    cyrReporte14.SetParameterValue("Nom02", mNomId02)
                    cyrReporte14.SetParameterValue("Nom03", mNomId03)
                    cyrReporte14.SetParameterValue("Nom04", mNomId04)
                    cyrReporte14.SetParameterValue("Nom05", mNomId05)
                    cyrReporte14.SetParameterValue("Nom06", mNomId06)
                    cyrReporte14.SetParameterValue("Nom07", mNomId07)
                    cyrReporte14.SetParameterValue("Nom08", mNomId08)
                    cyrReporte14.SetParameterValue("Nom09", mNomId09)
                    cyrReporte14.SetParameterValue("Imp01", mImpId01)
                    cyrReporte14.SetParameterValue("Imp02", mImpId02)
                    cyrReporte14.SetParameterValue("Imp03", mImpId03)
                    cyrReporte14.SetParameterValue("Imp04", mImpId04)
                    cyrReporte14.SetParameterValue("Imp05", mImpId05)
                    cyrReporte14.SetParameterValue("Imp06", mImpId06)
                    cyrReporte14.SetParameterValue("Imp07", mImpId07)
                    cyrReporte14.SetParameterValue("Imp08", mImpId08)
                    cyrReporte14.SetParameterValue("Imp09", mImpId09)
                    CrystalReportViewer1.ReportSource = cyrReporte14
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 15
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte15.SetDataSource(datTabla)

                    ' Cases 15, 16, 17 and 91 pass only the company name; everything else the
                    ' report shows comes from the bound table.
                    cyrReporte15.SetParameterValue("NombreEmpresa", modNombreEmpresa)

                    CrystalReportViewer1.ReportSource = cyrReporte15
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 16
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte16.SetDataSource(datTabla)

                    cyrReporte16.SetParameterValue("NombreEmpresa", modNombreEmpresa)

                    CrystalReportViewer1.ReportSource = cyrReporte16
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 17
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte17.SetDataSource(datTabla)

                    cyrReporte17.SetParameterValue("NombreEmpresa", modNombreEmpresa)

                    CrystalReportViewer1.ReportSource = cyrReporte17
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 90
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte90.SetDataSource(datTabla)

                    cyrReporte90.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' RangoFechas is the one extra parameter of this report, taken from the shared
                    ' modFechas value.
                    cyrReporte90.SetParameterValue("RangoFechas", modFechas)
                    CrystalReportViewer1.ReportSource = cyrReporte90
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 91
                Try
                    davCdx = modDataView
                    Call Convierte_DataView_en_Tabla()
                    cyrReporte91.SetDataSource(datTabla)

                    cyrReporte91.SetParameterValue("NombreEmpresa", modNombreEmpresa)

                    CrystalReportViewer1.ReportSource = cyrReporte91
                    CrystalReportViewer1.Zoom(1)
                Catch exc As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
        End Select
        ' Restores the normal cursor after whichever case ran, including when its Catch showed an
        ' error, since each Catch handles the exception and lets execution reach this line.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Clone copies only the schema and constraints, with no rows. ImportRow then adds each row the
    ''' view exposes, in view order, so filtered-out rows are dropped and the result stands apart
    ''' from the source table. An empty view gives a table with all the columns and no rows.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla()
        datTabla = davCdx.Table.Clone
        For intI = 0 To davCdx.Count - 1
            ' davCdx.Item(intI) is the DataRowView at that position in the view, and its Row is
            ' the underlying DataRow. ImportRow copies that row's values and RowState into
            ' datTabla rather than moving the row.
            datTabla.ImportRow(davCdx.Item(intI).Row)
        Next
    End Sub
    ''' <summary>
    ''' Same copy as Convierte_DataView_en_Tabla but into datTabla2, so a second table can be built
    ''' from davCdx without replacing datTabla.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla2()
        datTabla2 = davCdx.Table.Clone
        For intI = 0 To davCdx.Count - 1
            datTabla2.ImportRow(davCdx.Item(intI).Row)
        Next
    End Sub
    ''' <summary>
    ''' Third variant of the same copy, writing into datTabla3 and leaving datTabla and datTabla2
    ''' untouched.
    ''' </summary>
    Private Sub Convierte_DataView_en_Tabla3()
        datTabla3 = davCdx.Table.Clone
        For intI = 0 To davCdx.Count - 1
            datTabla3.ImportRow(davCdx.Item(intI).Row)
        Next
    End Sub


    ''' <summary>
    ''' Finds the viewer's inner controls by type name, upper-cased before comparing. The PageView's
    ''' first child is taken as the tab control that holds the report pages, and the StatusBar is
    ''' hidden. If no PageView is found, oTabControl stays the new, unattached TabControl declared
    ''' here, so the resizing below changes nothing on screen.
    ''' </summary>
    Private Sub ConfiguraReporte()
        Dim oPageView As CrystalDecisions.Windows.Forms.PageView
        Dim oControles As Object
        Dim oTabControl As New TabControl
        Dim str As String
        For Each oControles In Me.CrystalReportViewer1.Controls
            str = UCase(oControles.GetType.Name)
            If str = "PAGEVIEW" Then
                oPageView = DirectCast(oControles, CrystalDecisions.Windows.Forms.PageView)
                ' Relies on the PageView's first child being a TabControl. DirectCast throws
                ' InvalidCastException otherwise, and nothing in this method catches it.
                oTabControl = DirectCast(oPageView.Controls(0), System.Windows.Forms.TabControl)
            ElseIf str = "STATUSBAR" Then
                DirectCast(oControles, StatusBar).Visible = False
            End If
        Next
        With oTabControl
            ' Fixed size mode makes every tab use ItemSize, here 0 wide and 1 pixel high, and
            ' button appearance drops the tab border, so the page tabs shrink to a sliver above
            ' the report.
            .ItemSize = New System.Drawing.Size(0, 1)
            .SizeMode = TabSizeMode.Fixed
            .Appearance = TabAppearance.Buttons
        End With
    End Sub

End Class
