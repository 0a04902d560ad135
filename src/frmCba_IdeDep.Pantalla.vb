' Drives a Windows Forms screen for identifying the deposits on a bank statement, for one bank
' account and the working month. On load it resolves the Program Files path, fills the combos and
' resets the fields, then waits for a three-digit bank key in txtBco. Once the key is complete,
' txtBco_TextChanged calls Leer_CtaBco, which may call Leer_SaldoInicial; together they copy the
' bank row and its opening balance into form-level fields and labels, then show the statement rows
' and enable the filters. The toolbar handler picks an action by button position. The report
' action needs Asigna_Nombres and Asigna_Importes to fill the per-status names and totals before
' frmImp is shown.
Imports System.IO
Imports System.Data.SqlClient

Imports System.Resources
Imports System.Text

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

    Private Sub frmCba_IdeDep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a 64-bit processor the 32-bit Program Files folder is used as the base; strPF later
        ' prefixes the bank logo path in Leer_CtaBco.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        'Setear imagen botones menu
        Proceso_CargarLogos()
        ' bLoad is True only while the combos and fields are set up, and it is reset before the
        ' bank key is touched.
        bLoad = True
        Cargar_Combos()
        Inicializar_CamposTxt()
        Inicializar_Registro()
        bLoad = False
        ' "000" is the all-banks key that txtBco_TextChanged treats specially; it is set before
        ' the statement format is loaded.
        strBco = "000"
        Carga_FormatoCdx()
        ActivarInactivar_Registro(False)
        btnGrabar.Visible = False
        lblNomMes.Text = modNomMes
        Validar_CarpetaTrfBan()
        txtBco.Enabled = True
        txtBco.Text = ""
        ' Button 8 runs the statement deletion in tbaPrincipal_ButtonClick; hiding it here keeps
        ' that case out of reach as the form opens.
        tbaPrincipal.Buttons(8).Visible = False
        bolTrfEcb = False
        Conexion_a_Operacion()

        ' staCnxOpe is read right after Conexion_a_Operacion, so that call must stay before this
        ' test.
        If staCnxOpe = "1" Then
            cmsConCli.Enabled = True
        Else
            cmsConCli.Enabled = False
        End If
        ' Mono gives a TextBox its own edit menu, which would show instead of cmsConCli.
        txtNomDep.ContextMenu = Nothing
        ' Assigning modBco raises txtBco_TextChanged, which loads the bank at once if the key is
        ' already full length; otherwise the user types it.
        If modBan = "1" Then
            txtBco.Text = modBco
        Else
            txtBco.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the button's index in the collection, not on the button object, so reordering
    ''' or inserting toolbar buttons changes which case runs.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  ' Cancelar
                Proceso_cancelar()

            Case 4  'Reporte

                Cursor.Current = Cursors.WaitCursor
                Try
                    ' Any filter combo with nothing selected throws on SelectedItem.ToString, and
                    ' the Catch then shows the error and ends the case without printing or logging.
                    modRep = 14
                    ' modFiltros describes the bank, the account and every filter; it is used for
                    ' the report and is then appended to the audit text.
                    modFiltros = txtBco.Text.Trim() + " " + lblNomBco.Text.Trim() + ",  Cta:" + lblCtaBco.Text.Trim()
                    modFiltros = modFiltros + "  -   Mes:" + cmbFilMes.SelectedItem.ToString + " Sta:" + cmbFilSta.SelectedItem.ToString + " Iva:" + cmbFilIva.SelectedItem.ToString + " Dec:" + cmbFilMesDec.SelectedItem.ToString
                    Asigna_Nombres()
                    Asigna_Importes()
                    If chkDlls.Checked = True Then
                        modFiltros = modFiltros + " Dlls"
                        ' davCdxAnt holds the current view so the Finally block can restore davCdx
                        ' and redraw the grid even if loading the dollar view or the print dialog
                        ' throws.
                        davCdxAnt = New DataView
                        davCdxAnt = davCdx
                        Try
                            Cargar_Vista()
                            modDataView = davCdx
                            frmImp.ShowDialog()
                        Finally
                            davCdx = davCdxAnt
                            Exhibe_Cdx()
                        End Try
                    Else
                        modDataView = davCdx
                        frmImp.ShowDialog()
                    End If

                    ' Type "R" and the activity text go to Registra_seguridad; the text is cut to
                    ' its first 200 characters, so a 230-character description logs only 200.
                    strTipo = "R"
                    strActividad = "Reporte: Identificación de Depósitos. " & modFiltros

                    If Len(strActividad.Trim) > 200 Then
                        strActividad = Mid(strActividad, 1, 200)
                    End If
                    Registra_seguridad()

                Catch Ex As Exception
                    MessageBox.Show(Ex.Message.ToString)
                End Try
                Cursor.Current = Cursors.Default


            Case 6  ' Trf Movimientos
                ' The file name is taken from txtArch, which txtBco_TextChanged prefills as bank
                ' key, month and year, for example bank 001 and month 03 give "00103" followed by
                ' modAno, with ".csv" added under strPath.
                strArch = strPath + "\" + txtArch.Text.Trim + ".csv"
                If File.Exists(strArch) = False Then
                    Beep()
                    ErrorProv.SetError(txtArch, "El archivo " + strArch + " no existe.")
                    txtArch.Focus()
                    Exit Sub
                End If

                ' Any exception while building or showing the confirmation is reported as a
                ' missing bank account and ends the case without transferring.
                Try
                    Me.Respuesta = MessageBox.Show("Desea transferir movimientos del Estado de Cuenta del Banco," + Chr(13) + "del mes de " + modNomMes.Trim + " ?" + Chr(13) + Chr(13) + _
                                  "Este proceso grabará en bancos los movimientos de: " + Chr(13) + _
                                  "   Archivo del Banco " + strArch.Trim + Chr(13) + _
                                  "   Banco " + txtBco.Text.Trim + " " + lblNomBco.Text.Trim + Chr(13) + _
                                  "   Cuenta Bancaria " + lblCtaBco.Text.Trim + Chr(13) + Chr(13) + _
                                  "NOTA:  También borrará la Identificación de Depósitos de este mes.", "Confirmar!!!", _
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Catch Ex As Exception
                    MessageBox.Show("Debe seleccionar una cuenta bancaria", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Select
                End Try

                If Me.Respuesta = MsgBoxResult.Yes Then
                    ' The empty-name check runs only after the Yes answer, and after the existence
                    ' check above has already passed.
                    If Len(txtArch.Text) = 0 Then
                        Beep()
                        ErrorProv.SetError(txtArch, "Debe indicar un nombre de archivo")
                        txtArch.Focus()
                    Else
                        Cursor.Current = Cursors.WaitCursor
                        ' bolTrfEcb is True only while Proceso_TransfMovimientos runs, and it is
                        ' reset right after that call.
                        bolTrfEcb = True
                        Proceso_TransfMovimientos()
                        bolTrfEcb = False
                        Cursor.Current = Cursors.Default
                        PBar1.Visible = False
                        Cursor.Current = Cursors.Default
                    End If
                End If

            Case 8  ' Borrar Est de Cta
                Try
                    Me.Respuesta = MessageBox.Show("Desea Borrar el estado de cuenta ?" + Chr(13) + Chr(13) + _
                           "Este proceso borra los movimientos del estado de cuenta" + Chr(13) + _
                           "del mes de " + modNomMes + Chr(13) + _
                           "   Banco " + txtBco.Text.Trim + " " + lblNomBco.Text.Trim + "   Cuenta " + lblCtaBco.Text.Trim + Chr(13) + Chr(13) + _
                           "NOTA:  También borrará la Identificación de Depósitos de este mes.", "Confirmar!!!", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Catch Ex As Exception
                End Try

                ' Deletion runs only on an explicit Yes; No is the default button, so pressing
                ' Enter does not delete.
                If Me.Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    Borrar_MovBan()
                    MessageBox.Show("Fueron borrados los movimientos del estado de cuenta del mes " + modNomMes, "Fin de proceso...", MessageBoxButtons.OK)
                    Cursor.Current = Cursors.Default
                End If

            ' Each of the next dialogs is created anew on every click and shown modally, so the
            ' cursor stays busy until it closes.
            Case 10  'Parametros
                Cursor.Current = Cursors.WaitCursor
                Dim frmCba_ManParametros As AlviRel.frmCba_ManParametros = New AlviRel.frmCba_ManParametros
                frmCba_ManParametros.ShowDialog()
                Cursor.Current = Cursors.Default

            Case 12  'Captura del tipo de cambio
                Cursor.Current = Cursors.WaitCursor
                Dim frmCba_AltTc As AlviRel.frmCba_AltTc = New AlviRel.frmCba_AltTc
                frmCba_AltTc.ShowDialog()
                Cursor.Current = Cursors.Default

            Case 14  'Cambio de mes de trabajo
                Cursor.Current = Cursors.WaitCursor
                Dim frmCba_MesAud As AlviRel.frmCba_MesAud = New AlviRel.frmCba_MesAud
                frmCba_MesAud.ShowDialog()
                Cursor.Current = Cursors.Default

            Case 16  'Actualizacion del Iva a favor
                ' modAno goes through CInt, so it must hold numeric text; the prompt names the
                ' year before modAno as the source of the December balance.
                Me.Respuesta = MessageBox.Show("ESTE PROCESO:" + Chr(13) + "Lee el Iva a Favor a Diciembre del " + (CInt(modAno) - 1).ToString() + Chr(13) + _
                                                "y lo actualiza en el " + modAno, "Confirmar...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                If Me.Respuesta = MsgBoxResult.Yes Then Actualizar_IvaFav()


            Case 18  'Actualizacion de Tipos de Actividad Acreedoras
                Cursor.Current = Cursors.WaitCursor
                Dim frmCba_AltIvaAcr As AlviRel.frmCba_AltIvaAcr = New AlviRel.frmCba_AltIvaAcr
                frmCba_AltIvaAcr.ShowDialog()
                Cursor.Current = Cursors.Default

        End Select

    End Sub

    ''' <summary>
    ''' Copies the first nine status texts of cmbSta so that entry n names status code n as summed
    ''' in Asigna_Importes; cmbSta must hold at least nine items or Item throws, which the report's
    ''' Catch then shows.
    ''' </summary>
    Private Sub Asigna_Nombres()
        mNomId01 = cmbSta.Items.Item(0).ToString      '0 = "No clasificado"
        mNomId02 = cmbSta.Items.Item(1).ToString      '1 = Transito 24 y 72 hrs
        mNomId03 = cmbSta.Items.Item(2).ToString      '2 = Cheque de otro Banco
        mNomId04 = cmbSta.Items.Item(3).ToString      '3 = Bco Ext
        mNomId05 = cmbSta.Items.Item(4).ToString      '4 = ZF Iva Int/Liq
        mNomId06 = cmbSta.Items.Item(5).ToString      '5 = ZF Iva int/Emp
        mNomId07 = cmbSta.Items.Item(6).ToString      '6 = Pend Aplicacion
        mNomId08 = cmbSta.Items.Item(7).ToString      '7 = Mov a Aclarar
        mNomId09 = cmbSta.Items.Item(8).ToString      '8 = Ajuste por Sist
    End Sub

    ''' <summary>
    ''' Totals the amounts of davCdx by status code. Codes 1 and 2 add the identified amount
    ''' (aDepIde); all other codes add the unidentified amount (aDepNoIde). A status outside 0 to 8
    ''' is left out of every total. Example: rows (status 1, aDepIde 100), (status 0, aDepNoIde 50)
    ''' and (null status, aDepNoIde 20) give mImpId02 = 100 and mImpId01 = 70.
    ''' </summary>
    Private Sub Asigna_Importes()
        mImpId01 = 0
        mImpId02 = 0
        mImpId03 = 0
        mImpId04 = 0
        mImpId05 = 0
        mImpId06 = 0
        mImpId07 = 0
        mImpId08 = 0
        mImpId09 = 0
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                ' Each row is read through the grid's current row index, so the grid must show
                ' davCdx in the same order; the grid is left on the last row.
                grdCdx.CurrentRowIndex = intI
                Try
                    ' A null or missing status fails the conversion and becomes "0", so that row
                    ' counts as unclassified; failed amounts likewise count as zero.
                    strTem = davCdx.Item(grdCdx.CurrentRowIndex)("aDepSta")
                Catch Ex As Exception
                    strTem = "0"
                End Try
                Try
                    decTem1 = davCdx.Item(grdCdx.CurrentRowIndex)("aDepNoIde")
                Catch Ex As Exception
                    decTem1 = 0
                End Try
                Try
                    decTem2 = davCdx.Item(grdCdx.CurrentRowIndex)("aDepIde")
                Catch Ex As Exception
                    decTem2 = 0
                End Try
                Select Case strTem
                    Case "0" : mImpId01 = mImpId01 + decTem1        '0 = "No clasificado"
                    Case "1" : mImpId02 = mImpId02 + decTem2        '1 = Transito 24 y 72 hrs
                    Case "2" : mImpId03 = mImpId03 + decTem2        '2 = Cheque de otro Banco
                    Case "3" : mImpId04 = mImpId04 + decTem1        '3 = Bco Ext
                    Case "4" : mImpId05 = mImpId05 + decTem1        '4 = ZF Iva Int/Liq
                    Case "5" : mImpId06 = mImpId06 + decTem1        '5 = ZF Iva int/Emp
                    Case "6" : mImpId07 = mImpId07 + decTem1        '6 = Pend Aplicacion
                    Case "7" : mImpId08 = mImpId08 + decTem1        '7 = Mov a Aclarar
                    Case "8" : mImpId09 = mImpId09 + decTem1        '8 = Ajuste por Sist
                End Select
            Next
        End If
    End Sub

    Private Sub txtBco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        ' Nothing happens until the key reaches MaxLength, so partial typing never queries the
        ' database; txtBco_KeyDown pads short keys to reach it.
        If Len(txtBco.Text) = txtBco.MaxLength Then
            strBco = txtBco.Text.Trim

            ' The all-banks key still calls Leer_CtaBco, then overwrites the labels, ledger
            ' account "1102", pesos and zero balances, and removes the logo.
            If txtBco.Text = "000" Then
                Leer_CtaBco()
                lblNomBco.Text = "TODOS"
                lblCtaBco.Text = "TODAS"
                strCtaContab = "1102"
                strMon = "0"

                lblCta.Text = "Cta Pesos"
                lblCta.ForeColor = Color.Blue
                lblCtaBco.ForeColor = Color.Blue

                PicLogoBanco.Image = Nothing

                decSalIniLib = 0
                decSalIniBan = 0
                decSalIni = 0
                intBan = 0

                ' strVecAud is reset to twelve "0" characters, the same default Leer_CtaBco uses
                ' when the column is null or empty.
                strVecAud = StrDup(12, "0")

                bolNuevoCdx = True
                tbaPrincipal.Buttons(6).Enabled = True
                txtArch.Enabled = True
                ErrorProv.SetError(txtArch, "")
                ErrorProv.SetError(txtBco, "")
                ErrorProv.SetError(txtArch, "")
                ' Builds the default statement file name, bank key plus working month plus year,
                ' which the transfer action turns into a .csv path.
                strArch = txtBco.Text.Trim + modMesOpe + modAno
                txtArch.Text = strArch
                Exhibe_Cdx()
                Habilitar_Filtros()
                txtBco.Enabled = False
                Inicializar_Registro()
                ActivarInactivar_Registro(False)
                ' With modSta equal to 1 the record grid, the file name and the transfer button
                ' stay disabled after the bank loads.
                If modSta = 1 Then
                    grdReg.Enabled = False
                    txtArch.Enabled = False
                    tbaPrincipal.Buttons(6).Enabled = False
                End If
                cmbSta.Focus()

            Else
                Leer_CtaBco()

                ' bolExisteBan is set True by Leer_CtaBco only after a matching row was read; an
                ' unknown key leaves the box enabled with an error mark.
                If bolExisteBan = True Then
                    bolNuevoCdx = True
                    tbaPrincipal.Buttons(6).Enabled = True
                    txtArch.Enabled = True
                    ErrorProv.SetError(txtArch, "")
                    ErrorProv.SetError(txtBco, "")
                    ErrorProv.SetError(txtArch, "")
                    strArch = txtBco.Text.Trim + modMesOpe + modAno
                    txtArch.Text = strArch
                    Exhibe_Cdx()
                    Habilitar_Filtros()
                    txtBco.Enabled = False
                    Inicializar_Registro()
                    ActivarInactivar_Registro(False)
                    If modSta = 1 Then
                        grdReg.Enabled = False
                        txtArch.Enabled = False
                        tbaPrincipal.Buttons(6).Enabled = False
                    End If
                    cmbSta.Focus()
                Else
                    Beep()
                    ErrorProv.SetError(txtBco, "No existe el banco")
                    txtBco.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        ' Enter or Down left-pads the key with zeros to three characters, for example "7" becomes
        ' "007", which reaches full length and fires TextChanged; an empty box just keeps focus.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            If Len(txtBco.Text) Then
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") + txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Enter, Tab and Escape are swallowed so they are not inserted. Digits and other control
        ' keys such as Backspace pass through, and every other key is rejected.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDoc.KeyDown
        ' Enter or Down steps focus through the entry fields: txtDoc, txtNomDep, txtComent, then
        ' cmbMes.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            txtNomDep.Focus()
        End If
    End Sub

    Private Sub txtDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDoc.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtNomDep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomDep.GotFocus
        Try
            ' Selects from the start up to the trimmed length, so trailing spaces are left
            ' unselected; any selection error is ignored.
            txtNomDep.Select(0, Len(txtNomDep.Text.Trim))
        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtNomDep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNomDep.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            txtComent.Focus()
        End If
    End Sub

    Private Sub txtNomDep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomDep.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtComent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComent.GotFocus
        Try
            txtComent.Select(0, Len(txtComent.Text.Trim))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtComent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComent.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Down Then
            cmbMes.Focus()
        End If
    End Sub

    Private Sub txtComent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComent.KeyPress
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' The bank catalog dialog returns its choice in modClaveBan; an empty value means nothing
        ' was picked, and a key is put in txtBco so TextChanged loads that bank.
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub

    ''' <summary>
    ''' Reads the CbaBco row for strBco with a parameterized query and takes columns by position: 1
    ''' name, 3 account, 4 ledger account, 5 currency, 7 logo item, 8 and 9 book and bank opening
    ''' balances, 10 intBan, 11 strVecAud. Each column is read in its own Try, so a null or mistyped
    ''' value falls back to a default instead of aborting the load. The reader and connection are
    ''' closed in Finally whatever happens.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            strBan = "SELECT * FROM CbaBco " & _
                     "WHERE CbaBco_Bco = @Bco"
            cmdBan = New SqlCommand(strBan, cnnBDCba)
            cmdBan.Parameters.AddWithValue("@Bco", strBco.Trim)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand.Parameters.AddWithValue("@Bco", strBco.Trim)
            darBan = cmdBan.ExecuteReader()
            If darBan.HasRows Then
                If darBan.Read() Then

                    Try
                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch Ex As Exception
                        lblNomBco.Text = ""
                    End Try

                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch Ex As Exception
                        lblCtaBco.Text = ""
                    End Try

                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch Ex As Exception
                        strCtaContab = "0"
                    End Try

                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch Ex As Exception
                        strMon = "0"
                    End Try

                    ' Currency "0" shows a pesos account in blue and "1" a dollar account in
                    ' green; any other code leaves the label as it was.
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

                    Try
                        ' The previous logo is detached and disposed before the new one loads. The
                        ' bank's logo text selects a cmbBan item, and that item is the file name
                        ' under strPF, modPathDirSie and modPathDirLog; any failure leaves no
                        ' logo.
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                        End If
                        strBan = darBan.GetString(7).Trim
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = Image.FromFile(strPF + modPathDirSie + modPathDirLog + "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch Ex As Exception
                        imgLogo = Nothing
                    End Try

                    Try
                        decSalIniLib = darBan.GetDecimal(8)
                    Catch Ex As Exception
                        decSalIniLib = 0
                    End Try

                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch Ex As Exception
                        decSalIniBan = 0
                    End Try

                    ' In January the opening balance is the bank balance stored in CbaBco; for any
                    ' other month it comes from the prior month's row in CbaSal.
                    If modMesOpe = "01" Then
                        decSalIni = decSalIniBan
                    Else
                        Leer_SaldoInicial()
                    End If

                    Try
                        ' intBan is read as text and converted on assignment; a null or
                        ' non-numeric value falls to 0.
                        intBan = darBan.GetString(10).Trim
                    Catch Ex As Exception
                        intBan = 0
                    End Try

                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch Ex As Exception
                        strVecAud = StrDup(12, "0")
                    End Try

                    ' An empty stored value gets the same twelve-zero default as a null one.
                    If Len(strVecAud) = 0 Then
                        strVecAud = StrDup(12, "0")
                    End If

                    bolExisteBan = True

                End If
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads decSalIni from column 3 of the CbaSal row for this bank and the previous month; with
    ''' no row, or a null balance, it stays 0. It is called only when the month is not "01", so the
    ''' previous month is never "00".
    ''' </summary>
    Private Sub Leer_SaldoInicial()
        '(Mes anterior = Mes Seleccionado - 1)
        strMesOpe = Val(modMesOpe - 1)
        ' Pads the previous month to two digits: modMesOpe "03" gives 2, then "02", matching the
        ' stored CbaSal_Mes format.
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") + strMesOpe.Trim
        Try
            decSalIni = 0
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()
            strSal = "SELECT * FROM CbaSal " & _
                      "WHERE CbaSal_Bco = @Bco AND " & _
                         "CbaSal_Mes = @Mes"
            cmdSal = New SqlCommand(strSal, cnnBDCbaSal)
            cmdSal.Parameters.AddWithValue("@Bco", txtBco.Text)
            cmdSal.Parameters.AddWithValue("@Mes", strMesOpe)
            dapSal.SelectCommand = New SqlCommand(strSal, cnnBDCbaSal)
            dapSal.SelectCommand.Parameters.AddWithValue("@Bco", txtBco.Text)
            dapSal.SelectCommand.Parameters.AddWithValue("@Mes", strMesOpe)
            darSal = cmdSal.ExecuteReader()
            If darSal.HasRows Then
                If darSal.Read() Then
                    Try
                        decSalIni = darSal.GetDecimal(3)
                    Catch Ex As Exception
                        decSalIni = 0
                    End Try
                End If
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message.ToString)
        Finally
            cmdSal.Dispose()
            dapSal.Dispose()
            If darSal IsNot Nothing Then darSal.Close()
            cnnBDCbaSal.Close()
            cnnBDCbaSal.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the entry fields, the filters and the totals to their starting values and disables
    ''' the transfer until a bank is chosen; clearing txtBco does not trigger a bank load because
    ''' its length is below MaxLength.
    ''' </summary>
    Private Sub Inicializar_CamposTxt()
        Habilitar_Filtros()

        PicLogoBanco.Image = Nothing
        txtBco.Text = ""
        lblNomBco.Text = ""
        lblCtaBco.Text = ""
        lblCta.Text = "Cuenta"
        txtArch.Text = ""
        dtpFec.Value = Today.Date
        lblDepNoIde.Text = ""
        lblDepIde.Text = ""
        cmbSta.SelectedIndex = 0
        cmbIva.SelectedIndex = 0
        lblIvaZf.Text = ""
        lblIvaInt.Text = ""
        txtDoc.Text = ""
        txtNomDep.Text = ""
        txtComent.Text = ""
        cmbMes.SelectedIndex = 0


        ' The filter combos start at fixed positions, so they must already hold at least 10, 4 and
        ' 14 items; Load calls Cargar_Combos before this method for that reason.
        cmbFilSta.SelectedIndex = 9
        cmbFilIva.SelectedIndex = 3
        txtFilNomDep.Text = ""
        cmbFilMesDec.SelectedIndex = 13
        cmbFilMes.SelectedIndex = 0

        lblTotDepNoIde.Text = ""
        lblTotDepIde.Text = ""
        lblTotDep.Text = ""

        lblReg.Text = ""
        txtArch.Enabled = False
        tbaPrincipal.Buttons(6).Enabled = False
        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(False)
        bolNuevoCdx = True
    End Sub


End Class
