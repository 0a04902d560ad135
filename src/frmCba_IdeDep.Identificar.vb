' Edits per-row fields of the rows shown in grdCdx through davCdx (amounts, status, VAT table,
' document, name, comment and declared month) and writes them back to the CbaBan table. A click on
' a grid row checks the row's declared month against the flags in mVecAud, then Asignar_Campos
' copies the row into the form controls. Saving goes Proc_Grabar, Proceso_Registrar,
' Grabar_Registro, Actualiza_datos: an UPDATE string is built and executed on a newly opened
' connection, and only if it succeeds is the grid row updated, the totals recomputed and the form
' cleared. The steps share state through form fields such as intCon, intCRI, bolNuevoCdx and
' bolFalloActualiza.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Globalization.CultureInfo

Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "


#End Region

    ''' <summary>
    ''' Opens the connection, runs strDatos and then closes and disposes the connection. Errors are
    ''' shown, not rethrown, and bolFalloActualiza is set so callers can tell the update failed.
    ''' </summary>
    Private bolFalloActualiza As Boolean

    Private Sub Actualiza_datos()
        'para bases de datos CBA ACTUALIZA CONNECTION STRING
        bolFalloActualiza = False
        Try
            ' The Finally block disposes cnnBDCba, and disposing a SqlConnection clears its
            ' connection string, so the string must be assigned again before every Open.
            cnnBDCba.ConnectionString = modstrcnnBDCba

            cnnBDCba.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            bolFalloActualiza = True
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs strDatos on cnnBDCba as it stands, so the caller must already have opened the
    ''' connection and must close it. Unlike Actualiza_datos, it leaves bolFalloActualiza unchanged,
    ''' so a failure here is only shown to the user.
    ''' </summary>
    Private Sub Actualiza_datos2()
        'para bases de datos CBA ACTUALIZA CONNECTION STRING
        Try
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal. Blank or all-space input gives the bare word NULL.
    ''' Otherwise single quotes are doubled and the trimmed text is wrapped in quotes, so " O'Neil "
    ''' becomes 'O''Neil'. Numbers also come out quoted, e.g. '1234.5'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then Return "NULL"
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function

    Private Sub Proceso_CargarLogos()
        Try

            ' Builds a wildcard pattern for every .jpg file in the logo folder under strPF.
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"

            ' Dir with a pattern returns the first matching file name, and each later Dir() call
            ' without arguments returns the next one. An empty string means there are no more
            ' matches. Names are appended to cmbBan without clearing it first.
            strBan = Dir(strBan)
            If Len(strBan) Then
                cmbBan.Items.Add(strBan)
                Do
                    strBan = Dir()
                    If strBan = "" Then
                        Exit Do
                    End If
                    cmbBan.Items.Add(strBan)
                Loop Until strBan = ""
            End If
            ' Leaves the combo showing no file. Any error while listing files is swallowed, so the
            ' combo may simply stay short or empty.
            cmbBan.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row. The delete acts on the DataView
    ''' only; no SQL statement is run here.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If grdCdx.CurrentRowIndex <> -1 Then
            davCdx.Delete(grdCdx.CurrentRowIndex)
            Finalizar_ProcesoRegistrar()
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        End If
        bolNuevoCdx = True
    End Sub

#Region " Procedimientos para el botón Grabar "
    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Proc_Grabar()
    End Sub

    Private Sub Proc_Grabar()
        ' Drops the highlight before saving so that only one row is shown as selected once the
        ' selection moves.
        If davCdx.Count > 0 Then grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        Proceso_Registrar()
        bolNuevoCdx = True
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
            tbaPrincipal.Buttons(4).Enabled = True
            chkDlls.Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
            chkDlls.Enabled = False
        End If

        ' Exhibe_Totales, run during the save, leaves the current row on the last one. This
        ' restores the row the user last clicked, which is kept in intCRI.
        If davCdx.Count > 0 Then
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
            grdCdx.CurrentRowIndex = intCRI
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub
#End Region

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        ' The clicked index is saved first because Proc_Grabar uses intCRI to return to this row
        ' after a save.
        intCRI = grdCdx.CurrentRowIndex
        If grdCdx.CurrentRowIndex = -1 Then Exit Sub
        grdCdx.CurrentRowIndex = intCRI
        grdCdx.Select(grdCdx.CurrentRowIndex)
        ' When modSta is 1, the row is only selected and is not loaded for editing.
        If modSta = 1 Then Exit Sub
        Try
            intMesSel = davCdx(grdCdx.CurrentRowIndex)("aDepMesDec")
        Catch ex As Exception
            intMesSel = 0
        End Try
        ' Month 0, or a value that cannot be read, is not checked. For months 1 to 12, the
        ' character at that position of mVecAud decides. For example, with mVecAud "001000000000",
        ' a row for month 3 finds "1" and is refused.
        Select Case intMesSel
            Case 0
            Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                If Mid(mVecAud, intMesSel, 1) = "1" Then
                    Beep()
                    MessageBox.Show("Mes Auditado", "No Autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
        End Select
        dtpFec.Enabled = False : cmbSta.Enabled = True : cmbIva.Enabled = True
        txtDoc.Enabled = True : txtNomDep.Enabled = True : txtComent.Enabled = True : cmbMes.Enabled = True

        ' Fills the controls from the current row before the edit buttons are enabled. The save
        ' then takes its values from these controls and from the fields set here.
        Asignar_Campos()
        ActivarInactivar_BotonesRegistro(True)
        tbaPrincipal.Buttons(4).Enabled = False
        chkDlls.Enabled = False
        tbaPrincipal.Buttons(6).Enabled = True
        bolNuevoCdx = False
        tbaPrincipal.Buttons(6).Enabled = False
        cmbSta.Focus()
    End Sub

    ''' <summary>
    ''' Each column is read in its own Try, so a DBNull or missing value only puts that field's
    ''' default in place (0, "", today or index 0) and the remaining fields are still loaded.
    ''' </summary>
    Private Sub Asignar_Campos()

        Try
            ' intCon is the key that Grabar_Registro uses in its WHERE clause, so a row whose key
            ' cannot be read would be saved against 0.
            intCon = davCdx(grdCdx.CurrentRowIndex)("aCon")
        Catch ex As Exception
            intCon = 0
        End Try

        Try
            strBco = davCdx(grdCdx.CurrentRowIndex)("aBco").ToString.Trim
        Catch ex As Exception
            strBco = ""
        End Try

        Try
            strMes = davCdx(grdCdx.CurrentRowIndex)("aMes").ToString.Trim
        Catch ex As Exception
            strMes = ""
        End Try

        Try
            dtpFec.Value = davCdx(grdCdx.CurrentRowIndex)("aFec")
        Catch ex As Exception
            dtpFec.Value = Today.Date
        End Try

        Try
            strDes = davCdx(grdCdx.CurrentRowIndex)("aDes").ToString.Trim
            ' Collapses runs of spaces step by step. A run of five spaces becomes two after the
            ' four-space pass, and then one after the two-space pass.
            strDes = Replace(strDes, "    ", " ")
            strDes = Replace(strDes, "   ", " ")
            strDes = Replace(strDes, "  ", " ")
            strDes = Replace(strDes, " ", " ")
        Catch ex As Exception
            strDes = ""
        End Try

        Try
            strRef = davCdx(grdCdx.CurrentRowIndex)("aRef").ToString.Trim
        Catch ex As Exception
            strRef = ""
        End Try

        Try
            decDep = davCdx(grdCdx.CurrentRowIndex)("aDep")
        Catch ex As Exception
            decDep = 0
        End Try

        Try
            decChe = davCdx(grdCdx.CurrentRowIndex)("aChe")
        Catch ex As Exception
            decChe = 0
        End Try

        Try
            strErp = davCdx(grdCdx.CurrentRowIndex)("aErp").ToString.Trim
        Catch ex As Exception
            strErp = ""
        End Try

        Try
            strTrf = davCdx(grdCdx.CurrentRowIndex)("aTrf").ToString.Trim
        Catch ex As Exception
            strTrf = ""
        End Try

        Try
            ' Amounts are shown as "#,##0.00", e.g. 1234.5 as 1,234.50. Grabar_Registro and
            ' Registra_EnGrid later read them back with CDec, which uses the current culture.
            lblDepNoIde.Text = Format(CDec(davCdx(grdCdx.CurrentRowIndex)("aDepNoIde")), "#,##0.00")
        Catch ex As Exception
            lblDepNoIde.Text = "0"
        End Try

        Try
            lblDepIde.Text = Format(CDec(davCdx(grdCdx.CurrentRowIndex)("aDepIde")), "#,##0.00")
        Catch ex As Exception
            lblDepIde.Text = "0"
        End Try

        Try
            ' The stored value is used directly as a list index. A value outside the list's range
            ' throws, and the first entry is selected instead.
            cmbSta.SelectedIndex = davCdx(grdCdx.CurrentRowIndex)("aDepSta")
        Catch ex As Exception
            cmbSta.SelectedIndex = 0
        End Try

        Try
            cmbIva.SelectedIndex = davCdx(grdCdx.CurrentRowIndex)("aDepTabIva")
        Catch ex As Exception
            cmbIva.SelectedIndex = 0
        End Try


        Try
            lblIvaZf.Text = Format(CDec(davCdx(grdCdx.CurrentRowIndex)("aDepIvaZf")), "#,##0.00")
        Catch ex As Exception
            lblIvaZf.Text = "0"
        End Try

        Try
            lblIvaInt.Text = Format(CDec(davCdx(grdCdx.CurrentRowIndex)("aDepIvaInt")), "#,##0.00")
        Catch ex As Exception
            lblIvaInt.Text = "0"
        End Try

        Try
            txtDoc.Text = davCdx(grdCdx.CurrentRowIndex)("aDepDoc").Trim
        Catch ex As Exception
            txtDoc.Text = ""
        End Try

        Try
            txtNomDep.Text = davCdx(grdCdx.CurrentRowIndex)("aDepNomDep").Trim
        Catch ex As Exception
            txtNomDep.Text = ""
        End Try

        Try
            txtComent.Text = davCdx(grdCdx.CurrentRowIndex)("aDepComent").Trim
        Catch ex As Exception
            txtComent.Text = ""
        End Try

        Try
            cmbMes.SelectedIndex = davCdx(grdCdx.CurrentRowIndex)("aDepMesDec")
        Catch ex As Exception
            cmbMes.SelectedIndex = 0
        End Try

    End Sub

    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
        chkDlls.Enabled = bolValor
    End Sub

    Private Sub Proceso_Registrar()
        Grabar_Registro()
        ' If the database UPDATE failed, the grid and the form keep the user's entries so the save
        ' can be tried again.
        If bolFalloActualiza Then Exit Sub
        Registra_EnGrid()
        Finalizar_ProcesoRegistrar()
        bolNuevoCdx = True
        cmbSta.Focus()
    End Sub

    Private Sub Grabar_Registro()
        ' Each amount label must hold a number that CDec can parse, as Asignar_Campos leaves it.
        ' The amount is then written with InvariantCulture so the SQL always gets a dot as the
        ' decimal separator, whatever the regional settings. Combo positions are stored as their
        ' index numbers. The WHERE clause limits the update to the row whose CbaBan_Con equals
        ' intCon.
        strBan = "UPDATE CbaBan SET " & _
        "CbaBan_DepNoIde = " & PreparaStr(CDec(lblDepNoIde.Text).ToString(InvariantCulture)) & " " & _
        ",CbaBan_DepIde = " & PreparaStr(CDec(lblDepIde.Text).ToString(InvariantCulture)) & " " & _
        ",CbaBan_DepSta = " & PreparaStr(Me.cmbSta.SelectedIndex.ToString.Trim) & " " & _
        ",CbaBan_DepTabIva = " & PreparaStr(Me.cmbIva.SelectedIndex.ToString.Trim) & " " & _
        ",CbaBan_DepIvaZf = " & PreparaStr(CDec(lblIvaZf.Text).ToString(InvariantCulture)) & " " & _
        ",CbaBan_DepIvaInt = " & PreparaStr(CDec(lblIvaInt.Text).ToString(InvariantCulture)) & " " & _
        ",CbaBan_DepDoc = " & PreparaStr(txtDoc.Text.Trim) & " " & _
        ",CbaBan_DepNomDep = " & PreparaStr(txtNomDep.Text.Trim) & " " & _
        ",CbaBan_DepComent = " & PreparaStr(txtComent.Text.Trim) & " " & _
        ",CbaBan_DepMesDec = " & PreparaStr(cmbMes.SelectedIndex.ToString) & " " & _
        "WHERE CbaBan_Con = " & PreparaStr(intCon)

        ' The statement is executed through strDatos and Actualiza_datos, which opens its own
        ' connection.
        dapBan.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
        strDatos = strBan ' MANDA LA SENTENCIA DE ACTUALIZACION A LA VARIABLE

        Actualiza_datos() ' PASA strDatos A LA VARIABLE strDatos QUE ES LA QUE USA PARA EJECUTAR LA SENTENCIA DE ACTUALIZACION

    End Sub

    ''' <summary>
    ''' Clears the entry controls and hides btnGrabar. Toolbar button 4 and chkDlls are enabled only
    ''' while the view still has rows.
    ''' </summary>
    Private Sub Finalizar_ProcesoRegistrar()
        Inicializar_Registro()
        btnGrabar.Visible = False
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
        dtpFec.Enabled = True
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Resets every editable control to blank, index 0 or today's date before
    ''' ActivarInactivar_Registro is called with False.
    ''' </summary>
    Private Sub Inicializar_Registro()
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

        ActivarInactivar_Registro(False)

    End Sub

    Private Sub Registra_EnGrid()
        ' Eight-digit year, month and day text that is used for a new row's aFec.
        strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")
        bolNuevoCdx = False

        If bolNuevoCdx = True Then

            strPol = ""
            strCta = ""
            strNom = ""
            strErp = "CBA"
            strTrf = "0"
            strDes = txtComent.Text.Trim

            Dim drwReg As DataRowView

            Try
                drwReg = davCdx.AddNew ' Adicionar nueva fila al Data View
                drwReg.BeginEdit() ' Inicia modo de edición
                drwReg("aBco") = strBco
                drwReg("aMes") = modMesOpe
                drwReg("aFec") = strFechaG
                drwReg("aDes") = strDes
                drwReg("aRef") = strRef
                drwReg("aDep") = decDep
                drwReg("aChe") = decChe
                drwReg("aErp") = strErp
                drwReg("aTrf") = strTrf
                drwReg.EndEdit() ' Finaliza modo de edición
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        Else
            ' The grid row is updated only after the database UPDATE has succeeded.
            Try
                ' The general combos share their item order with the edit combos. Setting the same
                ' index and reading SelectedItem gives the display text that is stored in the
                ' description columns (aDepDesSta, aDepPorIva, aDepDesMesDec), next to the index
                ' columns.
                cmbStaGrl.SelectedIndex = cmbSta.SelectedIndex
                strTem = cmbStaGrl.SelectedItem.Trim : davCdx(grdCdx.CurrentRowIndex)("aDepDesSta") = strTem
                cmbIvaGrl.SelectedIndex = cmbIva.SelectedIndex
                strTem = cmbIvaGrl.SelectedItem.Trim : davCdx(grdCdx.CurrentRowIndex)("aDepPorIva") = strTem
                cmbDecGrl.SelectedIndex = cmbMes.SelectedIndex.ToString
                strTem = cmbDecGrl.SelectedItem.Trim : davCdx(grdCdx.CurrentRowIndex)("aDepDesMesDec") = strTem
                davCdx(grdCdx.CurrentRowIndex)("aBco") = strBco.Trim
                davCdx(grdCdx.CurrentRowIndex)("aMes") = strMes.Trim
                davCdx(grdCdx.CurrentRowIndex)("aFec") = dtpFec.Value
                davCdx(grdCdx.CurrentRowIndex)("aDes") = strDes.Trim
                davCdx(grdCdx.CurrentRowIndex)("aRef") = strRef.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDep") = decDep
                davCdx(grdCdx.CurrentRowIndex)("aChe") = decChe
                davCdx(grdCdx.CurrentRowIndex)("aErp") = strErp.Trim
                davCdx(grdCdx.CurrentRowIndex)("aTrf") = strTrf.Trim
                ' These CDec calls read the labels with the current culture, so the labels must
                ' still hold the numbers shown by Asignar_Campos.
                davCdx(grdCdx.CurrentRowIndex)("aDepNoIde") = CDec(lblDepNoIde.Text)
                davCdx(grdCdx.CurrentRowIndex)("aDepIde") = CDec(lblDepIde.Text)
                davCdx(grdCdx.CurrentRowIndex)("aDepSta") = cmbSta.SelectedIndex.ToString.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepTabIva") = cmbIva.SelectedIndex.ToString.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepIvaZf") = CDec(lblIvaZf.Text)
                davCdx(grdCdx.CurrentRowIndex)("aDepIvaInt") = CDec(lblIvaInt.Text)
                davCdx(grdCdx.CurrentRowIndex)("aDepDoc") = txtDoc.Text.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepNomDep") = txtNomDep.Text.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepComent") = txtComent.Text.Trim
                davCdx(grdCdx.CurrentRowIndex)("aDepMesDec") = cmbMes.SelectedIndex.ToString
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If

        ' Totals are recomputed after the row has changed so that the footer labels match the
        ' grid.
        Exhibe_Totales()

        If bolNuevoCdx = True Then
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        Else
            ' Exhibe_Totales has just moved the current row to the last one, so this selects the
            ' last row. Proc_Grabar then moves the selection back to intCRI.
            If davCdx.Count > 0 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        End If
        ActivarInactivar_Grabar(True)
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Adds up the unidentified and identified amounts of every row, counting an unreadable value
    ''' as 0. For example, rows (100, 50) and (0, 25.5) give 100, 75.5 and a total of 175.50.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDepNoIde = 0 : decTotDepIde = 0
        For intT = 0 To davCdx.Count - 1
            ' Moving CurrentRowIndex to each row in turn leaves the grid on the last row when the
            ' loop ends. Callers re-select the row they need afterwards.
            grdCdx.CurrentRowIndex = intT
            Try
                decDepNoIde = davCdx(grdCdx.CurrentRowIndex)("aDepNoIde")
            Catch ex As Exception
                decDepNoIde = 0
            End Try
            Try
                decDepIde = davCdx(grdCdx.CurrentRowIndex)("aDepIde")
            Catch ex As Exception
                decDepIde = 0
            End Try
            decTotDepNoIde = decTotDepNoIde + decDepNoIde : decTotDepIde = decTotDepIde + decDepIde
        Next
        decTotDep = decTotDepNoIde + decTotDepIde
        lblTotDepNoIde.Text = Format(decTotDepNoIde, "#,##0.00")
        lblTotDepIde.Text = Format(decTotDepIde, "#,##0.00")
        lblTotDep.Text = Format(decTotDep, "#,##0.00")
        ' Shows the number of rows currently in the view.
        lblReg.Text = CStr(davCdx.Count)
    End Sub


End Class
