' Maintains the book-side ("libros") movements of one bank account for the operating month. A
' three-digit bank code loads the account from CbaBco, the month's rows from vwLib into the grid
' through davCdx, and the opening balance from CbaBco or CbaSal. Manual rows are added, edited or
' deleted in memory and written to CbaLib in one adapter update. A transfer instead replaces the
' month's transferred rows with ledger movements read from vwDiaGrl, and both paths end by
' rewriting the book balances in CbaSal. Methods share data through form-level fields, so
' Leer_CtaBco must run before anything uses strCtaContab, strVecAud or decSalIni.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Partial Public Class frmCba_AltMovLib

    ''' <summary>
    ''' InitializeComponent creates the designer controls here, before the Load handler touches any
    ''' of them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Supplies the company logo that the Load handler copies into PicLogo through clase_ExhibeLogo
    ''' and clase_imgLogo.
    ''' </summary>
    Dim claExhibeLogo As New claseExhibeLogo

    ''' <summary>
    ''' Each name gets its own SqlConnection. cnnBDCbaCdx serves the grid load and save. cnnBDCbaSal
    ''' reads the previous month's balance while Leer_CtaBco still holds a reader open on cnnBDCba.
    ''' cnnBDCnt reaches the accounting database through modstrcnnBDCnt. Each method that uses one
    ''' of them closes and disposes it at the end, so the next method sets ConnectionString again
    ''' before Open.
    ''' </summary>
    Dim cnnBDCbaCdx, cnnBDCbaSal, cnnBDCnt As New SqlConnection
    ''' <summary>
    ''' Modal dialogs reused for the life of the form. The catalogue leaves its choice in
    ''' modClaveBan, and the report form reads the mod values set just before ShowDialog.
    ''' </summary>
    Dim frmConCatBan As New frmCba_ConsultarBancos
    Dim frmImp As New frmCba_ImpReportes

    ''' <summary>
    ''' Shared by Leer_CtaBco, Actualiza_datos and the transfer loop. Actualiza_datos opens and
    ''' closes it itself, while Actualiza_datos2 expects Proceso_TransfMovimientos to have opened it
    ''' already.
    ''' </summary>
    Dim cnnBDCba As New SqlConnection

    Dim dapCba As New SqlDataAdapter
    Dim cmdCba As New SqlCommand
    Dim darCba As SqlDataReader

    ''' <summary>
    ''' davCdx is the DefaultView of table tblCdx in dasCdx and is the grid's DataSource. Grid
    ''' edits, the totals and Proceso_Grabar's dapCdx.Update all work on that same table, so
    ''' replacing dasCdx discards unsaved rows.
    ''' </summary>
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader

    ''' <summary>
    ''' Accounting rows read by Leer_AuxiliarCnt into table tabCnt. The transfer walks tabCnt by
    ''' index and uses davCnt only for the row count.
    ''' </summary>
    Dim dapCnt As New SqlDataAdapter
    Dim cmdCnt As New SqlCommand
    Dim darCnt As SqlDataReader
    Dim dasCnt As New DataSet
    Dim datCnt As New DataTable
    Dim davCnt As New DataView
    Dim strCnt As String

    ''' <summary>
    ''' strBan is reused as SQL text for CbaBco, CbaLib and CbaSal, as a logo file search pattern
    ''' and as a logo file name, so its value only means something right after the line that sets
    ''' it.
    ''' </summary>
    Dim dapBan As New SqlDataAdapter
    Dim cmdBan As New SqlCommand
    Dim darBan As SqlDataReader
    Dim dasBan As New DataSet
    Dim datBan As New DataTable
    Dim davBan As New DataView
    Dim strBan As String

    ''' <summary>
    ''' Reader objects for the previous month's row of CbaSal, used only by Leer_SaldoInicial.
    ''' </summary>
    Dim dapSal As New SqlDataAdapter
    Dim cmdSal As New SqlCommand
    Dim darSal As SqlDataReader
    Dim dasSal As New DataSet
    Dim strSal As String

    ''' <summary>
    ''' strIni holds an EXEC statement built by Calcular_SaldosCnt; Leer_SaldoInicialCnt runs it
    ''' with cmdIni and leaves the scalar in decIni.
    ''' </summary>
    Dim cmdIni As New SqlCommand
    Dim strIni As String

    Dim strPrm As String

    ''' <summary>
    ''' Callers put the SQL text in strDatos before calling Actualiza_datos or Actualiza_datos2.
    ''' Respuesta receives a DialogResult and is compared with MsgBoxResult.Yes, which works because
    ''' both enumerations give Yes the value 6.
    ''' </summary>
    Dim cmdDatos As New SqlCommand
    Dim darDatos As SqlDataReader
    Dim strDatos As String
    Dim Respuesta As Object

    Private ctrlVecMes(12) As CheckBox
    ''' <summary>
    ''' Carga_FormatoCdx overwrites this with "99" before it is used.
    ''' </summary>
    Dim strClave As String = "0001"
    ''' <summary>
    ''' bolExisteBan is True only after Leer_CtaBco has read a CbaBco row. With bolNuevoCdx True the
    ''' next Registra_EnGrid appends a row; with False it overwrites the grid's current row, and it
    ''' goes False only when grdCdx_Click loads an editable row. bolGrabar is True only after
    ''' dapCdx.Update succeeded.
    ''' </summary>
    Dim bolExisteRegistro, bolExisteBan As Boolean
    Dim bolNuevoCdx, bolGrabar As Boolean
    Dim intI, intK, intMes As Integer
    ''' <summary>
    ''' strFechaG holds dates as yyyyMMdd text, the form Grabar_MovLib sends to SQL Server.
    ''' </summary>
    Dim strNum, strMes, strMon, strFechaG As String
    ''' <summary>
    ''' Initial book and bank balances read from CbaBco columns 8 and 9. Only the book value feeds
    ''' decSalIni, and only when the operating month is "01".
    ''' </summary>
    Dim decSalIniLib, decSalIniBan As Decimal
    Dim bolErrorNum As Boolean
    Dim bolErrorCnt As Boolean
    Dim imgLogo As Image
    Dim strPF As String
    ''' <summary>
    ''' Row index captured at the start of grdCdx_Click and written back to the grid before
    ''' selecting.
    ''' </summary>
    Dim intCRI As Integer

    Dim intMax As Integer
    Dim intT As Integer
    ''' <summary>
    ''' Filled from CbaBco column 10 through an implicit string-to-Integer conversion; non-numeric
    ''' text or NULL leaves 0.
    ''' </summary>
    Dim intBan As Integer
    Dim dr1, dr2 As DataRow
    ''' <summary>
    ''' strCtaContab is the ledger account from CbaBco column 4: it filters vwDiaGrl during a
    ''' transfer and its length picks the balance procedure. strMesOpe is scratch space for
    ''' two-digit month text.
    ''' </summary>
    Dim strCtaContab, strMesOpe As String

    Dim strFiltro, strBco As String
    Dim decDep, decChe As Decimal
    Dim decTotDep, decTotChe As Decimal
    ''' <summary>
    ''' decTotDepCnt and decTotCheCnt are summed only inside the transfer loop; Actualizar_Saldos
    ''' uses them when the accounting link is active.
    ''' </summary>
    Dim decTotDepCnt, decTotCheCnt, decTotDif As Decimal
    Dim decSalIni, decSalFin As Decimal
    Dim decSalIniCnt, decSalFinCnt As Decimal

    Dim decI, decDeb, decHab As Decimal
    Dim decF As Decimal
    Dim decIni, decFin As Decimal
    ''' <summary>
    ''' Fields ending in L fill the book columns, those ending in B the bank columns, and the
    ''' unsuffixed ones the reconciliation columns of a CbaLib row or a tblCdx grid row.
    ''' </summary>
    Dim decDepL, decCheL, decDepB, decCheB, decLib, decBan As Decimal
    Dim datFecL, datFecB, datFec As Date
    Dim strCtaL, strDesL, strNomL, strPolL, strRefL, strErpL, strTrfL As String
    Dim strMesB, strCtaB, strDesB, strNomB, strPolB, strRefB, strErpB, strTrfB As String
    Dim strCta, strDes, strNom, strPol, strRef, strErp, strSta, strTip, strTipPol As String
    Dim intDia As Integer
    ''' <summary>
    ''' Twelve characters, one per month from January at position 1; a "1" marks that month as
    ''' reconciled. Leer_CtaBco fills it from CbaBco column 11, or with twelve zeros when the column
    ''' is NULL or empty.
    ''' </summary>
    Dim strVecAud As String
    Dim bolMesConc As Boolean
    ''' <summary>
    ''' intUlt is the highest month whose position in strVecAud is "1", or 0 when none is; intNumAud
    ''' counts the "1" positions.
    ''' </summary>
    Dim intUlt, intNumAud As Integer
    ''' <summary>
    ''' Order matters here. The logo list must exist before Leer_CtaBco selects a file by name, and
    ''' the empty grid is bound with strBco "000" before any bank is chosen. Conexion_a_Contabilidad
    ''' must set modStaCnx before the lock-down test below.
    ''' </summary>
    Private Sub frmCba_AltMovLib_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the variable reads AMD64, logo files are looked up under the x86 Program Files
        ' folder, otherwise under the plain Program Files folder; strPF prefixes every logo path.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then strPF = Environment.GetEnvironmentVariable("programfiles(x86)") Else strPF = Environment.GetEnvironmentVariable("programfiles")

        'Exhibir logotipo
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        Proceso_CargarLogos()
        Inicializar_CamposTxt()
        Inicializar_Registro()

        strBco = "000"

        Carga_FormatoCdx()
        ActivarInactivar_Registro(False)

        btnBorrar.Visible = False
        btnGrabar.Visible = False

        lblNomMes.Text = modNomMes
        ' Limits the date picker to the operating month of modAno.
        Rango_Fecha()

        Conexion_a_Contabilidad()

        txtBco.Enabled = True
        txtBco.Text = ""
        tbaPrincipal.Buttons(10).Visible = False

        ' Closes the form when the operating month may not take movements.
        Validar_MesConciliado()

        If bolMesConc = False Then
            ' Assigning the code raises txtBco_TextChanged, which loads the account and its
            ' movements as soon as the text reaches MaxLength.
            If modBan = "1" Then
                txtBco.Text = modBco
            Else
                txtBco.Focus()
            End If
        Else
            Me.Close()
        End If

        If modBan = "1" Then
            txtBco.Text = modBco
            ' With the accounting link active, Exit, Save and Print are disabled and the grid is
            ' locked, so Transfer is the only way to fill the books.
            If modStaCnx = "1" Then
                tbaPrincipal.Buttons(2).Enabled = False
                tbaPrincipal.Buttons(4).Enabled = False
                tbaPrincipal.Buttons(6).Enabled = False
                tbaPrincipal.Buttons(8).Enabled = True

                grdReg.Enabled = False
            End If
        Else
            txtBco.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Toolbar buttons are told apart by index: 2 cancels, 4 saves the grid to CbaLib, 6 prints, 8
    ''' transfers from accounting and 10 deletes transferred book rows. The Load handler hides
    ''' button 10.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  'Salir
                Proceso_cancelar()
            Case 4  'Grabar
                Try
                    ' strTipo and strActividad are set before Registra_seguridad runs. Any
                    ' exception from saving or logging is swallowed, and bolGrabar then decides
                    ' whether the form resets.
                    strTipo = "M"
                    strActividad = "Modificación: Libros. " + lblNomMes.Text.Trim + ". " + "Bco:" + txtBco.Text.Trim + " " + lblNomBco.Text.Trim + " " + lblCtaBco.Text.Trim
                    Proceso_Grabar()
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                If bolGrabar Then Proceso_cancelar()
            Case 6 'Imprimir
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' modRep picks the report layout from chkRep. modDataView hands over davCdx,
                    ' so the report shows the grid's rows, including ones not yet saved.
                    If chkRep.Checked = True Then modRep = 10 Else modRep = 3

                    moddecSalIni = decSalIni
                    moddecSalFin = decSalFin

                    modEncabezado = txtBco.Text.Trim & " " & lblNomBco.Text.Trim & ",  Cta:" & lblCtaBco.Text.Trim

                    modDataView = davCdx

                    frmImp.ShowDialog()

                    strTipo = "R"
                    strActividad = "Reporte: Libros. " & lblNomMes.Text.Trim & ". " & "Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & " " & lblCtaBco.Text.Trim
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case 8 'Transferir 
                ' With no bank loaded, strCtaContab is still Nothing, so .Trim throws while the
                ' message is built and the catch reports that an account must be chosen.
                Try
                    Me.Respuesta = MessageBox.Show("Desea transferir movimientos de Contabilidad del mes de " & modNomMes.Trim & "  ?." & vbCr & vbCr & _
                    "Este proceso graba los movimientos en libros de:" & vbCr & "   " + _
                    "Cuenta contable " & strCtaContab.Trim & vbCr & "   " + _
                    "Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & vbCr & "   " + _
                     "Cuenta Bancaria " & lblCtaBco.Text.Trim & vbCr & vbCr & _
                    "Nota:  Si ya transfirió este mes, el sistema reemplazará" & vbCr & _
                    "los movimientos anteriores aunque estén conciliados, y" & vbCr & _
                    "deberá volver a conciliar.", "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                Catch ex As Exception
                    MessageBox.Show("Debe seleccionar una cuenta bancaria", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' A No answer, which is also the default second button, leaves the books
                ' untouched.
                If Me.Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    strTrfL = "1"
                    Proceso_TransfMovimientos()
                    tbaPrincipal.Buttons(4).Enabled = False
                    PBar1.Visible = False
                    Cursor.Current = Cursors.Default
                End If
            ' Deletes only rows transferred from accounting for this bank and month, through
            ' Borrar_MovLib; the grid is not reloaded here.
            Case 10
                Try
                    Me.Respuesta = MessageBox.Show("Desea Borrar Libros del mes de " & modMesOpe & " ?." & vbCr & vbCr & _
                    "Este proceso borra los movimientos de libros" & vbCr & _
                    "conciliados y no conciliados, transferidos de Contabilidad" & vbCr & _
                    "Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim + "  Cuenta " + lblCtaBco.Text.Trim & vbCr & vbCr & _
                    "", "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                Catch ex As Exception
                End Try

                If Me.Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    Borrar_MovLib()
                    MessageBox.Show("Fueron borrados los movimientos de libros del mes " & modNomMes, "Fin de proceso...", MessageBoxButtons.OK)
                    Cursor.Current = Cursors.Default
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Acts only when the code is full length, so partial typing does nothing. For a known bank it
    ''' checks the month against the reconciliation vector, loads the month's rows, locks the bank
    ''' code until Cancel and opens the entry fields. An unknown code only sets an error mark.
    ''' </summary>
    Private Sub txtBco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        If Len(txtBco.Text) = txtBco.MaxLength Then

            strBco = txtBco.Text.Trim

            Leer_CtaBco()
            If bolExisteBan Then
                '21sep
                '****validar último mes conciliado*******
                intUlt = 0
                ' Scans strVecAud from position 12 down to 1 and stops at the first "1". For
                ' "111100000000" the loop ends at intI 9 with intUlt 4.
                For intI = 1 To 12
                    If Mid(strVecAud, 12 - intI + 1, 1) = "1" Then
                        intUlt = 12 - intI + 1
                        Exit For
                    End If
                Next
                Validar_MesConciliado()
                ' A blocked month leaves txtBco enabled and the grid empty, so another code can be
                ' tried.
                If bolMesConc Then Exit Sub
                '*****************************
                bolNuevoCdx = True

                tbaPrincipal.Buttons(8).Enabled = True
                ErrorProv.SetError(txtBco, "")

                Exhibe_Cdx()

                ' The bank code is locked so the loaded rows always belong to strBco;
                ' Proceso_cancelar enables it again.
                txtBco.Enabled = False

                Inicializar_Registro()

                ActivarInactivar_Registro(True)
                tbaPrincipal.Buttons(4).Enabled = False

                ' modSta = 1 opens the account read-only: the grid, Save and Transfer are
                ' disabled.
                If modSta = 1 Then
                    grdReg.Enabled = False
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(8).Enabled = False
                End If

                txtRef.Focus()
            Else
                Beep()
                ErrorProv.SetError(txtBco, "No existe el banco")
                txtBco.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Left-pads the code with zeros on Enter or Down, so "7" becomes "007". Reaching full length
    ''' then fires TextChanged and loads the account.
    ''' </summary>
    Private Sub txtBco_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBco.Text) <> 0 Then
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") + txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Escape are swallowed here because KeyDown does the navigation. Otherwise only
    ''' digits and control keys such as Backspace reach the box.
    ''' </summary>
    Private Sub txtBco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter and Down walk the entry order: reference, date, amounts, description.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            dtpFec.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Also fires when code sets the date, as Inicializar_Registro and grdCdx_Click do, so focus
    ''' moves to the deposit box after every change.
    ''' </summary>
    Private Sub dtpFec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFec.ValueChanged
        txtDep.Focus()
    End Sub
    Private Sub dtpFec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtDep.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Up and Escape go back one field; together with the KeyDown handlers this makes the fields a
    ''' keyboard-driven sequence.
    ''' </summary>
    Private Sub dtpFec_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtRef.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A zero deposit moves on to the cheque. A nonzero one is shown formatted and goes straight to
    ''' the description, since a row carries only one of the two amounts. Format with "#,##0.00"
    ''' shows 1234.5 as 1,234.50 under a culture with comma grouping.
    ''' </summary>
    Private Sub txtDep_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDep.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Asigna_DepChe()
            If decDep = 0 Then
                txtDep.Text = "0"
                txtDep.Text = Format(decDep, "#,##0.00")
                txtChe.Focus()
            Else
                txtDep.Text = Format(decDep, "#,##0.00")
                txtChe.Text = "0"
                txtChe.Text = Format(decChe, "#,##0.00")
                txtDes.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Digits, control keys, '.' and '-' are accepted anywhere, so text such as "1-2" can be typed;
    ''' Asigna_DepChe then reads it as 0.
    ''' </summary>
    Private Sub txtDep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDep.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or _
               Char.IsControl(e.KeyChar) Or _
               e.KeyChar = "." Or _
               e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub txtDep_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDep.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtChe.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Val stops at the first character it cannot read, so a formatted cheque of "1,234.50" reads
    ''' as 1. Any nonzero cheque sends focus to txtChe, which keeps a row from holding both amounts.
    ''' </summary>
    Private Sub txtDep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDep.GotFocus
        If Val(txtChe.Text) = 0 Then
        Else
            txtChe.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the deposit handler. A zero cheque is accepted only when a deposit exists; a nonzero
    ''' cheque reformats both boxes and moves to the description.
    ''' </summary>
    Private Sub txtChe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Asigna_DepChe()
            If decChe = 0 Then
                If decDep = 0 Then
                    Beep()
                    ErrorProv.SetError(txtChe, "Debe indicar un valor diferente de cero, en Cheque o Depósito")
                    txtChe.Focus()
                Else
                    txtChe.Text = "0"
                    txtChe.Text = Format(decChe, "#,##0.00")
                    ErrorProv.SetError(txtChe, "")
                    txtDes.Focus()
                End If
            Else
                txtDep.Text = "0"
                txtDep.Text = Format(decDep, "#,##0.00")
                txtChe.Text = Format(decChe, "#,##0.00")
                txtDes.Focus()
            End If
        End If
    End Sub
    Private Sub txtChe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChe.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or _
               Char.IsControl(e.KeyChar) Or _
               e.KeyChar = "." Or _
               e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any nonzero deposit sends focus back to txtDep, the counterpart of txtDep_GotFocus.
    ''' </summary>
    Private Sub txtChe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChe.GotFocus
        If Val(txtDep.Text) = 0 Then
        Else
            txtDep.Focus()
        End If
    End Sub
    Private Sub txtChe_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDep.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on the description validates and commits the row. At least one amount must be nonzero,
    ''' and a cheque above zero needs a reference. Negative amounts pass both checks, because the
    ''' reference is asked for only when decChe &gt; 0.
    ''' </summary>
    Private Sub txtDes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            ErrorProv.SetError(txtDep, "")
            ErrorProv.SetError(txtChe, "")
            ErrorProv.SetError(txtRef, "")

            ' decDep and decChe are parsed here by Asigna_DepChe from the current text of the
            ' amount boxes.
            Asigna_DepChe()
            If decDep = 0 And decChe = 0 Then
                Beep()
                ErrorProv.SetError(txtDep, "El depósito o cheque, debe tener un valor mayor de cero")
                txtDep.Focus()
                Exit Sub
            End If

            If decChe > 0 Then
                If txtRef.Text = "" Then
                    Beep()
                    ErrorProv.SetError(txtRef, "Debe indicar una referencia en cheques")
                    txtRef.Focus()
                    Exit Sub
                Else
                    Proceso_Registrar()
                End If
            Else
                Proceso_Registrar()
            End If
        End If
    End Sub

    Private Sub txtDes_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDes.KeyPress
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtChe.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Opens the bank catalogue. An empty modClaveBan means nothing was picked; otherwise setting
    ''' the text raises TextChanged, which loads the account when the code is full length.
    ''' </summary>
    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub
    ''' <summary>
    ''' Relies on Option Strict Off to turn the box text into Decimal with the current culture.
    ''' Empty or unreadable text raises an exception and gives 0, so callers treat it like no
    ''' amount.
    ''' </summary>
    Private Sub Asigna_DepChe()
        Try
            decDep = txtDep.Text
        Catch ex As Exception
            decDep = 0
        End Try

        Try
            decChe = txtChe.Text
        Catch ex As Exception
            decChe = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first CbaBco row for the typed code and copies its columns by ordinal position: 1
    ''' name, 3 bank account, 4 ledger account, 5 currency flag, 7 logo file, 8 and 9 initial
    ''' balances, 10 intBan and 11 the reconciliation vector. Each read has its own Try, so a NULL
    ''' column falls back to a default instead of stopping the load.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False

            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            ' PreparaStr quotes the code. A blank code becomes NULL, and the comparison then
            ' matches no row under SQL Server's default ANSI_NULLS setting.
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = " + PreparaStr(txtBco.Text.Trim)
            cmdBan = New SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCba)
            darBan = cmdBan.ExecuteReader

            If darBan.HasRows Then
                If darBan.Read() Then
                    Try
                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch ex As Exception
                        lblNomBco.Text = ""
                    End Try
                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch ex As Exception
                        lblCtaBco.Text = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch ex As Exception
                        strCtaContab = "0"
                    End Try

                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch ex As Exception
                        strMon = "0"
                    End Try
                    ' "0" marks a peso account in blue and "1" a dollar account in green; any
                    ' other value keeps the caption and colours already shown.
                    Select Case strMon
                        Case "0"
                            lblCta.Text = "Cta Pesos"
                            lblCta.ForeColor = Color.Blue
                            lblCtaBco.ForeColor = Color.Blue
                        Case "1"
                            lblCta.Text = "Cta Dólares"
                            lblCta.ForeColor = Color.Green
                            lblCtaBco.ForeColor = Color.Green
                    End Select

                    ' The file name must also appear in cmbBan, which Proceso_CargarLogos fills.
                    ' The picture box is cleared before the old image is disposed, so it never
                    ' paints a disposed image, and disposing releases the previous logo file. A
                    ' missing file or name throws and leaves no logo.
                    Try
                        strBan = darBan.GetString(7).Trim
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)

                        PicLogoBanco.Image = Nothing
                        If imgLogo IsNot Nothing Then imgLogo.Dispose()
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch ex As Exception
                        imgLogo = Nothing
                    End Try

                    Try
                        decSalIniLib = darBan.GetDecimal(8)
                    Catch ex As Exception
                        decSalIniLib = 0
                    End Try

                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch ex As Exception
                        decSalIniBan = 0
                    End Try

                    ' January starts from the balance stored on CbaBco; later months take the
                    ' previous month's closing book balance from CbaSal.
                    If modMesOpe = "01" Then
                        decSalIni = decSalIniLib
                    Else
                        ' Runs while darBan is still open on cnnBDCba, which is why
                        ' Leer_SaldoInicial uses its own connection: a SqlConnection serves one
                        ' open reader at a time unless multiple active result sets are enabled.
                        Leer_SaldoInicial()
                    End If
                    lblSalIni.Text = Format(decSalIni, "#,##0.00")

                    Try
                        intBan = darBan.GetString(10).Trim
                    Catch ex As Exception
                        intBan = 0
                    End Try

                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch ex As Exception
                        strVecAud = StrDup(12, "0")
                    End Try
                    If Len(strVecAud) = 0 Then strVecAud = StrDup(12, "0")

                    ' Set last, so an exception caught by the outer handler leaves bolExisteBan
                    ' False, and TextChanged then reports the bank as unknown.
                    bolExisteBan = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()

            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Turns the operating month into the previous month's two-digit key, so "05" gives 4 and then
    ''' "04". It then reads column 2 of that CbaSal row into decSalIni; a missing row or NULL leaves
    ''' 0. Only called for months after January.
    ''' </summary>
    Private Sub Leer_SaldoInicial()

        strMesOpe = Val(CDbl(modMesOpe) - 1)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") + strMesOpe.Trim

        'leer CbaSal
        Try
            decSalIni = 0

            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()

            strSal = "SELECT * FROM CbaSal WHERE CbaSal_Bco = " + PreparaStr(txtBco.Text.Trim) + " AND CbaSal_Mes = " + PreparaStr(strMesOpe)
            cmdSal = New SqlCommand(strSal, cnnBDCbaSal)
            dapSal.SelectCommand = New SqlCommand(strSal, cnnBDCbaSal)
            darSal = cmdSal.ExecuteReader
            If darSal.HasRows Then
                If darSal.Read() Then
                    Try
                        decSalIni = darSal.GetDecimal(2)
                    Catch ex As Exception
                        decSalIni = 0
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdSal.Dispose()
            dapSal.Dispose()
            If darSal IsNot Nothing Then darSal.Close()

            cnnBDCbaSal.Close()
            cnnBDCbaSal.Dispose()
        End Try
        lblSalIni.Text = Format(decSalIni, "#,##0.00")
    End Sub
    ''' <summary>
    ''' Clearing txtBco raises TextChanged with an empty text, which is shorter than MaxLength and
    ''' so loads nothing. Transfer stays disabled until a bank is loaded.
    ''' </summary>
    Private Sub Inicializar_CamposTxt()
        PicLogoBanco.Image = Nothing
        lblCta.Text = "Cuenta"
        txtBco.Text = ""
        lblNomBco.Text = ""
        lblCtaBco.Text = ""
        lblSalIni.Text = ""
        lblSalFin.Text = ""
        lblTotDep.Text = ""
        lblTotChe.Text = ""

        tbaPrincipal.Buttons(8).Enabled = False

        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(False)

        bolNuevoCdx = True
    End Sub
    ''' <summary>
    ''' Opens cnnBDCba, runs strDatos once and closes the connection again. Errors are shown but not
    ''' passed on, so the caller carries on as if the statement ran. It must not be called while
    ''' cnnBDCba is already open, since Open on an open connection throws.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()

            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs strDatos on cnnBDCba as it stands, without opening or closing it, so many statements
    ''' share the connection Proceso_TransfMovimientos opened. Errors are only shown.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a SQL literal. Blank or whitespace-only text becomes NULL; otherwise single quotes
    ''' are doubled and the trimmed result is quoted, so " Bank's " becomes 'Bank''s'. Numbers pass
    ''' through as quoted text such as '12.50', and SQL Server converts them to the column type.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If

        strValor = Replace(strValor, "'", "''")

        PreparaStr = "'" & strValor.Trim & "'"
    End Function
    ''' <summary>
    ''' Dir with a pattern returns the first matching file name without its folder, and each Dir()
    ''' with no argument returns the next one until it returns an empty string. The names fill
    ''' cmbBan in the order Dir returns them. Any error, such as a missing folder, is swallowed and
    ''' leaves the list as built so far.
    ''' </summary>
    Private Sub Proceso_CargarLogos()
        Try

            strBan = strPF & modPathDirSie & modPathDirLog

            strBan = strBan & "\*.jpg"
            strBan = Dir(strBan)
            If Len(strBan) <> 0 Then
                cmbBan.Items.Add(strBan)
                Do
                    strBan = Dir()
                    If strBan = "" Then
                        Exit Do
                    Else
                        cmbBan.Items.Add(strBan)
                    End If
                Loop Until strBan = ""
            End If
            cmbBan.Text = ""
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' DataView.Delete on a row loaded from the database marks it Deleted, so Proceso_Grabar later
    ''' removes it from CbaLib; a row added in this session disappears at once. Nothing reaches the
    ''' database until Save.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        If grdCdx.CurrentRowIndex <> -1 Then

            Dim intRen As Integer = grdCdx.CurrentRowIndex
            ' Mono's DataGrid keeps a deleted last row as its current row and fails on the next
            ' move, so the current row steps back first.
            If intRen > 0 AndAlso intRen = davCdx.Count - 1 Then grdCdx.CurrentRowIndex = intRen - 1
            davCdx.Delete(intRen)
            '---
            Finalizar_ProcesoRegistrar()
            '---
            Exhibe_Totales()
            ' Reselects the last row, since Exhibe_Totales moved the current row while adding up,
            ' and enables Save for the pending delete.
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
            tbaPrincipal.Buttons(4).Enabled = True
        End If

        bolNuevoCdx = True
    End Sub
    ''' <summary>
    ''' Commits the row that grdCdx_Click loaded for editing. With bolNuevoCdx still False,
    ''' Proceso_Registrar overwrites the current grid row instead of adding one.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        If davCdx.Count > 0 Then grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Proceso_Registrar()
        ActivarInactivar_Grabar(True)
        bolNuevoCdx = True

        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Handles both Click and DoubleClick. The whole row is always selected, but read-only modes
    ''' stop after that. Otherwise the row's fields are loaded for editing, except for rows
    ''' transferred from accounting, which are refused so they stay equal to their source.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        intCRI = grdCdx.CurrentRowIndex
        If grdCdx.CurrentRowIndex = -1 Then Exit Sub
        grdCdx.CurrentRowIndex = intCRI
        grdCdx.Select(grdCdx.CurrentRowIndex)
        If modBan = "1" Then
            If modStaCnx = "1" Then Exit Sub
        End If
        If modSta = 1 Then Exit Sub

        If davCdx.Count > 0 Then

            Try
                datFec = davCdx.Item(grdCdx.CurrentRowIndex).Item("aFecL")
            Catch ex As Exception
                datFec = davCdx.Item(grdCdx.CurrentRowIndex).Item("aFecL")
                dtpFec.Value = DateSerial(modAno, datFec.Month, datFec.Day)
            End Try

            ' Row values are read by column name from the view, so vwLib must provide every column
            ' named here.
            strPolL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aPolL").ToString.Trim
            strCtaL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCtaL").ToString.Trim
            strNomL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aNomL").ToString.Trim
            strDesL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDesL").ToString.Trim
            strRefL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aRefL").ToString.Trim
            decDepL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDepL")
            decCheL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCheL")
            strErpL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aErpL").ToString.Trim
            strTrfL = davCdx.Item(grdCdx.CurrentRowIndex).Item("aTrfL").ToString.Trim

            ' A transferred row leaves bolNuevoCdx True and enables Transfer again, so the next
            ' entry becomes a new row instead of an edit.
            If strTrfL = "1" Then
                MessageBox.Show("Este registro fué transferido de Contabilidad" & vbCr & _
                                "No se permite modificar." & vbCr & _
                                "Debe modificarlo en Contabilidad.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ActivarInactivar_BotonesRegistro(False)
                tbaPrincipal.Buttons(8).Enabled = True
                bolNuevoCdx = True
                Exit Sub
            End If
            txtRef.Text = strRefL.Trim
            ' Setting the date raises ValueChanged and moves focus to txtDep; the txtRef.Focus at
            ' the end wins because it runs last.
            dtpFec.Value = datFec
            txtDep.Text = Format(decDepL, "#,##0.00")
            txtChe.Text = Format(decCheL, "#,##0.00")
            txtDes.Text = strDesL.Trim

            ActivarInactivar_BotonesRegistro(True)
            tbaPrincipal.Buttons(6).Enabled = True
            tbaPrincipal.Buttons(8).Enabled = False
            ' From here the next Proceso_Registrar edits this row in place.
            bolNuevoCdx = False
        Else

            tbaPrincipal.Buttons(6).Enabled = False
            tbaPrincipal.Buttons(8).Enabled = True
            bolNuevoCdx = True

        End If
        txtRef.Focus()
    End Sub
    ''' <summary>
    ''' Save, Print and Delete-books are switched together; callers pass whether the grid has any
    ''' rows.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
        tbaPrincipal.Buttons(6).Enabled = bolValor
        tbaPrincipal.Buttons(10).Enabled = bolValor
    End Sub
    ''' <summary>
    ''' Registra_EnGrid must read the entry boxes before Finalizar_ProcesoRegistrar clears them.
    ''' </summary>
    Private Sub Proceso_Registrar()
        Registra_EnGrid()
        Finalizar_ProcesoRegistrar()
        tbaPrincipal.Buttons(4).Enabled = True
        bolNuevoCdx = True
        txtRef.Focus()
    End Sub
    ''' <summary>
    ''' Clears the entry boxes and hides the row buttons. Save, Print and Delete-books are enabled
    ''' only while the view still has rows.
    ''' </summary>
    Private Sub Finalizar_ProcesoRegistrar()

        Inicializar_Registro()

        btnBorrar.Visible = False
        btnGrabar.Visible = False

        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
        bolNuevoCdx = True

    End Sub
    Private Sub Inicializar_Registro()
        txtRef.Text = ""
        ' Compares month and year. In September of year modAno with modMesOpe "09" the default is
        ' today, and otherwise it is day modDia of the operating month. The value must fall inside
        ' the range set by Rango_Fecha.
        If StrDup(2 - Len(Today.Month.ToString), "0") + Today.Month.ToString = modMesOpe AndAlso Today.Year = CInt(modAno) Then
            dtpFec.Value = Today.Date
        Else
            dtpFec.Value = DateSerial(modAno, CInt(modMesOpe), CInt(modDia))
        End If
        ' Clearing both amount boxes makes Val read 0, so neither GotFocus handler redirects focus
        ' on the next entry.
        txtDep.Text = ""
        txtChe.Text = ""
        txtDes.Text = ""
    End Sub
    ''' <summary>
    ''' Reads the entry boxes into the book-side fields and either appends a row to davCdx or
    ''' overwrites the grid's current row, depending on bolNuevoCdx. The change stays in tblCdx
    ''' until Proceso_Grabar. Totals are refreshed afterwards and the last row is selected.
    ''' </summary>
    Private Sub Registra_EnGrid()

        strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")

        Try
            decDepL = CDec(txtDep.Text)
        Catch ex As Exception
            decDepL = 0
        End Try

        Try
            decCheL = CDec(txtChe.Text)
        Catch ex As Exception
            decCheL = 0
        End Try

        strRefL = txtRef.Text.Trim
        ' Must follow the amount parsing, because Asignar_StrRefL tests decCheL: cheque references
        ' are zero-padded, and a deposit's reference is emptied.
        Asignar_StrRefL()
        strDesL = txtDes.Text.Trim
        strTrfL = "0"
        ' A new manual row is marked with origin "CBA" and transfer flag "0". Its bank and
        ' reconciliation columns start blank or zero, with type "0" and status "0", and all three
        ' dates are set to the book date.
        If bolNuevoCdx Then
            strPolL = ""
            strCtaL = ""
            strNomL = ""
            strErpL = "CBA"
            strTrfL = "0"

            strMesB = ""
            strDesB = ""
            strRefB = ""
            decDepB = 0
            decCheB = 0
            strErpB = ""
            strTrfB = ""

            strRef = ""
            strDes = ""
            decLib = 0
            decBan = 0
            strTip = "0"
            intDia = 0
            strSta = "0"

            Try
                ' AddNew followed by EndEdit appends a DataRow in the Added state to tblCdx, which
                ' dapCdx.Update later inserts.
                Dim drCdx As DataRowView = davCdx.AddNew()
                drCdx.BeginEdit()
                drCdx("aBco") = strBco
                drCdx("aMesL") = modMesOpe
                drCdx("aFecL") = dtpFec.Value.Date
                drCdx("aPolL") = strPolL
                drCdx("aCtaL") = strCtaL
                drCdx("aNomL") = strNomL
                drCdx("aDesL") = strDesL
                drCdx("aRefL") = strRefL
                drCdx("aDepL") = decDepL
                drCdx("aCheL") = decCheL
                drCdx("aErpL") = strErpL
                drCdx("aTrfL") = strTrfL

                drCdx("aMesB") = strMesB
                drCdx("aFecB") = dtpFec.Value.Date
                drCdx("aDesB") = strDesB
                drCdx("aRefB") = strRefB
                drCdx("aDepB") = decDepB
                drCdx("aCheB") = decCheB
                drCdx("aErpB") = strErpB
                drCdx("aTrfB") = strTrfB

                drCdx("aRef") = strRef
                drCdx("aFec") = dtpFec.Value.Date
                drCdx("aDes") = strDes
                drCdx("aLib") = decLib
                drCdx("aBan") = decBan
                drCdx("aTip") = strTip
                drCdx("aDia") = intDia
                drCdx("aSta") = strSta
                drCdx.EndEdit()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            ' Editing changes only the book-side date, description, reference and amounts, and
            ' marks the row as manual again; bank and reconciliation columns keep their values.
            Try
                davCdx.Item(grdCdx.CurrentRowIndex).BeginEdit()
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aFecL") = dtpFec.Value
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aDesL") = strDesL
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aRefL") = strRefL
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aDepL") = decDepL
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aCheL") = decCheL
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aErpL") = "CBA"
                davCdx.Item(grdCdx.CurrentRowIndex).Item("aTrfL") = "0"
                davCdx.Item(grdCdx.CurrentRowIndex).EndEdit()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        ' Exhibe_Totales leaves the grid's current row on the last row, so both branches below end
        ' up selecting the last row.
        Exhibe_Totales()

        If bolNuevoCdx Then
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        Else
            If davCdx.Count > 0 Then grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        ActivarInactivar_Grabar(True)
        bolNuevoCdx = True
    End Sub
    ''' <summary>
    ''' Adds aDepL and aCheL over the view's current rows by moving the grid's current row through
    ''' each one, so the grid ends on the last row. A DBNull amount fails the conversion and counts
    ''' as 0. Rows deleted but not yet saved are outside the view and no longer count.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDep = 0 : decTotChe = 0
        For intT = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intT
            Try
                decDep = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDepL")
            Catch ex As Exception
                decDep = 0
            End Try
            Try
                decChe = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCheL")
            Catch ex As Exception
                decChe = 0
            End Try
            decTotDep = decTotDep + decDep
            decTotChe = decTotChe + decChe
        Next
        lblTot.Text = davCdx.Count.ToString
        lblTotDep.Text = Format(decTotDep, "#,##0.00")
        lblTotChe.Text = Format(decTotChe, "#,##0.00")
        decTotDif = decTotDep - decTotChe
        ' The closing balance is the opening balance plus deposits minus cheques: 1,000.00 +
        ' 500.00 − 1,700.00 gives −200.00, which is shown in red.
        decSalFin = (decSalIni + decTotDep) - decTotChe

        If decSalFin < 0 Then lblSalFin.ForeColor = Color.Red Else lblSalFin.ForeColor = Color.Black
        lblSalFin.Text = Format(decSalFin, "#,##0.00")
    End Sub
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        txtRef.Enabled = bolValor
        dtpFec.Enabled = bolValor
        txtDep.Enabled = bolValor
        txtChe.Enabled = bolValor
        txtDes.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Returns the form to its waiting state: inputs cleared, grid rebound to an empty table, and
    ''' the bank code enabled for a new choice. Unsaved rows in the old DataSet are dropped.
    ''' </summary>
    Private Sub Proceso_cancelar()
        '8 de mayo de 2006
        Inicializar_CamposTxt()
        Inicializar_Registro()

        ActivarInactivar_Registro(False)
        Carga_FormatoCdx()

        btnBorrar.Visible = False
        btnGrabar.Visible = False
        '12 de julio
        txtBco.Enabled = True
        txtBco.Text = ""
        txtBco.Focus()

    End Sub
    ''' <summary>
    ''' Binds the grid to an empty table with vwLib's columns. strClave becomes "99", and MONTH
    ''' never returns 99, so Fill adds the schema but no rows, whatever strBco holds.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(2, "9")

        Try
            ' Clear empties every table of dasCdx, including rows not yet saved.
            dasCdx.Clear()

            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            strCdx = "SELECT * FROM vwLib WHERE aBco = " + PreparaStr(strBco.Trim) + " AND MONTH(aFecL)  = " + PreparaStr(strClave)

            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the month's rows for the typed bank from vwLib into a new DataSet, so earlier
    ''' unsaved changes are dropped. The filter is the bank code plus the month number: for
    ''' modMesOpe "05", SQL Server converts '05' to 5 before comparing it with MONTH(aFecL). The
    ''' view is then sorted by date and reference, totals are refreshed and the last row is
    ''' selected.
    ''' </summary>
    Private Sub Exhibe_Cdx()

        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            strCdx = "SELECT * FROM vwLib WHERE aBco = " + PreparaStr(txtBco.Text.Trim) + " AND MONTH(aFecL) = " + PreparaStr(modMesOpe)

            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCbaCdx)

            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
        davCdx.Sort = "aFecL, aRefL"
        Exhibe_Totales()

        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If

        Botones_ImprimeModifica()

    End Sub
    Private Sub Inicializar_Campos()
        Inicializar_CamposTxt()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub
    ''' <summary>
    ''' Hides the row buttons and enables Save, Print and Delete-books only when the view has rows.
    ''' </summary>
    Private Sub Inicializa_Registro()
        ActivarInactivar_BotonesRegistro(False)

        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If

    End Sub
    Private Sub ActivarInactivar_BotonesRegistro(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub
    Private Sub Inicializar_Tabla()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub
    ''' <summary>
    ''' Follows the same rule as Finalizar_ProcesoRegistrar: the three buttons are enabled only when
    ''' the loaded month has any rows.
    ''' </summary>
    Private Sub Botones_ImprimeModifica()

        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
            tbaPrincipal.Buttons(6).Enabled = True
            tbaPrincipal.Buttons(10).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
            tbaPrincipal.Buttons(6).Enabled = False
            tbaPrincipal.Buttons(10).Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Limits input to day 1 through day modDia of the operating month; modMesOpe "05" with modDia
    ''' 31 gives days 1 to 31 of month 5. The whole year is set first, so the month limits are
    ''' applied against a range that already contains them, since DateTimePicker rejects a MinDate
    ''' later than its MaxDate and the reverse. modAno, modMesOpe and modDia are converted
    ''' implicitly under Option Strict Off.
    ''' </summary>
    Private Sub Rango_Fecha()
        dtpFec.MinDate = New Date(modAno, 1, 1)
        dtpFec.MaxDate = New Date(modAno, 12, 31)

        dtpFec.MinDate = New Date(modAno, modMesOpe, 1)
        dtpFec.MaxDate = New Date(modAno, modMesOpe, modDia)
    End Sub
    ''' <summary>
    ''' Replaces the month's transferred book rows with the ledger's movements. Ledger rows are read
    ''' first, and a read error returns before anything is deleted. The old transferred rows are
    ''' then deleted, and cnnBDCba is opened once for all inserts. Each kept row is mapped by
    ''' Asigna_Campos and Asigna_Conciliacion and inserted by Grabar_MovLib. Afterwards the grid is
    ''' reloaded and the CbaSal balances are rewritten.
    ''' </summary>
    Private Sub Proceso_TransfMovimientos()
        'Borrar movimientos
        'NOTA:  Sin preguntar, borra los que transfirió de Contabilidad

        'Seleccionar movimientos de Auxiliar
        Leer_AuxiliarCnt()
        If bolErrorCnt Then Exit Sub

        ' Must run before cnnBDCba is opened below, because Actualiza_datos opens and closes that
        ' same connection.
        Borrar_MovLib()

        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()

        ' The progress bar gets one step per ledger row, whether the row is kept or skipped.
        intMax = davCnt.Count
        Parametros_ProgressBar()

        strBco = txtBco.Text.Trim
        decTotDepCnt = 0 : decTotCheCnt = 0
        For intI = 0 To davCnt.Count - 1
            PBar1.PerformStep()
            Try
                dr1 = dasCnt.Tables("tabCnt").Rows(intI)
                '-----------------------
                Asigna_Campos()
                '-----------------------

                If strTipPol = "PA" Or strTipPol = "" Then
                    '(19-feb-2008)

                Else
                    ' Rows whose policy type is "PA" or blank, and rows with no debit or credit,
                    ' are not written. Any exception inside the loop drops that single row with a
                    ' message.
                    If decDepL = 0 And decCheL = 0 Then
                    Else
                        ' Only rows that are written count toward decTotDepCnt and decTotCheCnt,
                        ' the totals Actualizar_Saldos uses for the closing balance when the
                        ' accounting link is active.
                        decTotDepCnt = decTotDepCnt + decDepL
                        decTotCheCnt = decTotCheCnt + decCheL
                        Asigna_Conciliacion()

                        Grabar_MovLib()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("No se transfirió la póliza " & strPolL & " Ref:" & strRefL & Chr(13) & ex.Message.ToString)
            End Try

        Next

        PBar1.Visible = False

        cnnBDCba.Close()
        cnnBDCba.Dispose()

        ' Reloading replaces the grid with what CbaLib now holds and recomputes decTotDep and
        ' decTotChe over all rows, manual ones included.
        Exhibe_Cdx()
        'Actualizar saldos inicial y final
        Actualizar_Saldos()

        ' After Actualizar_Saldos, decSalIniCnt holds either the ledger's opening balance or the
        ' one parsed from lblSalIni. The closing figure shown adds every row in the grid to it.
        lblSalIni.Text = Format(decSalIniCnt, "#,##0.00")

        decSalFin = (decSalIniCnt + decTotDep) - decTotChe
        If decSalFin < 0 Then lblSalFin.ForeColor = Color.Red Else lblSalFin.ForeColor = Color.Black
        lblSalFin.Text = Format(decSalFin, "#,##0.00")
        Beep()
        MessageBox.Show("Mes de " + modNomMes.Trim + " TRANSFERIDO", "Fin de proceso", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Deletes only rows flagged as transferred (CbaLib_TrfL '1') for the operating month and the
    ''' typed bank, reconciled or not; manual rows are left. The statement runs through
    ''' Actualiza_datos, which opens and closes cnnBDCba itself; assigning dapBan.DeleteCommand does
    ''' not run it.
    ''' </summary>
    Private Sub Borrar_MovLib()
        Try
            strBan = "DELETE CbaLib WHERE " + _
                   "CbaLib_MesL = " + PreparaStr(modMesOpe) + " AND " + _
                   "CbaLib_TrfL = " + PreparaStr(CStr(1)) + " AND " + _
                   "CbaLib_Bco = " + PreparaStr(txtBco.Text)
            dapBan.DeleteCommand = New SqlCommand(strBan, cnnBDCba)
            strDatos = strBan
            Actualiza_datos()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapBan.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the ledger rows for strCtaContab whose month equals the operating month; Val("05")
    ''' gives 5, so the literal is '5'. Any error sets bolErrorCnt, which stops the transfer before
    ''' the old rows are deleted.
    ''' </summary>
    Private Sub Leer_AuxiliarCnt()
        bolErrorCnt = False

        Try

            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            strCnt = "SELECT * FROM vwDiaGrl WHERE aCta = " + PreparaStr(strCtaContab) + " AND MONTH(aFec) = " + PreparaStr(CStr(Val(modMesOpe)))

            dapCnt.SelectCommand = New SqlCommand(strCnt, cnnBDCnt)

            dasCnt = New DataSet
            dapCnt.Fill(dasCnt, "tabCnt")
            datCnt = dasCnt.Tables("tabCnt")

            If Not dasCnt Is Nothing Then
                davCnt = New DataView
                davCnt = dasCnt.Tables("tabCnt").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolErrorCnt = True
        Finally
            dapCnt.Dispose()
            dasCnt.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Copies the current ledger row into the book-side fields. Each column has its own Try because
    ''' .Trim is a late-bound call and a DBNull value has no Trim, so a NULL becomes an empty string
    ''' or 0, and a missing date becomes today. Debit maps to deposit and credit to cheque. Every
    ''' transferred row is marked with origin "CNT", transfer flag "1", bank month "00" and bank
    ''' transfer flag "0".
    ''' </summary>
    Private Sub Asigna_Campos()

        Try
            datFecL = dr1.Item("aFec")
        Catch ex As Exception
            datFecL = Today.Date
        End Try
        strFechaG = Format(datFecL.Date, "yyyyMMdd")

        strMes = DateAndTime.Month(datFecL).ToString
        strMes = StrDup(2 - Len(strMes.Trim), "0") + strMes.Trim

        Try
            strPolL = dr1.Item("aCve").Trim
        Catch ex As Exception
            strPolL = ""
        End Try
        Try
            strCtaL = dr1.Item("aCta").Trim
        Catch ex As Exception
            strCtaL = ""
        End Try
        Try
            strNomL = dr1.Item("aNom").Trim
        Catch ex As Exception
            strNomL = ""
        End Try
        Try
            strDesL = dr1.Item("aDes").Trim
        Catch ex As Exception
            strDesL = ""
        End Try
        Try
            decDepL = dr1.Item("aDeb")
        Catch ex As Exception
            decDepL = 0
        End Try
        Try
            decCheL = dr1.Item("aHab")
        Catch ex As Exception
            decCheL = 0
        End Try
        Try
            strRefL = dr1.Item("aRef").Trim
        Catch ex As Exception
            strRefL = ""
        End Try
        Try
            strTipPol = dr1.Item("aTip")
        Catch ex As Exception
            strTipPol = ""
        End Try
        ' Runs after decCheL is set, so only credit rows keep a reference.
        Asignar_StrRefL()
        strErpL = "CNT"
        strTrfL = "1"
        strMesB = "00"

        datFecB = datFecL
        strDesB = ""
        strRefB = ""
        decDepB = 0
        decCheB = 0
        strErpB = ""
        strTrfB = "0"
        intDia = 0
        strSta = "0"

    End Sub
    ''' <summary>
    ''' Fills the reconciliation columns from the book side. A positive debit gives type "3" with
    ''' the deposit amount; anything else gives type "4" with the cheque amount. A debit of 0 and a
    ''' credit of 250 give decLib 250 and strTip "4". The bank amount starts at 0.
    ''' </summary>
    Private Sub Asigna_Conciliacion()
        strRef = strRefL
        datFec = datFecL
        strDes = strDesL

        If decDepL > 0 Then
            decLib = decDepL
            decBan = 0
            strTip = "3" 'Depósito
        Else
            decLib = decCheL
            decBan = 0
            strTip = "4" 'Cheque
        End If
    End Sub
    ''' <summary>
    ''' A cheque reference "4521" becomes "0000004521". Deposits and zero cheques get an empty
    ''' reference, which PreparaStr later sends as NULL.
    ''' </summary>
    Private Sub Asignar_StrRefL()
        If decCheL > 0 Then
            If Len(strRefL.Trim) > 0 Then
                ' A reference longer than 10 characters makes StrDup throw. During transfer, the
                ' loop's catch then drops that row with a message.
                strRefL = StrDup(10 - Len(strRefL.Trim), "0") + strRefL.Trim
            Else
                strRefL = ""
            End If
        Else
            strRefL = ""
        End If
    End Sub
    ''' <summary>
    ''' Inserts one transferred row with a positional VALUES list, so the 28 values must keep
    ''' CbaLib's column order, the same order Proceso_Grabar names explicitly. All three date
    ''' columns get strFechaG, whose yyyyMMdd form SQL Server reads the same under any language
    ''' setting. Amounts use InvariantCulture, so the decimal separator is a period and 1234.5 goes
    ''' out as '1234.5'. Empty text becomes NULL through PreparaStr, while zero amounts stay '0'.
    ''' </summary>
    Private Sub Grabar_MovLib()
        Try
            '9 enero 2008
            strBan = "INSERT INTO CbaLib VALUES " + _
                "(" + _
                PreparaStr(txtBco.Text.Trim) + "," + _
                PreparaStr(modMesOpe) + "," + _
                PreparaStr(strFechaG) + "," + _
                PreparaStr(strPolL) + "," + _
                PreparaStr(strCtaL) + "," + _
                PreparaStr(strNomL) + "," + _
                PreparaStr(strDesL) + "," + _
                PreparaStr(strRefL) + "," + _
                PreparaStr(decDepL.ToString(InvariantCulture)) + "," + _
                PreparaStr(decCheL.ToString(InvariantCulture)) + "," + _
                PreparaStr(strErpL) + "," + _
                PreparaStr(strTrfL) + "," + _
                PreparaStr(strMesB) + "," + _
                PreparaStr(strFechaG) + "," + _
                PreparaStr(strDesB) + "," + _
                PreparaStr(strRefB) + "," + _
                PreparaStr(decDepB.ToString(InvariantCulture)) + "," + _
                PreparaStr(decCheB.ToString(InvariantCulture)) + "," + _
                PreparaStr(strErpB) + "," + _
                PreparaStr(strTrfB) + "," + _
                PreparaStr(strRef) + "," + _
                PreparaStr(strFechaG) + "," + _
                PreparaStr(strDes) + "," + _
                PreparaStr(decLib.ToString(InvariantCulture)) + "," + _
                PreparaStr(decBan.ToString(InvariantCulture)) + "," + _
                PreparaStr(strTip) + "," + _
                PreparaStr(CStr(intDia)) + "," + _
                PreparaStr(strSta) + ")"

            dapCba.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
            strDatos = strBan
            ' The statement runs on the already open cnnBDCba; errors there are shown and the loop
            ' continues.
            Actualiza_datos2()
        Catch ex As Exception
        Finally
            dapBan.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes every pending change in tblCdx to CbaLib with one dapCdx.Update. Added rows go
    ''' through the insert, Modified rows through the update and Deleted rows through the delete,
    ''' the last two keyed by aCon. Parameters take their values from the columns named as
    ''' SourceColumn, so tblCdx must carry those columns. On success the balances are rewritten and
    ''' the form resets; on failure a message is shown and nothing after the catch runs.
    ''' </summary>
    Private Sub Proceso_Grabar()
        bolGrabar = False
        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            'Inserción de registros
            Dim cmdInsert As New SqlCommand("Insert CbaLib " + _
                "(CbaLib_Bco," + _
                "CbaLib_MesL," + _
                "CbaLib_FecL," + _
                "CbaLib_PolL," + _
                "CbaLib_CtaL," + _
                "CbaLib_NomL," + _
                "CbaLib_DesL," + _
                "CbaLib_RefL," + _
                "CbaLib_DepL," + _
                "CbaLib_CheL," + _
                "CbaLib_ErpL," + _
                "CbaLib_TrfL," + _
                "CbaLib_MesB," + _
                "CbaLib_FecB," + _
                "CbaLib_DesB," + _
                "CbaLib_RefB," + _
                "CbaLib_DepB," + _
                "CbaLib_CheB," + _
                "CbaLib_ErpB," + _
                "CbaLib_TrfB, " + _
                "CbaLib_Ref, " + _
                "CbaLib_Fec, " + _
                "CbaLib_Des, " + _
                "CbaLib_Lib, " + _
                "CbaLib_Ban, " + _
                "CbaLib_Tip, " + _
                "CbaLib_Dia, " + _
                "CbaLib_Sta)" + _
                "values " + _
                "(@aBco," + _
                "@aMesL," + _
                "@aFecL," + _
                "@aPolL," + _
                "@aCtaL," + _
                "@aNomL," + _
                "@aDesL," + _
                "@aRefL," + _
                "@aDepL," + _
                "@aCheL," + _
                "@aErpL," + _
                "@aTrfL," + _
                "@aMesB," + _
                "@aFecB," + _
                "@aDesB," + _
                "@aRefB," + _
                "@aDepB," + _
                "@aCheB," + _
                "@aErpB," + _
                "@aTrfB," + _
                "@aRef," + _
                "@aFec," + _
                "@aDes," + _
                "@aLib," + _
                "@aBan," + _
                "@aTip," + _
                "@aDia," + _
                "@aSta)")

            ' The sizes limit the text sent per column, for example 12 characters for references
            ' and 150 for descriptions. The insert leaves out CbaLib_Con.
            cmdInsert.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdInsert.Parameters.Add("@aMesL", SqlDbType.Char, 2, "aMesL")
            cmdInsert.Parameters.Add("@aFecL", SqlDbType.DateTime, 8, "aFecL")
            cmdInsert.Parameters.Add("@aPolL", SqlDbType.Char, 10, "aPolL")
            cmdInsert.Parameters.Add("@aCtaL", SqlDbType.Char, 19, "aCtaL")
            cmdInsert.Parameters.Add("@aNomL", SqlDbType.Char, 100, "aNomL")
            cmdInsert.Parameters.Add("@aDesL", SqlDbType.Char, 150, "aDesL")
            cmdInsert.Parameters.Add("@aRefL", SqlDbType.Char, 12, "aRefL")
            cmdInsert.Parameters.Add("@aDepL", SqlDbType.Decimal, 9, "aDepL")
            cmdInsert.Parameters.Add("@aCheL", SqlDbType.Decimal, 9, "aCheL")
            cmdInsert.Parameters.Add("@aErpL", SqlDbType.Char, 3, "aErpL")
            cmdInsert.Parameters.Add("@aTrfL", SqlDbType.Char, 1, "aTrfL")
            cmdInsert.Parameters.Add("@aMesB", SqlDbType.Char, 2, "aMesB")
            cmdInsert.Parameters.Add("@aFecB", SqlDbType.DateTime, 8, "aFecB")
            cmdInsert.Parameters.Add("@aDesB", SqlDbType.Char, 150, "aDesB")
            cmdInsert.Parameters.Add("@aRefB", SqlDbType.Char, 12, "aRefB")
            cmdInsert.Parameters.Add("@aDepB", SqlDbType.Decimal, 9, "aDepB")
            cmdInsert.Parameters.Add("@aCheB", SqlDbType.Decimal, 9, "aCheB")
            cmdInsert.Parameters.Add("@aErpB", SqlDbType.Char, 3, "aErpB")
            cmdInsert.Parameters.Add("@aTrfB", SqlDbType.Char, 1, "aTrfB")
            cmdInsert.Parameters.Add("@aRef", SqlDbType.Char, 12, "aRef")
            cmdInsert.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsert.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsert.Parameters.Add("@aLib", SqlDbType.Decimal, 9, "aLib")
            cmdInsert.Parameters.Add("@aBan", SqlDbType.Decimal, 9, "aBan")
            cmdInsert.Parameters.Add("@aTip", SqlDbType.Char, 1, "aTip")
            cmdInsert.Parameters.Add("@aDia", SqlDbType.Int, 4, "aDia")
            cmdInsert.Parameters.Add("@aSta", SqlDbType.Char, 1, "aSta")

            cmdInsert.Connection = cnnBDCbaCdx
            dapCdx.InsertCommand = cmdInsert

            'Actualización de registros
            Dim cmdUpdate As New SqlCommand("Update CbaLib Set " + _
                "CbaLib_Bco = @aBco, " + _
                "CbaLib_MesL = @aMesL, " + _
                "CbaLib_FecL = @aFecL, " + _
                "CbaLib_PolL = @aPolL, " + _
                "CbaLib_CtaL = @aCtaL, " + _
                "CbaLib_NomL = @aNomL, " + _
                "CbaLib_DesL = @aDesL, " + _
                "CbaLib_RefL = @aRefL, " + _
                "CbaLib_DepL = @aDepL, " + _
                "CbaLib_CheL = @aCheL, " + _
                "CbaLib_ErpL = @aErpL, " + _
                "CbaLib_TrfL = @aTrfL, " + _
                "CbaLib_MesB = @aMesB, " + _
                "CbaLib_FecB = @aFecB, " + _
                "CbaLib_DesB = @aDesB, " + _
                "CbaLib_RefB = @aRefB, " + _
                "CbaLib_DepB = @aDepB, " + _
                "CbaLib_CheB = @aCheB, " + _
                "CbaLib_ErpB = @aErpB, " + _
                "CbaLib_TrfB = @aTrfB, " + _
                "CbaLib_Ref = @aRef, " + _
                "CbaLib_Fec = @aFec, " + _
                "CbaLib_Des = @aDes, " + _
                "CbaLib_Lib = @aLib, " + _
                "CbaLib_Ban = @aBan, " + _
                "CbaLib_Tip = @aTip, " + _
                "CbaLib_Dia = @aDia, " + _
                "CbaLib_Sta = @aSta " + _
                "Where CbaLib_Con=@aCon")

            ' aCon identifies the stored row; it comes from the view's aCon column and is the only
            ' key the update and delete use.
            cmdUpdate.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdUpdate.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdUpdate.Parameters.Add("@aMesL", SqlDbType.Char, 2, "aMesL")
            cmdUpdate.Parameters.Add("@aFecL", SqlDbType.DateTime, 8, "aFecL")
            cmdUpdate.Parameters.Add("@aPolL", SqlDbType.Char, 10, "aPolL")
            cmdUpdate.Parameters.Add("@aCtaL", SqlDbType.Char, 19, "aCtaL")
            cmdUpdate.Parameters.Add("@aNomL", SqlDbType.Char, 100, "aNomL")
            cmdUpdate.Parameters.Add("@aDesL", SqlDbType.Char, 150, "aDesL")
            cmdUpdate.Parameters.Add("@aRefL", SqlDbType.Char, 12, "aRefL")
            cmdUpdate.Parameters.Add("@aDepL", SqlDbType.Decimal, 9, "aDepL")
            cmdUpdate.Parameters.Add("@aCheL", SqlDbType.Decimal, 9, "aCheL")
            cmdUpdate.Parameters.Add("@aErpL", SqlDbType.Char, 3, "aErpL")
            cmdUpdate.Parameters.Add("@aTrfL", SqlDbType.Char, 1, "aTrfL")
            cmdUpdate.Parameters.Add("@aMesB", SqlDbType.Char, 2, "aMesB")
            cmdUpdate.Parameters.Add("@aFecB", SqlDbType.DateTime, 8, "aFecB")
            cmdUpdate.Parameters.Add("@aDesB", SqlDbType.Char, 150, "aDesB")
            cmdUpdate.Parameters.Add("@aRefB", SqlDbType.Char, 12, "aRefB")
            cmdUpdate.Parameters.Add("@aDepB", SqlDbType.Decimal, 9, "aDepB")
            cmdUpdate.Parameters.Add("@aCheB", SqlDbType.Decimal, 9, "aCheB")
            cmdUpdate.Parameters.Add("@aErpB", SqlDbType.Char, 3, "aErpB")
            cmdUpdate.Parameters.Add("@aTrfB", SqlDbType.Char, 1, "aTrfB")
            cmdUpdate.Parameters.Add("@aRef", SqlDbType.Char, 12, "aRef")
            cmdUpdate.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdUpdate.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdUpdate.Parameters.Add("@aLib", SqlDbType.Decimal, 9, "aLib")
            cmdUpdate.Parameters.Add("@aBan", SqlDbType.Decimal, 9, "aBan")
            cmdUpdate.Parameters.Add("@aTip", SqlDbType.Char, 1, "aTip")
            cmdUpdate.Parameters.Add("@aDia", SqlDbType.Int, 4, "aDia")
            cmdUpdate.Parameters.Add("@aSta", SqlDbType.Char, 1, "aSta")

            cmdUpdate.Connection = cnnBDCbaCdx
            dapCdx.UpdateCommand = cmdUpdate

            Dim cmdDelete As New SqlCommand("Delete CbaLib Where CbaLib_Con=@aCon")
            cmdDelete.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")

            cmdDelete.Connection = cnnBDCbaCdx
            dapCdx.DeleteCommand = cmdDelete

            ' cnnBDCbaCdx is already open here, and rows in the Unchanged state produce no
            ' statement.
            dapCdx.Update(dasCdx, "tblCdx")
            bolGrabar = True
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            Exit Sub
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
        Actualizar_Saldos()
        Proceso_cancelar()
    End Sub
    ''' <summary>
    ''' Rewrites the book balances in CbaSal. With the accounting link active, the opening balance
    ''' comes from a ledger procedure and the closing one adds the transferred totals; otherwise
    ''' both are parsed back from the labels. For months after January the opening value goes into
    ''' the previous month's row, and the closing value always goes into the current month's row, so
    ''' month "03" writes rows "02" and "03".
    ''' </summary>
    Private Sub Actualizar_Saldos()
        'obtener saldos
        '**************
        'Calcular 
        '=====================================================================
        If CDbl(modStaCnx) = 1 Then
            ' cnnBDCnt stays open across Calcular_SaldosCnt because Leer_SaldoInicialCnt runs its
            ' command on it without opening it.
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            Calcular_SaldosCnt()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()

            decSalIniCnt = decIni
            ' decTotDepCnt and decTotCheCnt hold the totals of the last transfer run in this
            ' session, or zero if none ran.
            decSalFinCnt = (decSalIniCnt + decTotDepCnt) - decTotCheCnt
        Else
            Try
                ' The labels hold text formatted with "#,##0.00"; unreadable or empty text gives
                ' 0.
                decSalIniCnt = CDec(lblSalIni.Text)
            Catch ex As Exception
                decSalIniCnt = 0
            End Try
            Try
                decSalFinCnt = CDec(lblSalFin.Text)
            Catch ex As Exception
                decSalFinCnt = 0
            End Try
        End If
        If modMesOpe = "01" Then
        Else
            strMesOpe = Val(CDbl(modMesOpe) - 1)
            strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") + strMesOpe.Trim

            'actualizar CbaSal
            strBan = "UPDATE CbaSal SET " + _
                     "CbaSal_Lib = " + PreparaStr(decSalIniCnt.ToString(InvariantCulture)) + _
                     " WHERE " + _
                     "CbaSal_Bco = " + PreparaStr(txtBco.Text) + " AND " + _
                     "CbaSal_Mes = " + PreparaStr(strMesOpe)
            dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
            strDatos = strBan
            Actualiza_datos()

        End If
        ' Val drops any leading zero and StrDup puts it back, so "3" and "03" both give "03".
        strMesOpe = Val(modMesOpe)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") + strMesOpe.Trim

        'actualizar CbaSal
        strBan = "UPDATE CbaSal SET " + _
                 "CbaSal_Lib = " + PreparaStr(decSalFinCnt.ToString(InvariantCulture)) + _
                 " WHERE " + _
                 "CbaSal_Bco = " + PreparaStr(txtBco.Text) + " AND " + _
                 "CbaSal_Mes = " + PreparaStr(strMesOpe)
        ' Only existing CbaSal rows change; an UPDATE that matches no row writes nothing.
        dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
        strDatos = strBan
        Actualiza_datos()
    End Sub

    ''' <summary>
    ''' Builds the EXEC for the opening balance. January calls the sp_SalIni0 family with the
    ''' account only; later months call the sp_SalIni1 family with the previous month number first,
    ''' so "05" passes '4'. The suffix follows the account length: 4 none, 9 A1, 14 A2, 19 A3. Any
    ''' other length runs nothing, and decIni keeps its earlier value.
    ''' </summary>
    Private Sub Calcular_SaldosCnt()

        If modMesOpe = "01" Then
            Select Case Len(strCtaContab)
                Case 4
                    strIni = "EXEC sp_SalIni0 " + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 9
                    strIni = "EXEC sp_SalIni0A1 " + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 14
                    strIni = "EXEC sp_SalIni0A2 " + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 19
                    strIni = "EXEC sp_SalIni0A3 " + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
            End Select
        Else
            Select Case Len(strCtaContab)
                Case 4
                    strIni = "EXEC sp_SalIni1 " + PreparaStr(CStr(Val(modMesOpe) - 1)) + "," + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 9
                    strIni = "EXEC sp_SalIni1A1 " + PreparaStr(CStr(Val(modMesOpe) - 1)) + "," + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 14
                    strIni = "EXEC sp_SalIni1A2 " + PreparaStr(CStr(Val(modMesOpe) - 1)) + "," + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
                Case 19
                    strIni = "EXEC sp_SalIni1A3 " + PreparaStr(CStr(Val(modMesOpe) - 1)) + "," + PreparaStr(strCtaContab)
                    Leer_SaldoInicialCnt()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, and the implicit conversion stores
    ''' it in decIni. No row gives Nothing, which converts to 0. A DBNull result fails the
    ''' conversion, shows the message and leaves decIni unchanged.
    ''' </summary>
    Private Sub Leer_SaldoInicialCnt()
        'Saldo Inicial
        Try
            cmdIni = New SqlCommand(strIni, cnnBDCnt)
            decIni = cmdIni.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdIni.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' One step per ledger row; with zero rows, Maximum and Value are both 0.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    'prueba de conexión a la contabilidad
    Private Sub Conexion_a_Contabilidad()
        Dim strMsgError As String
        strMsgError = PruebaConexion_BDCnt()
        If strMsgError <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " + modstrBDCnt + " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." + vbCr + "Sin conexión a la Base de Datos.")
            staCnx = "0"
            modIntCnx = 0
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " + modstrBDCnt + " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." + vbCr + "Con conexión a la Base de Datos.")
            staCnx = "1"
        End If

        If Mid(modVecCba, 10, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " + modstrBDCnt + " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." + vbCr + "La conexión a la Base de Datos está " + vbCr + "inactivada en forma manual." + vbCr + "Opción en parámetros.")
            staCnx = "0"
        End If

        modStaCnx = staCnx
    End Sub

    ''' <summary>
    ''' Returns an empty string when the connection opens, or the exception's message when it fails;
    ''' the connection is closed and disposed either way. An already open connection counts as
    ''' success without a new test.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                PruebaConexion_BDCnt = ""
            Catch objError As Exception
                PruebaConexion_BDCnt = objError.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
            Exit Function
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Sets bolMesConc when the operating month may not take movements. Nothing is checked when the
    ''' month is the last reconciled one. Otherwise the month is blocked if the next month is
    ''' already reconciled, or if any month is reconciled and the previous month is not. January has
    ''' no previous-month check and December no next-month check. With "111000000000", month 05 is
    ''' blocked because position 4 is "0", month 04 passes, and month 03 passes as the last
    ''' reconciled month.
    ''' </summary>
    Private Sub Validar_MesConciliado()
        bolMesConc = False

        '******
        'se buscó el último*******
        intUlt = 0
        For intI = 1 To 12
            If Mid(strVecAud, 12 - intI + 1, 1) = "1" Then
                intUlt = 12 - intI + 1
                Exit For
            End If
        Next

        intNumAud = 0 'tiene cual de mes conciliado
        For intI = 1 To 12
            ' Val of each character adds up the reconciled months: "111000000000" gives 3.
            intNumAud = intNumAud + Val(Mid(strVecAud, intI, 1)) '<--cambio dic 2017
        Next
        '*****************************

        'Si es el mes seleccionado diferente del último conciliado
        If Val(modMesOpe) <> intUlt Then

            '21sep
            Select Case Val(modMesOpe)
                Case 1  '<--cambio dic 2017
                    If (Mid(strVecAud, Val(modMesOpe) + 1, 1)) = "1" Then
                        MessageBox.Show("No se permiten movimientos, porque " + vbCr + "el mes siguiente ya está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        bolMesConc = True
                    End If
                '--------------------------------
                Case 2, 3, 4, 5, 6, 7, 8, 9, 10, 11    'cambio dic 2017
                    ' Both checks can fire in one call, showing two messages.
                    If (Mid(strVecAud, Val(modMesOpe) + 1, 1)) = "1" Then
                        MessageBox.Show("No se permiten movimientos, porque " + vbCr + "el mes siguiente ya está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        bolMesConc = True
                    End If
                    If intNumAud > 0 Then
                        If (Mid(strVecAud, Val(modMesOpe) - 1, 1)) <> "1" Then
                            MessageBox.Show("No se permiten movimientos, porque " + vbCr + "el mes anterior no está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            bolMesConc = True
                        End If
                    End If '<--cambio dic 2017
                Case 12  '<--cambio dic 2017
                    If intNumAud > 0 Then
                        If (Mid(strVecAud, Val(modMesOpe) - 1, 1)) <> "1" Then
                            MessageBox.Show("No se permiten movimientos, porque " + vbCr + "el mes anterior no está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            bolMesConc = True
                        End If
                    End If
            End Select
            '---------------------------------------------
        End If

    End Sub
End Class
