' Imports a bank statement text file into CbaBan movement rows, shows the selected bank's deposits
' in a grid for identification, saves grid edits back, and writes the bank's opening and closing
' balances for the operating month. Proceso_TransfMovimientos opens the file as file number 1 and
' hands it to a per-bank parser such as Transf_Banamex, which turns each line into movement values
' and picks up the statement balances. Proceso_TransfMovimientos then reloads the grid with
' Exhibe_Cdx and, unless bolPeriodoErr was set, writes balances through Actualizar_Saldos.
' Proceso_Grabar pushes edited grid rows through dapCdx, then writes balances and resets the form
' with Proceso_cancelar. The grid path shares cnnBDCbaCdx, dapCdx, dasCdx and davCdx, while the
' import and balance path uses cnnBDCba.
Option Strict Off
Option Explicit On
Imports System.Globalization.CultureInfo
Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region " Declaración de Variables "

    ''' <summary>
    ''' Set True when an import stops on a line from another month or on an exception;
    ''' Proceso_TransfMovimientos then skips the balance update and the success message.
    ''' </summary>
    Private bolPeriodoErr As Boolean

#End Region

#Region " Rutinas del Catálogo "

    ''' <summary>
    ''' Saves the rows of tblCdx to CbaBan in one adapter pass, then writes balances and resets the
    ''' form; the last two steps run only if the save succeeds.
    ''' </summary>
    Private Sub Proceso_Grabar()

        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            ' Each parameter's source column (the fourth argument) matches a column name of the
            ' vwIdeDep rows in tblCdx, so the adapter fills it from each new row.
            Dim cmdInsercion As New SqlClient.SqlCommand( _
            "Insert CbaBan " & _
            "(CbaBan_Bco,CbaBan_Mes,CbaBan_Fec,CbaBan_Des,CbaBan_Ref,CbaBan_Dep,CbaBan_Che,CbaBan_Erp,CbaBan_Trf,CbaBan_DepNoIde,CbaBan_DepIde,CbaBan_DepSta,CbaBan_DepTabIva,CbaBan_DepIvaZf,CbaBan_DepIvaInt,CbaBan_DepDoc,CbaBan_DepNomDep,CbaBan_DepComent,CbaBan_DepMesDec)" & _
            "values (@aBco,@aMes,@aFec,@aDes,@aRef,@aDep,@aChe,@aErp,@aTrf,@aDepNoIde,@aDepIde,@aDepSta,@aDepTabIva,@aDepIvaZf,@aDepIvaInt,@aDepDoc,@aDepNomDep,@aDepComent,@aDepMesDec)")

            cmdInsercion.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdInsercion.Parameters.Add("@aMes", SqlDbType.Char, 2, "aMes")
            cmdInsercion.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsercion.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsercion.Parameters.Add("@aRef", SqlDbType.Char, 10, "aRef")
            cmdInsercion.Parameters.Add("@aDep", SqlDbType.Decimal, 9, "aDep")
            cmdInsercion.Parameters.Add("@aChe", SqlDbType.Decimal, 9, "aChe")
            cmdInsercion.Parameters.Add("@aErp", SqlDbType.Char, 3, "aErp")
            cmdInsercion.Parameters.Add("@aTrf", SqlDbType.Char, 1, "aTrf")

            cmdInsercion.Parameters.Add("@aDepNoIde", SqlDbType.Decimal, 9, "aDepNoIde")
            cmdInsercion.Parameters.Add("@aDepIde", SqlDbType.Decimal, 9, "aDepIde")
            cmdInsercion.Parameters.Add("@aDepSta", SqlDbType.Char, 1, "aDepSta")
            cmdInsercion.Parameters.Add("@aDepTabIva", SqlDbType.Char, 1, "aDepTabIva")
            cmdInsercion.Parameters.Add("@aDepIvaZf", SqlDbType.Decimal, 9, "aDepIvaZf")
            cmdInsercion.Parameters.Add("@aDepIvaInt", SqlDbType.Decimal, 9, "aDepIvaInt")
            cmdInsercion.Parameters.Add("@aDepDoc", SqlDbType.Char, 10, "aDepDoc")
            cmdInsercion.Parameters.Add("@aDepNomDep", SqlDbType.Char, 80, "aDepNomDep")
            cmdInsercion.Parameters.Add("@aDepComent", SqlDbType.Char, 200, "aDepComent")
            cmdInsercion.Parameters.Add("@aDepMesDec", SqlDbType.Char, 2, "aDepMesDec")

            cmdInsercion.Connection = cnnBDCbaCdx
            dapCdx.InsertCommand = cmdInsercion

            ' Every column is rewritten, and the row is found by its aCon value alone, so aCon
            ' must hold the CbaBan_Con key of the loaded row.
            Dim cmdActualizacion As New SqlClient.SqlCommand( _
            "Update CbaBan " & _
            "Set CbaBan_Bco = @aBco, CbaBan_Mes = @aMes, CbaBan_Fec = @aFec, CbaBan_Des = @aDes, CbaBan_Ref = @aRef, CbaBan_Dep = @aDep, CbaBan_Che = @aChe, CbaBan_Erp = @aErp, CbaBan_Trf = @aTrf, " & _
            "CbaBan_DepNoIde = @aDepNoIde, CbaBan_DepIde = @aDepIde, CbaBan_DepSta = @aDepSta, CbaBan_DepTabIva = @aDepTabIva, CbaBan_DepIvaZf = @aDepIvaZf, CbaBan_DepIvaInt = @aDepIvaInt, CbaBan_DepDoc = @aDepDoc, CbaBan_DepNomDep = @aDepNomDep, CbaBan_DepComent = @aDepComent, CbaBan_DepMesDec = @aDepMesDec " & _
            "Where CbaBan_Con=@aCon")

            cmdActualizacion.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdActualizacion.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdActualizacion.Parameters.Add("@aMes", SqlDbType.Char, 2, "aMes")
            cmdActualizacion.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdActualizacion.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdActualizacion.Parameters.Add("@aRef", SqlDbType.Char, 10, "aRef")
            cmdActualizacion.Parameters.Add("@aDep", SqlDbType.Decimal, 9, "aDep")
            cmdActualizacion.Parameters.Add("@aChe", SqlDbType.Decimal, 9, "aChe")
            cmdActualizacion.Parameters.Add("@aErp", SqlDbType.Char, 3, "aErp")
            cmdActualizacion.Parameters.Add("@aTrf", SqlDbType.Char, 1, "aTrf")

            cmdActualizacion.Parameters.Add("@aDepNoIde", SqlDbType.Decimal, 9, "aDepNoIde")
            cmdActualizacion.Parameters.Add("@aDepIde", SqlDbType.Decimal, 9, "aDepIde")
            cmdActualizacion.Parameters.Add("@aDepSta", SqlDbType.Char, 1, "aDepSta")
            cmdActualizacion.Parameters.Add("@aDepTabIva", SqlDbType.Char, 1, "aDepTabIva")
            cmdActualizacion.Parameters.Add("@aDepIvaZf", SqlDbType.Decimal, 9, "aDepIvaZf")
            cmdActualizacion.Parameters.Add("@aDepIvaInt", SqlDbType.Decimal, 9, "aDepIvaInt")
            cmdActualizacion.Parameters.Add("@aDepDoc", SqlDbType.Char, 10, "aDepDoc")
            cmdActualizacion.Parameters.Add("@aDepNomDep", SqlDbType.Char, 80, "aDepNomDep")
            cmdActualizacion.Parameters.Add("@aDepComent", SqlDbType.Char, 200, "aDepComent")
            cmdActualizacion.Parameters.Add("@aDepMesDec", SqlDbType.Char, 2, "aDepMesDec")

            cmdActualizacion.Connection = cnnBDCbaCdx
            dapCdx.UpdateCommand = cmdActualizacion

            ' Deleted grid rows are removed by key only.
            Dim cmdBorrado As New SqlClient.SqlCommand( _
            "Delete CbaBan " & _
            "Where CbaBan_Con=@aCon")

            cmdBorrado.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdBorrado.Connection = cnnBDCbaCdx
            dapCdx.DeleteCommand = cmdBorrado

            ' The adapter runs the insert, update or delete command that fits each row's RowState
            ' in tblCdx.
            dapCdx.Update(dasCdx, "tblCdx")
            Beep()

        Catch ex As Exception
            ' Return leaves before Actualizar_Saldos and Proceso_cancelar, so a failed save leaves
            ' the grid and balances as they were; the Finally block still closes the connection.
            MessageBox.Show(ex.Message.ToString)
            Return

        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try

        ' Balances are written and the form is reset once the rows are saved.
        Actualizar_Saldos()

        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' The date picker stays disabled in both states; only the status, IVA, document, name, comment
    ''' and month controls follow bolValor.
    ''' </summary>
    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)

        Me.dtpFec.Enabled = False
        Me.cmbSta.Enabled = bolValor
        Me.cmbIva.Enabled = bolValor
        Me.txtDoc.Enabled = bolValor

        Me.txtNomDep.Enabled = bolValor
        Me.txtComent.Enabled = bolValor
        Me.cmbMes.Enabled = bolValor

    End Sub

    ''' <summary>
    ''' Clears the record, swaps the grid for the "99" result set, hides the save button and hands
    ''' focus back to the bank box so a new bank can be entered.
    ''' </summary>
    Private Sub Proceso_cancelar()

        Inicializar_CamposTxt()
        Inicializar_Registro()
        ActivarInactivar_Registro(False)

        Carga_FormatoCdx()

        btnGrabar.Visible = False
        txtBco.Enabled = True
        txtBco.Text = ""
        txtBco.Focus()
    End Sub

    Private Sub Carga_FormatoCdx()
        strClave = StrDup(2, "9")
        Try

            dasCdx.Clear()

            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            ' Clears tblCdx and refills it only with rows whose aMes is "99", so the grid no
            ' longer shows the previous bank's movements.
            strCdx = "SELECT * " & _
                    "FROM vwIdeDep " & _
                    "WHERE aMes = " & PreparaStr("99")

            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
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

    Private Sub Exhibe_Cdx()

        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            ' Loads the bank's rows with a positive deposit; the bank code is passed as a
            ' parameter, trimmed of spaces.
            strCdx = "SELECT * " & _
                    "FROM vwIdeDep " & _
                    "WHERE aBco = @aBco AND aDep  > " & PreparaStr(0)

            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@aBco", strBco.Trim)

            ' A new DataSet is made on each call, so tblCdx and davCdx always reflect this query
            ' alone.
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

        Exhibe_Totales()

        ' Moves the grid to the last row so the newest movement is selected; skipped on an empty
        ' view.
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If

        ' Printing (toolbar button 4) and chkDlls are enabled only when the view has rows.
        Botones_ImprimeModifica()

    End Sub

    ''' <summary>
    ''' Fills the display columns aDepDesSta, aDepPorIva and aDepDesMesDec of every row from the
    ''' stored codes, using the hidden combo boxes as lookup tables and stepping the progress bar
    ''' once per row.
    ''' </summary>
    Private Sub Carga_Vista()

        If davCdx.Count > 0 Then
            intMax = davCdx.Count
            Parametros_ProgressBar()
            For intI = 0 To davCdx.Count - 1
                grdCdx.CurrentRowIndex = intI
                PBar1.PerformStep()

                Try
                    ' A value that cannot become a string, such as a DBNull, falls back to code
                    ' "0".
                    strTem = davCdx(grdCdx.CurrentRowIndex)("aDepSta")
                Catch ex As Exception
                    strTem = "0"
                End Try
                ' The code string becomes the combo index under Option Strict Off; for example "2"
                ' selects the third item, whose trimmed text is written to the row.
                cmbStaGrl.SelectedIndex = strTem
                strTem = cmbStaGrl.SelectedItem.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepDesSta") = strTem

                Try
                    strTem = davCdx(grdCdx.CurrentRowIndex)("aDepTabIva")
                Catch ex As Exception
                    strTem = "0"
                End Try
                cmbIvaGrl.SelectedIndex = strTem
                strTem = cmbIvaGrl.SelectedItem.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepPorIva") = strTem

                Try
                    strTem = davCdx(grdCdx.CurrentRowIndex)("aDepMesDec")
                Catch ex As Exception
                    strTem = "0"
                End Try
                cmbDecGrl.SelectedIndex = strTem
                strTem = cmbDecGrl.SelectedItem.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepDesMesDec") = strTem

                ' Unselects the row that setting CurrentRowIndex moved to, so the loop leaves no
                ' rows selected.
                grdCdx.UnSelect(grdCdx.CurrentRowIndex)

            Next
            PBar1.Visible = False
        End If

    End Sub

    Private Sub Inicializar_Campos()
        Inicializar_CamposTxt()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    ''' <summary>
    ''' Hides the save button and enables saving only when the grid view has rows.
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
        btnGrabar.Visible = bolValor
    End Sub

    Private Sub Inicializar_Tabla()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
            chkDlls.Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
            chkDlls.Enabled = False
        End If
    End Sub

#End Region

#Region " Rutinas del Formulario "

    ''' <summary>
    ''' Limits the date picker to the operating month, from day 1 to day modDia.
    ''' </summary>
    Private Sub Rango_Fecha()
        ' Widening to the whole year first keeps each later assignment valid: going from a March
        ' range to July, setting MinDate to 1 July would exceed the old MaxDate of 31 March and
        ' throw.
        dtpFec.MinDate = New Date(CInt(modAno), 1, 1)
        dtpFec.MaxDate = New Date(CInt(modAno), 12, 31)
        dtpFec.MinDate = New Date(CInt(modAno), CInt(modMesOpe), 1)
        dtpFec.MaxDate = New Date(CInt(modAno), CInt(modMesOpe), CInt(modDia))

    End Sub

    ''' <summary>
    ''' Runs a whole statement import: prepares movements and line count, parses the file for the
    ''' chosen bank, reloads the grid, then writes balances and shows the closing balance.
    ''' </summary>
    Private Sub Proceso_TransfMovimientos()

        Borrar_MovBan()

        Calcular_registros()

        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()
        bolPeriodoErr = False
        Try

        ' intK sets the progress bar's maximum; each parsed line steps it once.
        intMax = intK
        Parametros_ProgressBar()

        ChDir(Me.strPath)
        ' The parser reads through file number 1, so this number must match EOF(1) and
        ' LineInput(1) in Transf_Banamex.
        FileOpen(1, Me.strArch, OpenMode.Input)
        Me.strBco = txtBco.Text.Trim

        ' intBan chooses the parser: 0 runs Transf_Banamex, 1 runs Transf_Bancomer, and 2 to 7
        ' read nothing.
        Select Case intBan

            Case 0
                Transf_Banamex()
            Case 1
                Transf_Bancomer()
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
        End Select

        ' A line that cannot be read stops the import as a line from another month does.
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            bolPeriodoErr = True
        Finally
            ' File 1 and the connection are closed on every path, including after a parser has
            ' already closed them and returned.
            Dim intNumCnx() As Integer = {1}
            FileClose(intNumCnx)

            PBar1.Visible = False

            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try

        ' The grid is reloaded even after a failed import, so rows written before the stop are
        ' shown.
        Exhibe_Cdx()

        If bolPeriodoErr Then Return

        ' Runs before lblTotDep is recomputed below, so when bolTrfEcb is False the closing
        ' balance is read from the label as Exhibe_Cdx left it.
        Actualizar_Saldos()

        ' Closing balance = opening + deposits − checks; for example 1,000.00 + 500.00 − 200.00 =
        ' 1,300.00 in black, while a negative result is shown in red.
        decSalFin = decSalIniEcb + decTotDep - decTotChe
        If decSalFin < 0 Then
            lblTotDep.ForeColor = Color.Red
        Else
            lblTotDep.ForeColor = Color.Black
        End If
        lblTotDep.Text = Format(decSalFin, "#,##0.00")

        Beep()
        MessageBox.Show("Mes de " & modNomMes.Trim & " TRANSFERIDO", "Fin de proceso", MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Writes the opening balance as the prior period's bank balance and the closing balance as the
    ''' operating month's, each as an UPDATE text stored in strDatos and dapBan.UpdateCommand before
    ''' Actualiza_datos runs.
    ''' </summary>
    Private Sub Actualizar_Saldos()

        ' Without a statement-supplied closing balance, the total label is used; text that is not
        ' a number gives 0.
        If Not bolTrfEcb Then
            Try
                decSalFinEcb = CDec(lblTotDep.Text)
            Catch ex As Exception
                decSalFinEcb = 0
            End Try
        End If

        ' January has no prior month in CbaSal, so its opening balance goes to the bank's CbaBco
        ' record instead.
        If modMesOpe = "01" Then
            strBan = "UPDATE CbaBco SET CbaBco_SalIniBan = " & PreparaStr(decSalIniEcb.ToString(InvariantCulture)) & _
                                " WHERE CbaBco_Bco = " & PreparaStr(txtBco.Text)

            dapBan.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

            strDatos = strBan
            Actualiza_datos()

        Else
            ' The month string minus 1 becomes a number, then is padded to two digits: "07" gives
            ' 6, then "06".
            strMesOpe = Val(modMesOpe - 1)
            strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim

            ' InvariantCulture keeps the decimal point as "." in the SQL text whatever the
            ' machine's culture.
            strBan = "UPDATE CbaSal SET CbaSal_Ban = " & PreparaStr(decSalIniEcb.ToString(InvariantCulture)) & _
                                    " WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & _
                                    " AND CbaSal_Mes = " & PreparaStr(strMesOpe)

            dapBan.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

            strDatos = strBan
            Actualiza_datos()
        End If

        ' Pads the operating month to two digits so it matches CbaSal_Mes, for example "7" becomes
        ' "07".
        strMesOpe = Val(modMesOpe)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim

        strBan = "UPDATE CbaSal SET CbaSal_Ban = " & PreparaStr(decSalFinEcb.ToString(InvariantCulture)) & _
                            " WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & _
                            " AND CbaSal_Mes = " & PreparaStr(strMesOpe)

        dapBan.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)

        strDatos = strBan
        Actualiza_datos()

    End Sub

    ''' <summary>
    ''' Parses a Banamex statement: numbered lines become movements passed to Grabar_MovBan, and the
    ''' "Saldo Inicial:" and "Saldo Final:" lines set the statement balances.
    ''' </summary>
    Private Sub Transf_Banamex()

        Do Until EOF(1)
            PBar1.PerformStep()
            strLinea = LineInput(1)

            ' bolFin is reset so each line gets at least one EliminarCaracteres pass; the loop
            ' ends only when EliminarCaracteres sets bolFin to True.
            bolFin = False
            Do Until bolFin = True
                EliminarCaracteres()
            Loop

            strLinea = EliminaComillas(strLinea.Trim).Trim

            Dim strPtoVrg() As String = Split(strLinea, strDelim)

            ' Only lines whose first field is a number from 1 up to 4999 are movements; headers
            ' and balance lines fall through to the checks below.
            If Val(strPtoVrg(0)) > 0 And Val(strPtoVrg(0)) < 5000 Then
                Try
                    strFec = strPtoVrg(1).Trim
                Catch ex As Exception
                    ' A missing date field becomes day 01 of the operating month and year.
                    strFec = "01" & modMesOpe & modAno
                End Try

                ' The date is DMMYYYY or DDMMYYYY: "5072024" gives day 5, month 07, year 2024, and
                ' "15072024" gives day 15. Other lengths keep the parts from the previous line.
                Select Case Len(strFec.Trim)
                    Case 7
                        strDiaX = Mid(strFec, 1, 1)
                        strMesX = Mid(strFec, 2, 2)
                        strAnoX = Mid(strFec, 4, 4)
                    Case 8
                        strDiaX = Mid(strFec, 1, 2)
                        strMesX = Mid(strFec, 3, 2)
                        strAnoX = Mid(strFec, 5, 4)
                End Select

                datFec = DateSerial(CInt(strAnoX), CInt(strMesX), CInt(strDiaX))
                strFechaG = Format(datFec.Date, "yyyyMMdd")

                strMes = Month(datFec).ToString
                strMes = StrDup(2 - Len(strMes.Trim), "0") & strMes.Trim

                ' One line from another month stops the whole import; movements already passed to
                ' Grabar_MovBan are not undone here.
                If strMes <> modMesOpe Then
                    MessageBox.Show("El archivo " & strArch & " es del mes " & modMesOpe & vbCr & "Debe cambiarse de período.", "No coincide el período.", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Dim intNumCnx() As Integer = {1}
                    FileClose(intNumCnx)

                    PBar1.Visible = False
                    cnnBDCba.Close()
                    cnnBDCba.Dispose()

                    bolPeriodoErr = True
                    Return
                End If

                ' Field 3 is the charge and field 4 the deposit; a missing or non-numeric field
                ' counts as 0.
                Try
                    decChe = strPtoVrg(3)
                Catch ex As Exception
                    decChe = 0
                End Try

                Try
                    decDep = strPtoVrg(4)
                Catch ex As Exception
                    decDep = 0
                End Try

                ' A missing description field leaves both reference and description empty.
                Try
                    strDes = strPtoVrg(2).Trim
                Catch ex As Exception
                    strRef = ""
                    strDes = ""
                End Try

                ' Transfer lines get a ten-character reference of "000" plus the seven characters
                ' from position 7, for example "P TEF 1234567" gives "0001234567"; other lines
                ' take the first ten characters.
                If Mid(strDes, 1, 5) = "P TEF" Then
                    strRef = "000" & Mid(strDes, 7, 7)
                Else
                    strRef = Mid(strDes, 1, 10)
                End If

                ' Deposits never keep a reference; a leading block of ten zeros is removed from
                ' their description.
                If decDep > 0 Then
                    If Mid(strDes, 1, 10) = "0000000000" Then
                        strRef = ""
                        strDes = Mid(strDes, 11)
                    Else
                        strRef = ""
                    End If
                Else
                    ' For charges the first fifteen characters are dropped and transfer lines get
                    ' the "P TEF " prefix back, so the reference is not repeated in the text.
                    If Mid(strDes, 1, 5) = "P TEF" Then
                        strDes = "P TEF " & Mid(strDes, 16)
                    Else
                        'Elimina los primeros 10 caracteres de la descripción
                        strDes = Mid(strDes, 11)
                    End If
                End If

                strPol = ""
                strCta = ""
                strNom = ""
                strErp = "ECB"

                strTrf = "1"

                ' Lines with both amounts zero are skipped.
                If Not (decDep = 0 And decChe = 0) Then

                    ' Every imported deposit starts fully unidentified: the whole amount is
                    ' unidentified, status and IVA codes are "0", and the comment carries the bank
                    ' description.
                    decDepNoIde = decDep
                    decDepIde = 0
                    strDepSta = "0"
                    strDepTabIva = "0"
                    decIvaZf = 0
                    decIvaInt = 0
                    strDepDoc = ""
                    strDepNomDep = ""
                    strDepComent = strDes
                    strDepMesDec = ""
                    Grabar_MovBan()

                End If

            ElseIf strPtoVrg(0) = "Saldo Inicial:" Then
                ' The amount is in field 2 and a "-" in field 1 makes it negative; "Saldo
                ' Inicial:", "-", "1500.00" gives −1500.00.
                Try
                    decSalIniEcb = CDec(strPtoVrg(2))
                Catch ex As Exception
                    decSalIniEcb = 0
                End Try
                If strPtoVrg(1) = "-" Then
                    decSalIniEcb = -1 * decSalIniEcb
                End If

            ElseIf strPtoVrg(0) = "Saldo Final:" Then
                ' Same sign rule as the opening balance; this value is replaced by the total label
                ' in Actualizar_Saldos when bolTrfEcb is False.
                Try
                    decSalFinEcb = CDec(strPtoVrg(2))
                Catch ex As Exception
                    decSalFinEcb = 0
                End Try
                If strPtoVrg(1) = "-" Then
                    decSalFinEcb = -1 * decSalFinEcb
                End If

            End If

        Loop

    End Sub

#End Region

End Class
