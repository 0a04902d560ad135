' Maintains the book-side reconciliation items of one bank account. After a three-digit bank code
' is typed, Leer_CtaBco reads the CbaBco row and the month flags are checked. Exhibe_Cdx then
' loads that bank's vwLib rows with aSta "1" into davCdx, the DataView bound to grdCdx. Rows typed
' in the entry fields are added or edited only in davCdx, through Proceso_Registrar and
' Registra_EnGrid, and reach CbaLib when the toolbar Save runs Proceso_Grabar, whose DataAdapter
' turns added, modified and deleted rows into parameterized statements. The transfer button
' instead reads the month's ledger lines from vwDiaGrl and writes them straight to CbaLib with
' aTrfL "1", after deleting earlier transferred rows. Many form-level fields act as a one-row
' buffer that Asigna_Campos or Registra_EnGrid fill, Asigna_Conciliacion extends and Grabar_MovLib
' or a grid row consumes, so those calls must keep that order for each row.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Public Class frmCba_ManLibParConc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company logo helper: Load asks it to read the logo and then takes clase_imgLogo for PicLogo.
    ''' </summary>
    Dim claExhibeLogo As New claseExhibeLogo

#Region "Declaración variables de conexión"
    'Objetos bases de datos
    Private cnnBDCbaCdx As New SqlClient.SqlConnection
    Private cnnBDCbaSal As New SqlClient.SqlConnection
    Private cnnBDCnt As New SqlClient.SqlConnection
#End Region

    ''' <summary>
    ''' Both dialogs are created once with the form and reopened with ShowDialog, so they keep their
    ''' state between uses; the bank catalog hands its choice back through modClaveBan, and the
    ''' Print case sets module variables before showing frmImp.
    ''' </summary>
    Private frmConCatBan As New frmCba_ConsultarBancos
    Private frmImp As New frmCba_ImpReportes

#Region "Declaración de objetos Sql server para colecciones"

    'Objetos bases de datos
    Private cnnBDCba As New SqlClient.SqlConnection

    'Objetos para colección: tabla bancos
    Private dapCba As New SqlClient.SqlDataAdapter
    Private darCba As SqlClient.SqlDataReader
    Private cmdCba As New SqlClient.SqlCommand

    'Objetos para colección: tabla cdx de bancos
    Private davCdx As New DataView
    Private dapCdx As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Holds table tblCdx, whose DefaultView becomes davCdx, the view bound to grdCdx; edits made
    ''' through davCdx change these rows, and their row states (Added, Modified, Deleted) are what
    ''' dapCdx.Update in Proceso_Grabar turns into INSERT, UPDATE and DELETE. Row positions used by
    ''' the grid follow the view's sort, not the table order.
    ''' </summary>
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    Private cmdCdx As New SqlClient.SqlCommand
    Private darCdx As SqlClient.SqlDataReader

    'Objetos para colección: tabla cnt
    Private dapCnt As New SqlClient.SqlDataAdapter
    Private cmdCnt As New SqlClient.SqlCommand
    Private darCnt As SqlClient.SqlDataReader
    ''' <summary>
    ''' Holds the month's ledger lines in table tabCnt, filled by Leer_AuxiliarCnt and read row by
    ''' row in Proceso_TransfMovimientos.
    ''' </summary>
    Private dasCnt As New DataSet
    Private datCnt As New DataTable
    Private davCnt As New DataView
    Private strCnt As String

    'Objetos para colección: bancos
    Dim dapBan As New SqlClient.SqlDataAdapter
    Dim cmdBan As New SqlClient.SqlCommand
    Private darBan As SqlClient.SqlDataReader
    Private dasBan As New DataSet
    Private datBan As New DataTable
    Private davBan As New DataView
    Private strBan As String

    'Objetos para colección: saldos iniciales
    Private dapSal As New SqlClient.SqlDataAdapter
    Private cmdSal As New SqlClient.SqlCommand
    Private darSal As SqlClient.SqlDataReader
    Private dasSal As New DataSet
    Private strSal As String
    Private cmdIni As New SqlClient.SqlCommand
    Private strIni As String
    Private strPrm As String

    Dim cmdDatos As New SqlCommand
    Private darDatos As SqlClient.SqlDataReader
    Private strDatos As String

    ''' <summary>
    ''' Declared without a type, so it holds the DialogResult as Object; comparing it with
    ''' MsgBoxResult.Yes works because both enumerations give Yes the same value.
    ''' </summary>
    Private Respuesta


    Private ctrlVecMes(12) As CheckBox

#End Region

    ''' <summary>
    ''' Carga_FormatoCdx overwrites this with "99" before using it as the month filter.
    ''' </summary>
    Private strClave As String = "0001"

    Private bolExisteRegistro As Boolean
    Private bolExisteBan As Boolean
    Private bolNuevoCdx As Boolean
    Private bolGrabar As Boolean
    ''' <summary>
    ''' intI is shared by the month scans in txtBco_TextChanged and the transfer loop; neither calls
    ''' the other, so the reuse does not clash.
    ''' </summary>
    Private intI, intK As Integer
    Private intMes As Integer

    Private strNum As String
    Private strMes As String
    Private strMon As String
    Private strFechaG As String

    ''' <summary>
    ''' Opening book and bank balances read from CbaBco columns 8 and 9; the book balance becomes
    ''' decSalIni when the operating month is "01".
    ''' </summary>
    Private decSalIniLib, decSalIniBan As Decimal
    Private bolErrorNum As Boolean
    Private bolErrorCnt As Boolean
    Private imgLogo As Image
    Private strPF As String
    Private intCRI As Integer
    Private intMax As Integer
    Private intT As Integer
    Private intBan As Integer
    Private dr1 As DataRow
    Private dr2 As DataRow
    Private strCtaContab As String
    Private strMesOpe As String
    Private strFiltro As String
    Private strBco As String

    ''' <summary>
    ''' decSalIni is the month's opening balance and decSalFin its closing balance, decSalIni +
    ''' decTotDep - decTotChe, recomputed by Exhibe_Totales and handed to the report. decDep and
    ''' decChe are scratch values that both the entry handlers and Exhibe_Totales overwrite.
    ''' </summary>
    Private decDep, decChe, decTotDep, decTotChe, decTotDif, decSalIni, decSalFin, decSalIniCnt, decSalFinCnt As Decimal
    Private decI, decDeb, decHab, decF, decIni, decFin As Decimal

    ''' <summary>
    ''' One-row buffer: fields ending in L fill the aXxxL columns, those ending in B the aXxxB
    ''' columns, and the plain ones (strRef, datFec, strDes, decLib, decBan, strTip) the aRef, aFec,
    ''' aDes, aLib, aBan and aTip columns. Registra_EnGrid or Asigna_Campos load them,
    ''' Asigna_Conciliacion derives the plain ones, then a grid row or Grabar_MovLib consumes them.
    ''' </summary>
    Private decDepL, decCheL, decDepB, decCheB, decLib, decBan As Decimal
    Private datFecL, datFecB, datFec As Date
    Private strMesL, strCtaL, strDesL, strNomL, strPolL, strRefL, strErpL, strTrfL As String
    Private strMesB, strCtaB, strDesB, strNomB, strPolB, strRefB, strErpB, strTrfB As String
    Private strCta, strDes, strNom, strPol, strRef, strErp, strSta, strTip, strTipPol As String
    ''' <summary>
    ''' intNumAud counts the months flagged "1" in strVecAud and intUlt is the highest such month,
    ''' both computed in txtBco_TextChanged; intDias is written to the aDia column as 0.
    ''' </summary>
    Private intDias, intNumAud, intUlt As Integer
    ''' <summary>
    ''' strVecAud holds one character per month, position n for month n, read from CbaBco column 11;
    ''' "1" marks a month that the month checks treat as already reconciled.
    ''' </summary>
    Private strVecAud, strMesX As String

    ''' <summary>
    ''' The logo combo is filled here because Leer_CtaBco later picks a bank's logo from its items,
    ''' and the grid is bound to the empty-month layout before any bank is chosen. The closing
    ''' connection test sets modStaCnx, which grdCdx_Click checks before letting a row be edited.
    ''' </summary>
    Private Sub frmCba_ManLibParConc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Obtiene ubicación de logos
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        ' On a 64-bit processor the logos are looked up under Program Files (x86), otherwise under
        ' Program Files; strPF is the prefix for both the logo scan and each bank's logo file.
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        'Exhibe logo del módulo
        claExhibeLogo.clase_ExhibeLogo()                       'Lee logo de la empresa
        PicLogo.Image = claExhibeLogo.clase_imgLogo            'Asigna logo de la empresa

        Proceso_CargarLogos()

        'Inicializa campos de datos
        Inicializar_CamposTxt()
        Inicializar_Registro()

        strBco = "000"
        Carga_FormatoCdx()

        ActivarInactivar_Registro(False)
        btnBorrar.Visible = False
        btnGrabar.Visible = False

        lblNomMes.Text = modNomMes          'Mes del proceso
        txtBco.Enabled = True
        txtBco.Text = ""


        ' Buttons 8 and 10 start hidden; the Enabled changes made to them later in this form do
        ' not affect their visibility.
        tbaPrincipal.Buttons(10).Visible = False
        tbaPrincipal.Buttons(8).Visible = False
        tbaPrincipal.Buttons(10).Visible = False

        'Prueba la conexión con BDCnt
        Conexion_a_Contabilidad()

        txtBco.Focus()

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
    Handles tbaPrincipal.ButtonClick
        ' Cases use positions in tbaPrincipal.Buttons, so inserting or reordering toolbar buttons
        ' changes which action runs; other positions do nothing.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 'Cancelar
                Proceso_cancelar()
            Case 4 'Grabar
                Try
                    ' strTipo and strActividad are filled right before each Registra_seguridad
                    ' call: M for the save, R for the report, B and A in the delete and add paths.
                    ' Exceptions from saving or logging are discarded here, and bolGrabar tells
                    ' whether the save went through.
                    strTipo = "M"
                    strActividad = "Modificación: Partidas en Conciliación. " & lblNomMes.Text.Trim & ". Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & " " & lblCtaBco.Text.Trim
                    Proceso_Grabar()
                    Registra_seguridad()
                Catch exc As Exception
                End Try
                ' bolGrabar is set True only after dapCdx.Update succeeds, so a failed save keeps
                ' the bank and its pending grid rows on screen for another try.
                If bolGrabar Then Proceso_cancelar()
            Case 6 'Imprimir
                Cursor.Current = Cursors.WaitCursor

                Try

                    ' The checkbox chooses between report 12 and report 13; the balances, the
                    ' header text and the davCdx view itself, not a copy, are passed through
                    ' module variables.
                    If chkRep.Checked Then
                        modRep = 13
                    Else
                        modRep = 12
                    End If

                    moddecSalIni = decSalIni
                    moddecSalFin = decSalFin
                    modEncabezado = txtBco.Text.Trim & " " & lblNomBco.Text.Trim & ",  Cta:" & lblCtaBco.Text.Trim
                    modDataView = davCdx

                    frmImp.ShowDialog()

                    strTipo = "R"
                    strActividad = "Reporte: Partidas en Conciliación. " & lblNomMes.Text.Trim & ". Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & " " & lblCtaBco.Text.Trim
                    Registra_seguridad()

                Catch exc As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case 8 'Transferir movimientos de cnt
                ' Before any bank has been read strCtaContab is Nothing, so building this message
                ' throws on Trim and the Catch reports that a bank account must be chosen instead.
                Try
                    Respuesta = MessageBox.Show("Desea transferir movimientos de Contabilidad del mes de " & modNomMes.Trim & "  ?." _
                    & vbCr & vbCr & "Este proceso graba los movimientos en libros de:" _
                    & vbCr & "   cuenta contable " & strCtaContab.Trim _
                    & vbCr & "   Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim _
                    & vbCr & "   Cuenta " & lblCtaBco.Text.Trim _
                    & vbCr & vbCr & "Nota:  Si ya transfirió este mes, el sistema reemplazará" _
                    & vbCr & "los movimientos anteriores aunque estén conciliados, y" _
                    & vbCr & "deberá volver a conciliar.",
                    "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                Catch exc As Exception
                    MessageBox.Show("Debe seleccionar una cuenta bancaria", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Select
                End Try

                ' On success Proceso_TransfMovimientos reloads the grid from the database, leaving
                ' nothing pending, and Save is then disabled.
                If Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    strTrfL = "1"
                    Proceso_TransfMovimientos()
                    tbaPrincipal.Buttons(4).Enabled = False
                    PBar1.Visible = False
                    Cursor.Current = Cursors.Default
                End If
            Case 10 'Borrar
                Try
                    Respuesta = MessageBox.Show("Desea Borrar Libros del mes de " & modMesOpe & " ?." _
                    & vbCr & vbCr & "Este proceso borra los movimientos de libros" _
                    & vbCr & "conciliados y no conciliados, transferidos de Contabilidad" _
                    & vbCr & "Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & "  Cuenta " & lblCtaBco.Text.Trim _
                    & vbCr & vbCr,
                    "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                Catch exc As Exception
                End Try

                ' Borrar_MovLib deletes only rows of modMesOpe for this bank whose CbaLib_TrfL is
                ' '1', the ones brought from accounting; rows typed here stay. The grid is not
                ' reloaded afterwards, so it still lists the deleted rows until the bank is read
                ' again.
                If Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    Borrar_MovLib()
                    MessageBox.Show("Fueron borrados los movimientos de libros del mes " & modNomMes, "Fin de proceso...", MessageBoxButtons.OK)
                    Cursor.Current = Cursors.Default
                End If
        End Select
    End Sub

    Private Sub txtBco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        ' The lookup runs only once the code reaches MaxLength. Enter or Down pads a shorter code
        ' with zeros in txtBco_KeyDown, e.g. "7" becomes "007", which fires this handler again.
        If Len(txtBco.Text) = txtBco.MaxLength Then
            strBco = txtBco.Text.Trim
            Leer_CtaBco()

            If bolExisteBan Then  'Lee la tabla bancos, para ver si existe el banco

                'Escala meses abiertos
                intUlt = 0
                ' Scans from month 12 down for the last month flagged "1". With strVecAud
                ' "111000000000" the loop stops at intI = 10, position 3, so intUlt is 3; with no
                ' flag it stays 0.
                For intI = 1 To 12
                    If Mid(strVecAud, 12 - intI + 1, 1) = "1" Then
                        intUlt = 12 - intI + 1
                        Exit For
                    End If
                Next

                'Cuenta meses abiertos
                intNumAud = 0
                ' Val adds each flag, so "111000000000" gives 3; a character that is not a digit
                ' adds 0.
                For intI = 1 To 12
                    intNumAud = intNumAud + Val(Mid(strVecAud, intI, 1))
                Next

                ' Checks are skipped when the operating month is the last flagged month. Otherwise
                ' month m is refused when month m+1 is already flagged, and, for m from 2 to 12
                ' with at least one flag, when month m-1 is not flagged. Example: strVecAud
                ' "110000000000" and modMesOpe "04" give intUlt 2 and position 5 is "0", but
                ' position 3 is not "1", so month 4 is refused; with no flags at all every month
                ' passes.
                If Val(modMesOpe) <> intUlt Then 'Meses siguientes no modificables

                    Select Case Val(modMesOpe) 'Meses anteriores siguientes deben estar conciliados
                        Case 1
                            If Mid(strVecAud, Val(modMesOpe) + 1, 1) = "1" Then
                                MessageBox.Show("No se permite modificar, porque " & vbCr _
                                & "el mes siguiente ya está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Exit Sub
                            End If
                        Case 2, 3, 4, 5, 6, 7, 8, 9, 10, 11 'Meses anteriores y siguientes deben estar conciliados
                            If Mid(strVecAud, Val(modMesOpe) + 1, 1) = "1" Then
                                MessageBox.Show("No se permite modificar, porque " & vbCr _
                                & "el mes siguiente ya está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                Exit Sub
                            End If
                            If intNumAud > 0 Then
                                If Mid(strVecAud, Val(modMesOpe) - 1, 1) <> "1" Then
                                    MessageBox.Show("No se permite modificar, porque " & vbCr _
                                    & "el mes anterior no está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    Exit Sub
                                End If
                            End If
                        Case 12 'Meses anteriores deben estar conciliados
                            If intNumAud > 0 Then
                                If Mid(strVecAud, Val(modMesOpe) - 1, 1) <> "1" Then
                                    MessageBox.Show("No se permite modificar, porque " & vbCr _
                                    & "el mes anterior no está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                                    Exit Sub
                                End If
                            End If
                    End Select

                End If

                ' bolNuevoCdx True makes the next Registra_EnGrid add a row rather than edit the
                ' current one.
                bolNuevoCdx = True                 'Para grid de conciliación
                tbaPrincipal.Buttons(8).Enabled = True
                ErrorProv.SetError(txtBco, "")    'Elimina error
                ' Loads this bank's rows, sorts them and recomputes totals; Save is set by row
                ' count there and disabled again below until something changes.
                Exhibe_Cdx()                       'Exhibe cdx si ya hay registros
                txtBco.Enabled = False           'Desactiva código banco
                Inicializar_Registro()           'Inicializa campos de datos de libro
                ActivarInactivar_Registro(True)  'Activa libro

                'Si centro de costos no es editable desactiva registro
                If Mid(modVecCba, 11, 1) = "1" Then
                    ' When character 11 of modVecCba is "1" the entry fields are disabled right
                    ' after being enabled; grdCdx_Click then reopens only reference and
                    ' description for editing.
                    ActivarInactivar_Registro(False)  'Desactiva libro
                End If

                tbaPrincipal.Buttons(4).Enabled = False

                ' modSta = 1 leaves the rows viewable only: saving and transfer are disabled, the
                ' grid is disabled, and grdCdx_Click also returns early for it.
                If modSta = 1 Then
                    grdReg.Enabled = False
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(8).Enabled = False
                End If

                txtRef.Focus()

            Else  'no existe el banco
                Beep()
                ErrorProv.SetError(txtBco, "No existe el banco")
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBco.Text) <> 0 Then
                ' StrDup(3 - Len) zeros pad the code to three characters; the new Text fires
                ' txtBco_TextChanged, which runs the lookup when three is the box's MaxLength.
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") & txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Enter, Tab and Escape are swallowed so only the KeyDown and KeyUp handlers act on them;
        ' besides those, only digits and control keys reach the box.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            dtpFec.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any change of date, by keyboard or calendar, moves focus on to the deposit box.
    ''' </summary>
    Private Sub dtpFec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFec.ValueChanged
        txtDep.Focus()
    End Sub

    Private Sub dtpFec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtDep.Focus()
        End If
    End Sub

    Private Sub dtpFec_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtDep_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDep.KeyDown

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            ' Both amounts are parsed; a nonzero deposit makes the row a deposit, so focus skips
            ' the cheque box and goes to the description, while a zero deposit moves on to the
            ' cheque box.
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

    Private Sub txtDep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDep.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            ' Digits, control keys, "." and "-" are let through; text such as "1.2.3" can still be
            ' typed, and Asigna_DepChe then reads it as 0.
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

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
    ''' When the cheque box holds a nonzero value, focus entering the deposit box is sent back to
    ''' the cheque box; txtChe_GotFocus does the reverse, so only one amount per row can be typed.
    ''' Val stops at the first comma, so "1,500.00" counts as 1, still nonzero.
    ''' </summary>
    Private Sub txtDep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDep.GotFocus
        If Val(txtChe.Text) <> 0 Then
            txtChe.Focus()
        End If
    End Sub

    Private Sub txtChe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then

            Asigna_DepChe()

            ' Both amounts zero is refused with an error on the cheque box; a zero cheque with a
            ' deposit clears that error and goes on; a nonzero cheque formats the boxes and moves
            ' to the description.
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
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtChe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChe.GotFocus
        If Val(txtDep.Text) <> 0 Then
            txtDep.Focus()
        End If
    End Sub

    Private Sub txtChe_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtDep.Focus()
        End If
    End Sub

    Private Sub txtDes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ErrorProv.SetError(txtDep, "")    'Elimina error
            ErrorProv.SetError(txtChe, "")    'Elimina error
            ErrorProv.SetError(txtRef, "")    'Elimina error
            ' decDep and decChe are parsed here by Asigna_DepChe from the current text of the
            ' amount boxes. A cheque must carry a reference.
            Asigna_DepChe()
            If decDep = 0 And decChe = 0 Then
                Beep()
                ErrorProv.SetError(txtDep, "El depósito o cheque, debe tener un valor mayor de cero")
                txtDep.Focus()
            ElseIf decChe > 0 Then 'Es cheque
                If txtRef.Text = "" Then
                    Beep()
                    ErrorProv.SetError(txtRef, "Debe indicar una referencia en cheques")
                    txtRef.Focus()
                Else
                    Proceso_Registrar()
                End If
            Else
                Proceso_Registrar()
            End If
        End If
    End Sub

    Private Sub txtDes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDes.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtChe.Focus()
        End If
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' The catalog dialog leaves its choice in modClaveBan; assigning it to txtBco.Text fires
        ' txtBco_TextChanged and with it the full bank lookup.
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub

    ''' <summary>
    ''' CDec parses with the current culture; blank or unparsable text yields 0 instead of an error,
    ''' which the callers treat as no amount.
    ''' </summary>
    Private Sub Asigna_DepChe()
        Try
            decDep = CDec(txtDep.Text)
        Catch exc As Exception
            decDep = 0
        End Try

        Try
            decChe = CDec(txtChe.Text)
        Catch exc As Exception
            decChe = 0
        End Try

    End Sub

    ''' <summary>
    ''' Reads the bank's CbaBco row by column position: 1 name, 3 account, 4 ledger account, 5
    ''' currency, 7 logo file, 8 and 9 opening balances, 10 the open-month number and 11 the flag
    ''' string. Each read has its own Try, so a NULL or mismatched type gives a default instead of
    ''' stopping; bolExisteBan turns True only when a row was read. Reordering CbaBco's columns
    ''' changes what each ordinal returns.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False

            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            ' PreparaStr quotes the code; a blank code becomes NULL, which matches no row.
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = " & PreparaStr(txtBco.Text.Trim)

            cmdBan = New SqlCommand(strBan, cnnBDCba)

            ' The adapter's SelectCommand is set, but the row is read through cmdBan's reader.
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

            darBan = cmdBan.ExecuteReader
            If darBan.HasRows Then
                If darBan.Read Then
                    Try

                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch exc As Exception
                        lblNomBco.Text = ""
                    End Try


                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch exc As Exception
                        lblCtaBco.Text = ""
                    End Try

                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch exc As Exception
                        strCtaContab = "0"
                    End Try

                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch exc As Exception
                        strMon = "0"
                    End Try

                    ' Currency "0" colors the labels blue and "1" green; any other value leaves
                    ' the label text and colors from the previous bank.
                    Select Case strMon
                        Case "0"    'Pesos
                            lblCta.Text = "Cta Pesos"
                            lblCta.ForeColor = Color.Blue
                            lblCtaBco.ForeColor = Color.Blue
                        Case "1"    'Dólares
                            lblCta.Text = "Cta Dólares"
                            lblCta.ForeColor = Color.Green
                            lblCtaBco.ForeColor = Color.Green
                    End Select

                    '--------------------------------------------------------------
                    'Logotipo
                    Try
                        ' Image.FromFile keeps the file open until the image is disposed, so the
                        ' previous bank's logo is released before the next one loads.
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                            imgLogo = Nothing
                        End If
                        strBan = darBan.GetString(7).Trim
                        ' The logo file name must be one of the .jpg names put in cmbBan by
                        ' Proceso_CargarLogos; if not, IndexOf gives -1, SelectedItem is Nothing,
                        ' FromFile fails and imgLogo stays Nothing.
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch exc As Exception
                        imgLogo = Nothing
                    End Try

                    '-----------------------------------------
                    'Saldo Inicial Libros y Banco
                    Try
                        decSalIniLib = darBan.GetDecimal(8)
                    Catch exc As Exception
                        decSalIniLib = 0
                    End Try

                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch exc As Exception
                        decSalIniBan = 0
                    End Try

                    ' January starts from the bank's opening book balance; any later month starts
                    ' from the previous month's closing balance read by Leer_SaldoInicial.
                    If modMesOpe = "01" Then
                        decSalIni = decSalIniLib
                    Else
                        Leer_SaldoInicial()
                    End If
                    '-------------------------------------------------------
                    'Num de meses abiertos
                    Try
                        ' The column is read as text and converted to Integer implicitly;
                        ' non-numeric text throws and gives 0.
                        intBan = darBan.GetString(10).Trim
                    Catch exc As Exception
                        intBan = 0
                    End Try
                    '-------------------------------------------------------
                    'Vector meses abiertos
                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch exc As Exception
                        strVecAud = StrDup(12, "0")
                    End Try
                    'por si alguna cta es nueva y está en blancos
                    If Len(strVecAud) = 0 Then
                        ' A blank flag string becomes twelve "0" flags, so a new account has no
                        ' reconciled month; a string shorter than 12 makes Mid return "" for the
                        ' missing months, which the checks treat as unflagged.
                        strVecAud = StrDup(12, "0")
                    End If

                    bolExisteBan = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            ' Runs on success and failure alike, releasing the reader before the connection
            ' closes.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    Private Sub Leer_SaldoInicial()

        ' modMesOpe is text; subtracting 1 converts it, so "03" gives "2", and the next line pads
        ' it to "02". Leer_CtaBco calls this only when modMesOpe is not "01".
        strMesOpe = Val(modMesOpe - 1)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim

        'Lee el saldo final del mes anterior
        Try
            decSalIni = 0
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()

            ' Column 2 of the CbaSal row is read as the new opening balance; no row, a NULL or a
            ' read error leaves decSalIni at 0.
            strSal = "SELECT * FROM CbaSal WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text.Trim) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)

            cmdSal = New SqlCommand(strSal, cnnBDCbaSal)

            dapSal.SelectCommand = New SqlClient.SqlCommand(strSal, cnnBDCbaSal)

            darSal = cmdSal.ExecuteReader
            If darSal.HasRows Then
                If darSal.Read Then
                    Try
                        decSalIni = darSal.GetDecimal(2)
                    Catch exc As Exception
                        decSalIni = 0
                    End Try
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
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
    ''' Clears header labels and totals and disables entry; setting txtBco.Text to "" fires
    ''' TextChanged, which does nothing because the length is below MaxLength.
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
    ''' Runs the statement in strDatos on cnnBDCba, which it opens and then closes and disposes
    ''' itself; callers set strDatos first. Errors are shown and not rethrown, so the caller carries
    ''' on.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Same as Actualiza_datos but expects cnnBDCba already open and leaves it open, so the
    ''' transfer loop can insert many rows on one connection; an error is shown for that statement
    ''' and the loop continues.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try

            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal: blank or spaces-only text becomes the unquoted word NULL,
    ''' anything else is trimmed and quoted with inner quotes doubled, e.g. a'b becomes 'a''b'.
    ''' Numbers passed in, such as 1 or intDias, are converted to text first, so 0 becomes '0' and
    ''' empty strings in inserts become NULL.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If

    End Function

    ''' <summary>
    ''' Dir with a pattern returns the first matching .jpg name and each later Dir() call the next,
    ''' ending with ""; the bare names, not full paths, fill cmbBan.
    ''' </summary>
    Private Sub Proceso_CargarLogos()

        Try
            'Logotipo
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"
            strBan = Dir(strBan)

            'Si hay archivos en el directorio
            If Len(strBan) <> 0 Then
                'Lee el primer archivo
                cmbBan.Items.Add(strBan)

                'barre archivos con extensión jpg del directorio actual
                Do
                    strBan = Dir()
                    If strBan = "" Then Exit Do
                    'agrega nombre de archivo a la lista
                    cmbBan.Items.Add(strBan)

                Loop Until strBan = ""
            End If
            ' No logo is preselected until a bank is read.
            cmbBan.Text = ""
            Exit Sub
        Catch exc As Exception

        End Try

    End Sub

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnBorrar.Click
        ' DataView.Delete removes a row added since the last save outright and marks a loaded row
        ' Deleted; the DELETE against CbaLib happens only when Proceso_Grabar runs, so Save is
        ' enabled afterwards.
        If grdCdx.CurrentRowIndex <> -1 Then 'Si hay uno seleccionado
            strTipo = "B"
            strActividad = "Baja: Partida en Conciliación. Ref:" & txtRef.Text.Trim & "  Fec:" & dtpFec.Value.Date.ToString & "  Dep:" & Format(CDec(txtDep.Text), "#,##0.00") & "  Che:" & Format(CDec(txtChe.Text), "#,##0.00") & "  Desc:" & txtDes.Text.Trim
            Registra_seguridad()
            Dim intRen As Integer = grdCdx.CurrentRowIndex
            ' Mono's DataGrid keeps a deleted last row as its current row and fails on the next
            ' move, so the current row steps back first.
            If intRen > 0 AndAlso intRen = davCdx.Count - 1 Then grdCdx.CurrentRowIndex = intRen - 1
            davCdx.Delete(intRen)
            Finalizar_ProcesoRegistrar()
            Exhibe_Totales()
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
            tbaPrincipal.Buttons(4).Enabled = True
        End If
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Applies the entry fields to the row picked in the grid: grdCdx_Click set bolNuevoCdx False,
    ''' so Registra_EnGrid edits that row; the change stays in davCdx until the toolbar Save.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnGrabar.Click
        If davCdx.Count > 0 Then
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        End If
        Proceso_Registrar()
        ActivarInactivar_Grabar(True)
        bolNuevoCdx = True
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        ' Reselecting the current row highlights it whole before its values are read.
        intCRI = grdCdx.CurrentRowIndex
        If grdCdx.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        grdCdx.CurrentRowIndex = intCRI
        grdCdx.Select(grdCdx.CurrentRowIndex)

        ' With modBan "1" and an active accounting connection, rows can be viewed but not loaded
        ' for editing; modSta = 1 does the same.
        If modBan = "1" Then
            If modStaCnx = "1" Then
                Exit Sub
            End If
        End If

        If modSta = 1 Then
            Exit Sub
        End If

        If davCdx.Count > 0 Then
            Try

                datFec = davCdx.Item(grdCdx.CurrentRowIndex)("aFecL")

            Catch exc As Exception
                datFec = davCdx.Item(grdCdx.CurrentRowIndex)("aFecL")
                dtpFec.Value = DateSerial(modAno, datFec.Month, datFec.Day)
            End Try

            ' Book-side values of the clicked row go into the shared buffer; the position is the
            ' sorted view's index, matching what the grid shows.
            strPolL = davCdx.Item(grdCdx.CurrentRowIndex)("aPolL").ToString.Trim
            strCtaL = davCdx.Item(grdCdx.CurrentRowIndex)("aCtaL").ToString.Trim
            strNomL = davCdx.Item(grdCdx.CurrentRowIndex)("aNomL").ToString.Trim
            strDesL = davCdx.Item(grdCdx.CurrentRowIndex)("aDesL").ToString.Trim
            strRefL = davCdx.Item(grdCdx.CurrentRowIndex)("aRefL").ToString.Trim
            decDepL = davCdx.Item(grdCdx.CurrentRowIndex)("aDepL")
            decCheL = davCdx.Item(grdCdx.CurrentRowIndex)("aCheL")
            strErpL = davCdx.Item(grdCdx.CurrentRowIndex)("aErpL").ToString.Trim
            strTrfL = davCdx.Item(grdCdx.CurrentRowIndex)("aTrfL").ToString.Trim

            ' Rows with aTrfL "1" came from the accounting transfer and are refused here; only
            ' rows typed on this screen, with "0", open for editing.
            If strTrfL = "1" Then 'Es un registro transferido de Contabilidad
                MessageBox.Show("Este registro fué transferido de Contabilidad" & vbCr & "No se permite modificar." & vbCr & "Debe modificarlo en Contabilidad.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ActivarInactivar_BotonesRegistro(False)
                tbaPrincipal.Buttons(8).Enabled = True
                bolNuevoCdx = True
                Exit Sub
            Else
                'Exhibe datos del registro
                txtRef.Text = strRefL.Trim
                dtpFec.Value = datFec
                txtDep.Text = Format(decDepL, "#,##0.00")
                txtChe.Text = Format(decCheL, "#,##0.00")
                txtDes.Text = strDesL.Trim

                ' In the restricted mode set by character 11 of modVecCba only the reference and
                ' description stay editable.
                If Mid(modVecCba, 11, 1) = "1" Then
                    dtpFec.Enabled = False
                    txtChe.Enabled = False
                    txtDep.Enabled = False
                    txtRef.Enabled = True
                    txtDes.Enabled = True
                End If

                ActivarInactivar_BotonesRegistro(True)
                tbaPrincipal.Buttons(6).Enabled = True
                ' Transfer is disabled while a row is open for editing, and bolNuevoCdx False
                ' routes the next save of the entry fields to that row.
                tbaPrincipal.Buttons(8).Enabled = False
                bolNuevoCdx = False
            End If

        Else
            tbaPrincipal.Buttons(6).Enabled = False
            tbaPrincipal.Buttons(8).Enabled = True
            bolNuevoCdx = True
        End If
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Save (4), Print (6) and Delete (10) are switched together.
    ''' </summary>
    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
        tbaPrincipal.Buttons(6).Enabled = bolValor
        tbaPrincipal.Buttons(10).Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Logs the action, writes the entry into davCdx through Registra_EnGrid and clears the fields;
    ''' Save is enabled because davCdx now holds an unsaved change.
    ''' </summary>
    Private Sub Proceso_Registrar()
        strTipo = "A"
        strActividad = "Alta: Partida en Conciliación. Ref:" & txtRef.Text.Trim & "  Fec:" & dtpFec.Value.Date.ToString & "  Dep:" & Format(CDec(txtDep.Text), "#,##0.00") & "  Che:" & Format(CDec(txtChe.Text), "#,##0.00") & "  Desc:" & txtDes.Text.Trim
        Registra_seguridad()
        Registra_EnGrid()
        Finalizar_ProcesoRegistrar()
        tbaPrincipal.Buttons(4).Enabled = True
        bolNuevoCdx = True
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Resets the entry fields and row buttons and sets Save, Print and Delete by whether the grid
    ''' has rows, so after deleting the last row they are disabled.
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
        ' Today's date is the default only when the calendar month equals the operating month,
        ' e.g. modMesOpe "03" in March of modAno. Otherwise day modDia of the operating month in
        ' modAno is used. DateSerial rolls a day past the month's end into the next month.
        If StrDup(2 - Len(Today.Month.ToString), "0") & Today.Month.ToString = modMesOpe AndAlso Today.Year = CInt(modAno) Then
            dtpFec.Value = Today.Date
        Else
            dtpFec.Value = DateSerial(modAno, modMesOpe, modDia)
        End If

        txtDep.Text = ""
        txtChe.Text = ""
        txtDes.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the entry fields into the shared buffer, then either appends a new row to davCdx when
    ''' bolNuevoCdx is True or rewrites the current grid row, and recomputes totals. Nothing reaches
    ''' the database here.
    ''' </summary>
    Private Sub Registra_EnGrid()

        Try
            datFecL = dtpFec.Value.Date
        Catch exc As Exception
            datFecL = Today.Date
        End Try
        strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")

        Try
            decDepL = CDec(txtDep.Text)
        Catch exc As Exception
            decDepL = 0
        End Try

        Try
            decCheL = CDec(txtChe.Text)
        Catch exc As Exception
            decCheL = 0
        End Try

        strRefL = txtRef.Text.Trim

        ' Cheque references become ten digits with leading zeros and deposit references are
        ' dropped, e.g. a deposit typed with reference 77 is stored with an empty reference.
        Asignar_StrRefL()

        strDesL = txtDes.Text.Trim

        strTrfL = "0"

        ' A new row starts with empty ledger fields, source "CBA", aTrfL "0" and an empty bank
        ' side (month "00", zero amounts), then Asigna_Conciliacion derives the aRef, aLib and
        ' aTip values.
        If bolNuevoCdx Then

            strPolL = ""
            strCtaL = ""
            strNomL = ""

            strErpL = "CBA"
            strTrfL = "0"
            strMesB = "00"

            strDesB = ""
            strRefB = ""
            decDepB = 0
            decCheB = 0
            strErpB = ""
            strTrfB = "0"

            Asigna_Conciliacion()

            'Para conciliación
            intDias = 0
            strSta = "1"

            ' aMesL comes from the chosen date, not from modMesOpe: a date in April gives "04"
            ' even if the operating month differs.
            strMesX = Month(dtpFec.Value.Date).ToString
            strMesX = StrDup(2 - Len(strMesX.Trim), "0") & strMesX.Trim

            Try
                ' AddNew plus EndEdit commits the row into tblCdx as Added; aCon is not set here,
                ' and Proceso_Grabar's INSERT does not send it.
                With davCdx.AddNew
                    .BeginEdit()


                    .Item("aBco") = strBco
                    .Item("aMesL") = strMesX
                    .Item("aFecL") = dtpFec.Value.Date
                    .Item("aPolL") = strPolL 'vacío
                    .Item("aCtaL") = strCtaL 'vacío
                    .Item("aNomL") = strNomL ' vacío
                    .Item("aDesL") = strDesL
                    .Item("aRefL") = strRefL
                    .Item("aDepL") = decDepL
                    .Item("aCheL") = decCheL
                    .Item("aErpL") = strErpL
                    .Item("aTrfL") = strTrfL

                    .Item("aMesB") = strMesB
                    .Item("aFecB") = dtpFec.Value.Date
                    .Item("aDesB") = strDesB
                    .Item("aRefB") = strRefB
                    .Item("aDepB") = decDepB
                    .Item("aCheB") = decCheB
                    .Item("aErpB") = strErpB
                    .Item("aTrfB") = strTrfB

                    .Item("aRef") = strRef
                    .Item("aFec") = dtpFec.Value.Date
                    .Item("aDes") = strDes
                    .Item("aLib") = decLib
                    .Item("aBan") = decBan
                    .Item("aTip") = strTip

                    ' aSta "1" keeps the row among those Exhibe_Cdx loads; aDia starts at 0.
                    .Item("aDia") = intDias
                    .Item("aSta") = strSta

                    .EndEdit()
                End With
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString)
            End Try

        Else
            ' The edit writes the book-side columns and marks the row as typed here (aErpL "CBA",
            ' aTrfL "0"), which makes it Modified for the next save.
            Try
                davCdx.Item(grdCdx.CurrentRowIndex).BeginEdit()
                davCdx.Item(grdCdx.CurrentRowIndex)("aFecL") = dtpFec.Value
                davCdx.Item(grdCdx.CurrentRowIndex)("aDesL") = strDesL
                davCdx.Item(grdCdx.CurrentRowIndex)("aRefL") = strRefL
                davCdx.Item(grdCdx.CurrentRowIndex)("aDepL") = decDepL
                davCdx.Item(grdCdx.CurrentRowIndex)("aCheL") = decCheL
                davCdx.Item(grdCdx.CurrentRowIndex)("aErpL") = "CBA"
                davCdx.Item(grdCdx.CurrentRowIndex)("aTrfL") = "0"
                davCdx.Item(grdCdx.CurrentRowIndex).EndEdit()
            Catch exc As Exception
                MessageBox.Show(exc.Message.ToString)
            End Try
        End If

        ' Exhibe_Totales walks the grid cursor through every row and leaves it on the last one, so
        ' the selection code below runs on that position.
        Exhibe_Totales()

        If bolNuevoCdx Then
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        Else
            If davCdx.Count > 0 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        End If
        ActivarInactivar_Grabar(True)
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Sums aDepL and aCheL over the rows in davCdx, treating NULL or unconvertible values as 0, by
    ''' moving grdCdx.CurrentRowIndex through each row. The closing balance is decSalIni + deposits
    ''' - cheques, e.g. 1,000.00 + 500.00 - 700.00 = 800.00; with cheques of 1,800.00 it is -300.00
    ''' and the label turns red.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDep = 0
        decTotChe = 0

        For intT = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intT
            Try
                decDep = CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aDepL"))
            Catch exc As Exception
                decDep = 0
            End Try

            Try
                decChe = CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aCheL"))
            Catch exc As Exception
                decChe = 0
            End Try

            decTotDep = decTotDep + decDep
            decTotChe = decTotChe + decChe
        Next

        lblTot.Text = davCdx.Count.ToString
        lblTotDep.Text = Format(decTotDep, "#,##0.00")
        lblTotChe.Text = Format(decTotChe, "#,##0.00")
        decTotDif = decTotDep - decTotChe

        decSalFin = decSalIni + decTotDep - decTotChe
        If decSalFin < 0 Then
            lblSalFin.ForeColor = Color.Red
        Else
            lblSalFin.ForeColor = Color.Black
        End If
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
    ''' Returns the form to its start state: clears header and entry fields, rebinds the grid to the
    ''' empty-month layout, which discards unsaved rows, and reopens the bank code.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_CamposTxt()
        Inicializar_Registro()
        ActivarInactivar_Registro(False)
        Carga_FormatoCdx()
        btnBorrar.Visible = False
        btnGrabar.Visible = False
        txtBco.Enabled = True
        txtBco.Text = ""
        txtBco.Focus()
    End Sub

    ''' <summary>
    ''' Binds the grid to vwLib rows whose aMesL is "99"; this is the layout used before a bank is
    ''' chosen and after cancel. Clear empties dasCdx first, so rows of the previous bank, saved or
    ''' not, are dropped.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(2, "9")
        ' Llena datos del cdx
        Try
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwLib WHERE aMesL  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            ' The new DataView is replaced at once by the table's DefaultView, which is what the
            ' grid and later edits use.
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid for the typed bank from a new DataSet, which becomes the dasCdx that
    ''' Proceso_Grabar later saves, so unsaved changes of the previous view are dropped.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try

            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            ' No month filter: rows of any month with aSta "1" for this bank are shown and
            ' totaled.
            strCdx = "SELECT * FROM vwLib WHERE aBco = " & PreparaStr(txtBco.Text.Trim) & " AND aSta = " & PreparaStr("1")

            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")

            datCdx = dasCdx.Tables("tblCdx")

            If Not dasCdx Is Nothing Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try

        ' Sorting by date and reference changes view positions, which are what
        ' grdCdx.CurrentRowIndex and davCdx.Item index.
        davCdx.Sort = "aFecL, aRefL"
        Exhibe_Totales()

        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If

        ' Save, Print and Delete are enabled only when the bank has rows.
        Botones_ImprimeModifica()
    End Sub

    Private Sub Inicializar_Campos()
        Inicializar_CamposTxt()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    ''' <summary>
    ''' Hides the row buttons and sets Save, Print and Delete by whether davCdx has rows.
    ''' </summary>
    Private Sub Inicializa_Registro()
        ActivarInactivar_BotonesRegistro(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides Borrar and Grabar for a picked row; in the restricted mode of character 11 of
    ''' modVecCba Borrar is also disabled.
    ''' </summary>
    Private Sub ActivarInactivar_BotonesRegistro(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
        If Mid(modVecCba, 11, 1) = "1" Then
            btnBorrar.Enabled = False
        End If
    End Sub

    Private Sub Inicializar_Tabla()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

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
    ''' Replaces the month's ledger-sourced book movements for this bank. Order matters. A failed
    ''' ledger read stops before anything is deleted. Borrar_MovLib then runs through
    ''' Actualiza_datos, which opens and closes cnnBDCba on its own. Only after that is cnnBDCba opened here and kept open for every Grabar_MovLib insert
    ''' through Actualiza_datos2. Opening it earlier would make the Open inside Actualiza_datos fail
    ''' on an already open connection. Rows typed on this screen carry aTrfL "0" and survive a
    ''' repeated transfer.
    ''' </summary>
    Private Sub Proceso_TransfMovimientos()

        Leer_AuxiliarCnt()
        If bolErrorCnt Then Exit Sub

        '**Borra movimientos de cnt ya transferidos
        Borrar_MovLib()

        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()

        ' The progress bar runs from 0 to the number of ledger lines, one step per line.
        intMax = davCnt.Count
        Parametros_ProgressBar()

        strBco = txtBco.Text.Trim

        For intI = 0 To davCnt.Count - 1

            PBar1.PerformStep()
            ' Each ledger row has its own Try, so a row that fails to convert is skipped with a
            ' message and the loop goes on. The progress step above runs first, so the bar still
            ' reaches the end.
            Try
                dr1 = dasCnt.Tables("tabCnt").Rows(intI)
                Asigna_Campos()
                ' Ledger lines with aTip "PA" or with no type are not transferred.
                If Not (strTipPol = "PA" Or strTipPol = "") Then
                    If Not (decDepL = 0 And decCheL = 0) Then   'Si no es parte analítica en vacío
                        ' Asigna_Conciliacion must run after Asigna_Campos, which filled the
                        ' buffer it reads, and before Grabar_MovLib, which writes its results.
                        Asigna_Conciliacion()   'Identifica dep o cheque
                        Grabar_MovLib()
                    End If
                End If
            Catch exc As Exception
                MessageBox.Show("No se transfirió la póliza " & strPolL & " Ref:" & strRefL & Chr(13) & exc.Message.ToString)
            End Try
        Next
        PBar1.Visible = False
        cnnBDCba.Close()
        cnnBDCba.Dispose()

        ' Reloads the grid from CbaLib so it shows the inserted rows and recomputes totals; the
        ' transfer does not change the opening balance, and the closing balance below is
        ' recalculated from it.
        Exhibe_Cdx()
        decSalIniCnt = decSalIni
        lblSalIni.Text = Format(decSalIniCnt, "#,##0.00")
        decSalFin = decSalIniCnt + decTotDep - decTotChe
        If decSalFin < 0 Then
            lblSalFin.ForeColor = Color.Red
        Else
            lblSalFin.ForeColor = Color.Black
        End If
        lblSalFin.Text = Format(decSalFin, "#,##0.00")

    End Sub

    ''' <summary>
    ''' Builds a DELETE for transferred rows (CbaLib_TrfL '1') of modMesOpe and this bank and runs
    ''' it through Actualiza_datos, which opens its own connection; typed rows with '0' are kept. An
    ''' error inside Actualiza_datos is shown there and is not seen by this Catch.
    ''' </summary>
    Private Sub Borrar_MovLib()
        Try

            strBan = "DELETE CbaLib WHERE CbaLib_MesL = " & PreparaStr(modMesOpe) & " AND CbaLib_TrfL = " & PreparaStr(1) & " AND CbaLib_Bco = " & PreparaStr(txtBco.Text.Trim)

            dapBan.DeleteCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

            strDatos = strBan
            Actualiza_datos()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
        Finally
            dapBan.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the ledger lines of the bank's ledger account whose month equals the operating month
    ''' into dasCnt and davCnt; Val turns "03" into 3 to compare with MONTH(aFec). A failure shows a
    ''' message and sets bolErrorCnt, which makes Proceso_TransfMovimientos stop before deleting
    ''' anything.
    ''' </summary>
    Private Sub Leer_AuxiliarCnt()
        bolErrorCnt = False
        Try
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()

            strCnt = "SELECT * FROM vwDiaGrl WHERE aCta = " & PreparaStr(strCtaContab) & " AND MONTH(aFec) = " & PreparaStr(Val(modMesOpe))

            dapCnt.SelectCommand = New SqlClient.SqlCommand(strCnt, cnnBDCnt)
            dasCnt = New DataSet
            dapCnt.Fill(dasCnt, "tabCnt")

            datCnt = dasCnt.Tables("tabCnt")

            If Not dasCnt Is Nothing Then
                davCnt = New DataView
                davCnt = dasCnt.Tables("tabCnt").DefaultView
            End If

        Catch exc As Exception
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
    ''' Maps one ledger row dr1 to the buffer: aFec as date, aCve, aCta, aNom, aDes, aRef and aTip
    ''' as text, debit aDeb as deposit and credit aHab as cheque. A NULL or conversion error falls
    ''' back to an empty string, 0 or today's date. The row is then marked as coming from accounting
    ''' (aErpL "CNT", aTrfL "1") with an empty bank side.
    ''' </summary>
    Private Sub Asigna_Campos()

        Try
            datFecL = dr1("aFec")
        Catch exc As Exception
            datFecL = Today.Date
        End Try
        strFechaG = Format(datFecL.Date, "yyyyMMdd")
        ' Month of the ledger date padded to two digits, e.g. 3 becomes "03"; it goes to strMesL,
        ' while Grabar_MovLib writes modMesOpe into the month column.
        strMes = Month(datFecL).ToString
        strMes = StrDup(2 - Len(strMes.Trim), "0") & strMes.Trim
        Try
            strPolL = dr1("aCve").Trim
        Catch exc As Exception
            strPolL = ""
        End Try

        Try
            strCtaL = dr1("aCta").Trim
        Catch exc As Exception
            strCtaL = ""
        End Try

        Try
            strNomL = dr1("aNom").Trim
        Catch exc As Exception
            strNomL = ""
        End Try

        Try
            strDesL = dr1("aDes").Trim
        Catch exc As Exception
            strDesL = ""
        End Try

        Try
            decDepL = dr1("aDeb")
        Catch exc As Exception
            decDepL = 0
        End Try

        Try
            decCheL = dr1("aHab")
        Catch exc As Exception
            decCheL = 0
        End Try

        Try
            strRefL = dr1("aRef").Trim
        Catch exc As Exception
            strRefL = ""
        End Try

        Try
            strTipPol = dr1("aTip")
        Catch exc As Exception
            strTipPol = ""
        End Try

        ' Uses this row's decCheL, so references of credit lines are padded and those of debit
        ' lines dropped.
        Asignar_StrRefL()

        strMesL = strMes
        strErpL = "CNT"
        strTrfL = "1" 'de contabilidad
        strMesB = "00"
        datFecB = datFecL
        strDesB = ""
        strRefB = ""
        decDepB = 0
        decCheB = 0
        strErpB = ""
        strTrfB = "0"

        'Para conciliación
        intDias = 0
        strSta = "1"

    End Sub

    ''' <summary>
    ''' A positive deposit makes a type "3" item worth the deposit; anything else becomes type "4"
    ''' worth the cheque amount, e.g. deposit 0 and cheque 250.00 give decLib 250.00 and strTip "4".
    ''' decBan is 0 in both cases, and reference, date and description are copied from the book
    ''' side.
    ''' </summary>
    Private Sub Asigna_Conciliacion()

        strRef = strRefL
        datFec = datFecL
        strDes = strDesL
        If decDepL > 0 Then 'deposito
            decLib = decDepL
            decBan = 0
            strTip = "3" '3:libros dep
        Else 'cheque
            decLib = decCheL
            decBan = 0
            strTip = "4" '4:libros che
        End If

    End Sub

    ''' <summary>
    ''' Cheque references are left-padded with zeros to 10 characters, e.g. "4512" becomes
    ''' "0000004512". Deposits and blank references end as "". A reference longer than 10 characters
    ''' makes StrDup throw, and in the transfer loop that row is then skipped with a message.
    ''' </summary>
    Private Sub Asignar_StrRefL()

        If decCheL > 0 Then
            If Len(strRefL.Trim) > 0 Then
                strRefL = StrDup(10 - Len(strRefL.Trim), "0") & strRefL.Trim
            Else
                strRefL = ""
            End If

        Else
            strRefL = ""
        End If

    End Sub

    ''' <summary>
    ''' Inserts the buffer as one CbaLib row by position, with no column list, so the 28 values must
    ''' follow the table's column order, the same order as Proceso_Grabar's named column list.
    ''' Decimals use InvariantCulture so the separator is a point in any locale, e.g. 1234.5 is sent
    ''' as '1234.5', and strFechaG's yyyyMMdd text fills all three date columns.
    ''' </summary>
    Private Sub Grabar_MovLib()
        Try
            strBan = "INSERT INTO CbaLib VALUES (" _
            & PreparaStr(txtBco.Text.Trim) & "," _
            & PreparaStr(modMesOpe) & "," _
            & PreparaStr(strFechaG) & "," _
            & PreparaStr(strPolL) & "," _
            & PreparaStr(strCtaL) & "," _
            & PreparaStr(strNomL) & "," _
            & PreparaStr(strDesL) & "," _
            & PreparaStr(strRefL) & "," _
            & PreparaStr(decDepL.ToString(InvariantCulture)) & "," _
            & PreparaStr(decCheL.ToString(InvariantCulture)) & "," _
            & PreparaStr(strErpL) & "," _
            & PreparaStr(strTrfL) & "," _
            & PreparaStr(strMesB) & "," _
            & PreparaStr(strFechaG) & "," _
            & PreparaStr(strDesB) & "," _
            & PreparaStr(strRefB) & "," _
            & PreparaStr(decDepB.ToString(InvariantCulture)) & "," _
            & PreparaStr(decCheB.ToString(InvariantCulture)) & "," _
            & PreparaStr(strErpB) & "," _
            & PreparaStr(strTrfB) & "," _
            & PreparaStr(strRef) & "," _
            & PreparaStr(strFechaG) & "," _
            & PreparaStr(strDes) & "," _
            & PreparaStr(decLib.ToString(InvariantCulture)) & "," _
            & PreparaStr(decBan.ToString(InvariantCulture)) & "," _
            & PreparaStr(strTip) & "," _
            & PreparaStr(intDias) & "," _
            & PreparaStr(strSta) & ")"

            ' The UpdateCommand assignment does not run the INSERT; Actualiza_datos2 runs strDatos
            ' on the connection the transfer opened.
            dapCba.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

            strDatos = strBan
            Actualiza_datos2()
        Catch exc As Exception

        Finally
            dapBan.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Sends every pending change of tblCdx to CbaLib: dapCdx.Update inserts Added rows, updates
    ''' Modified rows and deletes Deleted rows, matching the latter two by aCon. Each parameter
    ''' takes its value from the DataTable column named in its Add call. bolGrabar turns True only
    ''' after Update succeeds; an error shows a message and Exit Sub skips Proceso_cancelar, leaving
    ''' the changes in the grid.
    ''' </summary>
    Private Sub Proceso_Grabar()

        Dim cmdDelCdx As SqlClient.SqlCommand
        Dim cmdInsCdx As SqlCommand
        Dim cmdUpdCdx As SqlCommand
        bolGrabar = False
        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            cmdInsCdx = New SqlCommand("Insert CbaLib (" _
            & "CbaLib_Bco," _
            & "CbaLib_MesL," _
            & "CbaLib_FecL," _
            & "CbaLib_PolL," _
            & "CbaLib_CtaL," _
            & "CbaLib_NomL," _
            & "CbaLib_DesL," _
            & "CbaLib_RefL," _
            & "CbaLib_DepL," _
            & "CbaLib_CheL," _
            & "CbaLib_ErpL," _
            & "CbaLib_TrfL," _
            & "CbaLib_MesB," _
            & "CbaLib_FecB," _
            & "CbaLib_DesB," _
            & "CbaLib_RefB," _
            & "CbaLib_DepB," _
            & "CbaLib_CheB," _
            & "CbaLib_ErpB," _
            & "CbaLib_TrfB, " _
            & "CbaLib_Ref, " _
            & "CbaLib_Fec, " _
            & "CbaLib_Des, " _
            & "CbaLib_Lib, " _
            & "CbaLib_Ban, " _
            & "CbaLib_Tip, " _
            & "CbaLib_Dia, " _
            & "CbaLib_Sta" _
            & ")values (" _
            & "@aBco," _
            & "@aMesL," _
            & "@aFecL," _
            & "@aPolL," _
            & "@aCtaL," _
            & "@aNomL," _
            & "@aDesL," _
            & "@aRefL," _
            & "@aDepL," _
            & "@aCheL," _
            & "@aErpL," _
            & "@aTrfL," _
            & "@aMesB," _
            & "@aFecB," _
            & "@aDesB," _
            & "@aRefB," _
            & "@aDepB," _
            & "@aCheB," _
            & "@aErpB," _
            & "@aTrfB," _
            & "@aRef," _
            & "@aFec," _
            & "@aDes," _
            & "@aLib," _
            & "@aBan," _
            & "@aTip," _
            & "@aDia," _
            & "@aSta)")

            ' Parameter sizes bound the text sent, e.g. aRefL holds 12 characters while a padded
            ' cheque reference uses 10.
            cmdInsCdx.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdInsCdx.Parameters.Add("@aMesL", SqlDbType.Char, 2, "aMesL")
            cmdInsCdx.Parameters.Add("@aFecL", SqlDbType.DateTime, 8, "aFecL")
            cmdInsCdx.Parameters.Add("@aPolL", SqlDbType.Char, 10, "aPolL")
            cmdInsCdx.Parameters.Add("@aCtaL", SqlDbType.Char, 19, "aCtaL")
            cmdInsCdx.Parameters.Add("@aNomL", SqlDbType.Char, 100, "aNomL")
            cmdInsCdx.Parameters.Add("@aDesL", SqlDbType.Char, 150, "aDesL")
            cmdInsCdx.Parameters.Add("@aRefL", SqlDbType.Char, 12, "aRefL")
            cmdInsCdx.Parameters.Add("@aDepL", SqlDbType.Decimal, 9, "aDepL")
            cmdInsCdx.Parameters.Add("@aCheL", SqlDbType.Decimal, 9, "aCheL")
            cmdInsCdx.Parameters.Add("@aErpL", SqlDbType.Char, 3, "aErpL")
            cmdInsCdx.Parameters.Add("@aTrfL", SqlDbType.Char, 1, "aTrfL")
            cmdInsCdx.Parameters.Add("@aMesB", SqlDbType.Char, 2, "aMesB")
            cmdInsCdx.Parameters.Add("@aFecB", SqlDbType.DateTime, 8, "aFecB")
            cmdInsCdx.Parameters.Add("@aDesB", SqlDbType.Char, 150, "aDesB")
            cmdInsCdx.Parameters.Add("@aRefB", SqlDbType.Char, 12, "aRefB")
            cmdInsCdx.Parameters.Add("@aDepB", SqlDbType.Decimal, 9, "aDepB")
            cmdInsCdx.Parameters.Add("@aCheB", SqlDbType.Decimal, 9, "aCheB")
            cmdInsCdx.Parameters.Add("@aErpB", SqlDbType.Char, 3, "aErpB")
            cmdInsCdx.Parameters.Add("@aTrfB", SqlDbType.Char, 1, "aTrfB")
            cmdInsCdx.Parameters.Add("@aRef", SqlDbType.Char, 12, "aRef")
            cmdInsCdx.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsCdx.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsCdx.Parameters.Add("@aLib", SqlDbType.Decimal, 9, "aLib")
            cmdInsCdx.Parameters.Add("@aBan", SqlDbType.Decimal, 9, "aBan")
            cmdInsCdx.Parameters.Add("@aTip", SqlDbType.Char, 1, "aTip")
            cmdInsCdx.Parameters.Add("@aDia", SqlDbType.Int, 4, "aDia")
            cmdInsCdx.Parameters.Add("@aSta", SqlDbType.Char, 1, "aSta")
            cmdInsCdx.Connection = cnnBDCbaCdx

            dapCdx.InsertCommand = cmdInsCdx

            cmdUpdCdx = New SqlCommand("Update CbaLib Set " _
            & "CbaLib_Bco = @aBco, " _
            & "CbaLib_MesL = @aMesL, " _
            & "CbaLib_FecL = @aFecL, " _
            & "CbaLib_PolL = @aPolL, " _
            & "CbaLib_CtaL = @aCtaL, " _
            & "CbaLib_NomL = @aNomL, " _
            & "CbaLib_DesL = @aDesL, " _
            & "CbaLib_RefL = @aRefL, " _
            & "CbaLib_DepL = @aDepL, " _
            & "CbaLib_CheL = @aCheL, " _
            & "CbaLib_ErpL = @aErpL, " _
            & "CbaLib_TrfL = @aTrfL, " _
            & "CbaLib_MesB = @aMesB, " _
            & "CbaLib_FecB = @aFecB, " _
            & "CbaLib_DesB = @aDesB, " _
            & "CbaLib_RefB = @aRefB, " _
            & "CbaLib_DepB = @aDepB, " _
            & "CbaLib_CheB = @aCheB, " _
            & "CbaLib_ErpB = @aErpB, " _
            & "CbaLib_TrfB = @aTrfB, " _
            & "CbaLib_Ref = @aRef, " _
            & "CbaLib_Fec = @aFec, " _
            & "CbaLib_Des = @aDes, " _
            & "CbaLib_Lib = @aLib, " _
            & "CbaLib_Ban = @aBan, " _
            & "CbaLib_Tip = @aTip, " _
            & "CbaLib_Dia = @aDia, " _
            & "CbaLib_Sta = @aSta " _
            & "Where CbaLib_Con=@aCon")
            ' aCon is the key that the UPDATE and DELETE match on; the INSERT does not send it.
            cmdUpdCdx.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdUpdCdx.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdUpdCdx.Parameters.Add("@aMesL", SqlDbType.Char, 2, "aMesL")
            cmdUpdCdx.Parameters.Add("@aFecL", SqlDbType.DateTime, 8, "aFecL")
            cmdUpdCdx.Parameters.Add("@aPolL", SqlDbType.Char, 10, "aPolL")
            cmdUpdCdx.Parameters.Add("@aCtaL", SqlDbType.Char, 19, "aCtaL")
            cmdUpdCdx.Parameters.Add("@aNomL", SqlDbType.Char, 100, "aNomL")
            cmdUpdCdx.Parameters.Add("@aDesL", SqlDbType.Char, 150, "aDesL")
            cmdUpdCdx.Parameters.Add("@aRefL", SqlDbType.Char, 12, "aRefL")
            cmdUpdCdx.Parameters.Add("@aDepL", SqlDbType.Decimal, 9, "aDepL")
            cmdUpdCdx.Parameters.Add("@aCheL", SqlDbType.Decimal, 9, "aCheL")
            cmdUpdCdx.Parameters.Add("@aErpL", SqlDbType.Char, 3, "aErpL")
            cmdUpdCdx.Parameters.Add("@aTrfL", SqlDbType.Char, 1, "aTrfL")
            cmdUpdCdx.Parameters.Add("@aMesB", SqlDbType.Char, 2, "aMesB")
            cmdUpdCdx.Parameters.Add("@aFecB", SqlDbType.DateTime, 8, "aFecB")
            cmdUpdCdx.Parameters.Add("@aDesB", SqlDbType.Char, 150, "aDesB")
            cmdUpdCdx.Parameters.Add("@aRefB", SqlDbType.Char, 12, "aRefB")
            cmdUpdCdx.Parameters.Add("@aDepB", SqlDbType.Decimal, 9, "aDepB")
            cmdUpdCdx.Parameters.Add("@aCheB", SqlDbType.Decimal, 9, "aCheB")
            cmdUpdCdx.Parameters.Add("@aErpB", SqlDbType.Char, 3, "aErpB")
            cmdUpdCdx.Parameters.Add("@aTrfB", SqlDbType.Char, 1, "aTrfB")
            cmdUpdCdx.Parameters.Add("@aRef", SqlDbType.Char, 12, "aRef")
            cmdUpdCdx.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdUpdCdx.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdUpdCdx.Parameters.Add("@aLib", SqlDbType.Decimal, 9, "aLib")
            cmdUpdCdx.Parameters.Add("@aBan", SqlDbType.Decimal, 9, "aBan")
            cmdUpdCdx.Parameters.Add("@aTip", SqlDbType.Char, 1, "aTip")
            cmdUpdCdx.Parameters.Add("@aDia", SqlDbType.Int, 4, "aDia")
            cmdUpdCdx.Parameters.Add("@aSta", SqlDbType.Char, 1, "aSta")
            cmdUpdCdx.Connection = cnnBDCbaCdx

            dapCdx.UpdateCommand = cmdUpdCdx

            cmdDelCdx = New SqlClient.SqlCommand("Delete CbaLib Where CbaLib_Con=@aCon")
            cmdDelCdx.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdDelCdx.Connection = cnnBDCbaCdx
            dapCdx.DeleteCommand = cmdDelCdx

            ' Update accepts each row's changes as it succeeds, so a failure partway leaves the
            ' earlier rows saved and the rest pending.
            dapCdx.Update(dasCdx, "tblCdx")
            bolGrabar = True
            Beep()
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString)
            Exit Sub
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Sets the bar to run from 0 to intMax in steps of 1; callers set intMax first.
    ''' </summary>
    Private Sub Parametros_ProgressBar()

        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    ''' <summary>
    ''' Sets the label, tooltip and modStaCnx from a live connection test; character 10 of modVecCba
    ''' being "0" overrides a successful test and marks the interface inactive.
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()

        'CONEXION A CONTABILIDAD
        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "Sin conexión a la Base de Datos.")
            staCnx = "0"
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & vbCr & "Con conexión a la Base de Datos.")
            staCnx = "1"
        End If
        If Mid(modVecCba, 10, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & vbCr & "La conexión a la Base de Datos está " & vbCr & "inactivada en forma manual." & vbCr & "Opción en parámetros.")
            staCnx = "0"
        End If
        modStaCnx = staCnx

    End Sub


    ''' <summary>
    ''' Returns "" when the accounting connection opens, or the exception message when it fails. The
    ''' Finally runs even after Return, so the test connection is closed and disposed in both cases;
    ''' if cnnBDCnt is already open the test is skipped and "" returned.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", _
                         Optional ByVal Password As String = "", _
                         Optional ByVal DataSource As String = "" _
                        ) As String

        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            Return ""
        End If

    End Function

End Class
