' Imports a bank statement text file into the CbaBan table and lets deposits be classified and
' filtered on screen. Transf_Bancomer reads file number 1 line by line and cleans each line with
' EliminarCaracteres and EliminaComillas. It passes each parsed movement to Grabar_MovBan through
' form-level fields such as strDes, decDep and strRef rather than through parameters.
' PicLogo_Click reloads every row with a positive deposit through Cargar_Depositos and resets its
' identification columns. The filter controls call Procesa_grid, which rebuilds the RowFilter of
' davCdx. Most event handlers do nothing while bLoad is True.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.StreamReader
Imports System.IO.StreamWriter
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Globalization.CultureInfo

Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

#Region " Transf_Bancomer "

    ''' <summary>
    ''' Each line is expected to hold day, description, cheque, deposit and balance in fields 0 to
    ''' 4. A missing field is caught by its own Try and becomes 0 or an empty string. EOF(1) and
    ''' LineInput(1) need file number 1 open for input. Calcular_registros closes that file after
    ''' counting, so it has to be opened again before this runs.
    ''' </summary>
    Private Sub Transf_Bancomer()

        ' intK counts every line read, headers included. The intK = 2 test below therefore means
        ' the second physical line of the file.
        intK = 0

        decSalIniAnt = 0
        decSalIniEcb = 0
        decSalFinEcb = 0
        decSalAct = 0

        While Not EOF(1) = True

            intK += 1
            PBar1.PerformStep()

            ' bolFin is set False so the loop below runs at least once. Each EliminarCaracteres
            ' call rewrites one quoted field, and the loop stops once a call finds no closing
            ' quote.
            strLinea = LineInput(1)
            bolFin = False
            While Not bolFin = True
                EliminarCaracteres()
            End While

            'Llenar cadena de texto
            strLinea = EliminaComillas(strLinea.Trim).Trim
            ' A blank line has already become "NULL" through EliminaComillas. It passes the header
            ' test, gets the default date, and reaches the cheque and deposit parsing with both
            ' amounts at 0.
            Dim arrDatos() As String = Split(strLinea, strDelim)

            'Omitir encabezados
            If Not (arrDatos(0) = "Día") Then

                If intK = 2 Then
                    Try
                        decSalFinEcb = CDec(arrDatos(4))
                    Catch ex As Exception
                        decSalFinEcb = 0
                    End Try
                End If

                'Llenar Fecha
                Try
                    ' CDate uses the current culture. An unparseable date falls back to the first
                    ' day of the operating month, so a bad date does not stop the import at the
                    ' period check.
                    datFec = CDate(arrDatos(0).Trim)
                Catch ex As Exception
                    datFec = DateSerial(modAno, modMesOpe, 1)
                End Try

                strFechaG = Format(datFec.Date, "yyyyMMdd")
                strMes = Month(datFec).ToString
                ' Pads the month to two digits: month 3 gives "3", then StrDup(1, "0") & "3" =
                ' "03". Month 11 gets StrDup(0) and stays "11".
                strMes = StrDup((2 - Len(strMes.Trim)), "0") & strMes.Trim

                ' On a mismatch the file and connection are closed and bolPeriodoErr is raised.
                ' Rows inserted from earlier lines of the same file stay in CbaBan.
                If Not strMes = modMesOpe Then
                    MessageBox.Show("El archivo " & strArch & " es del mes " & modMesOpe & vbCr & "Debe cambiarse de período.", "No coincide el período.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(1)  'Cerrar archivo de texto
                    PBar1.Visible = False
                    cnnBDCba.Close()
                    cnnBDCba.Dispose()
                    bolPeriodoErr = True
                    Exit Sub
                End If

                'Llenar Cheques
                Try
                    decChe = CDec(arrDatos(2))
                Catch ex As Exception
                    decChe = 0
                End Try

                'Llenar Depósitos
                Try
                    decDep = CDec(arrDatos(3))
                Catch ex As Exception
                    decDep = 0
                End Try

                'Llenar la Descripción
                Try
                    strDes = arrDatos(1).Trim
                Catch ex As Exception
                    strRef = ""
                    strDes = ""
                End Try

                'Llenaer Referencia
                strRef = ""
                ' For cheques, the reference is the 7 characters after the first "CH-" in the
                ' description, prefixed with "000". For example, "PAGO CH-1234567" gives
                ' "0001234567". If fewer than 7 characters follow, Mid returns what remains.
                If decChe > 0 Then
                    For intJ = 1 To Len(strDes.Trim)
                        If Mid(strDes, intJ, 1) = "C" AndAlso Mid(strDes, intJ + 1, 1) = "H" AndAlso Mid(strDes, intJ + 2, 1) = "-" Then
                            strRef = "000" & Mid(strDes, intJ + 3, 7)
                            Exit For
                        End If
                    Next
                End If

                ' strTrf = "1" marks the row as imported. Borrar_MovBan deletes only rows with
                ' CbaBan_Trf = 1.
                strPol = "" : strCta = "" : strNom = "" : strErp = "ECB" : strTrf = "1"

                ' Lines with neither a cheque nor a deposit, blank lines included, are not saved.
                ' Each saved line starts unidentified, as in Transf_Banamex.
                If Not (decDep = 0 And decChe = 0) Then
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

                'Obtener Saldos
                decSalIniEcb = decSalAct

                ' decSalIniEcb takes the previous line's balance before decSalAct takes this one.
                ' After the loop they hold the last two balances. A line without a readable
                ' balance, a blank one included, sets decSalAct to 0.
                Try
                    decSalAct = CDec(arrDatos(4))
                Catch ex As Exception
                    decSalAct = 0
                End Try
            End If
        End While

    End Sub

#End Region

#Region " EliminarCaracteres "

    ''' <summary>
    ''' Scans at most the first 200 characters. The first quote's position is kept in intPri. At the
    ''' second quote, the text between them loses its commas and quotes and is joined back without
    ''' the quotes. For example, a,"1,500.00",b has quotes at 3 and 12, and becomes a,1500.00,b.
    ''' bolFin turns True as soon as a non-quote character is seen and is set False only when a pair
    ''' was rewritten. An empty pair "" is replaced by NULL because EliminaComas returns "NULL" for
    ''' blank text.
    ''' </summary>
    Private Sub EliminarCaracteres()

        intJ = 0
        intPos = 1
        Do Until intPos > 200

            If Mid(strLinea, intPos, 1) = Chr(34) Then
                intJ += 1
                Select Case intJ

                    Case 1 : intPri = intPos

                    Case 2 : strLin1 = Mid(strLinea, 1, intPri - 1)
                        strLin2 = Mid(strLinea, intPri + 1, (intPos - intPri - 1))
                        strLin3 = Mid(strLinea, intPos + 1)
                        strLin2 = EliminaComas(strLin2.Trim).Trim
                        strLin2 = EliminaDobleComilla(strLin2.Trim).Trim
                        strLinea = strLin1.Trim & strLin2.Trim & strLin3.Trim
                        bolFin = False
                        Exit Do

                End Select
            Else
                bolFin = True
            End If
            intPos += 1
        Loop
    End Sub

#End Region

#Region " Grabar_MovBan "

    ''' <summary>
    ''' The INSERT gives no column list, so the values must follow the column order of CbaBan.
    ''' Decimals use InvariantCulture so the separator is "." whatever the machine locale. Any
    ''' exception from building or running the statement is caught and discarded, and the import
    ''' goes on with the next line.
    ''' </summary>
    Private Sub Grabar_MovBan()

        Try

            strBan = "INSERT INTO CbaBan VALUES (" & PreparaStr(txtBco.Text.Trim) & "," &
                PreparaStr(modMesOpe) & "," & PreparaStr(strFechaG) & "," &
                PreparaStr(strDes) & "," & PreparaStr(strRef) & "," &
                PreparaStr(decDep.ToString(InvariantCulture)) & "," & PreparaStr(decChe.ToString(InvariantCulture)) & "," &
                PreparaStr(strErp) & "," & PreparaStr(strTrf) & "," &
                PreparaStr(decDepNoIde.ToString(InvariantCulture)) & "," & PreparaStr(decDepIde.ToString(InvariantCulture)) & "," &
                PreparaStr(strDepSta) & "," & PreparaStr(strDepTabIva) & "," &
                PreparaStr(decIvaZf.ToString(InvariantCulture)) & "," & PreparaStr(decIvaInt.ToString(InvariantCulture)) & "," &
                PreparaStr(strDepDoc) & "," & PreparaStr(strDepNomDep) & "," &
                PreparaStr(strDepComent) & "," & PreparaStr(strDepMesDec) & ")"

            dapCba.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
            ' The statement text is also copied into strDatos before Actualiza_datos2 runs.
            strDatos = strBan
            Actualiza_datos2() 'Cba

        Catch ex As Exception
        Finally
            dapBan.Dispose()
        End Try

    End Sub

#End Region

#Region " Borrar_MovBan "

    Private Sub Borrar_MovBan()

        Try
            ' Removes only the rows the import writes (CbaBan_Trf = 1) for the operating month
            ' and the bank being transferred.
            strBan = "DELETE CbaBan WHERE CbaBan_Mes= " &
                PreparaStr(modMesOpe) & " AND CbaBan_Bco = " & PreparaStr(txtBco.Text.Trim) & " AND CbaBan_Trf = " &
                PreparaStr(1)
            dapBan.DeleteCommand = New SqlCommand(strBan, cnnBDCba)
            strDatos = strBan
            ' Unlike Grabar_MovBan, an error here is shown to the user in a message box.
            Actualiza_datos() 'Cba

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapBan.Dispose()
        End Try

    End Sub

#End Region

#Region "Calcular_registros()"

    ''' <summary>
    ''' ChDir to strPath lets strArch be opened as a name relative to that folder. The line count is
    ''' left in intK, and is 0 for an empty file. The file is closed again so file number 1 is free
    ''' afterwards.
    ''' </summary>
    Private Sub Calcular_registros()

        ChDir(strPath)
        FileOpen(1, strArch, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

        intK = 0
        While Not EOF(1) = True
            strLinea = LineInput(1)
            intK += 1
        End While
        FileClose(1)

    End Sub

#End Region

#Region " Parametros_ProgressBar "

    ''' <summary>
    ''' intMax has to be set before this call. With Step = 1, each PerformStep advances one unit, so
    ''' intMax equals the number of PerformStep calls expected.
    ''' </summary>
    Private Sub Parametros_ProgressBar()

        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1

    End Sub

#End Region

#Region " Validar_CarpetaTrfBan "

    Private Sub Validar_CarpetaTrfBan()

        ' Mid(CurDir, 1, 2) keeps the drive letter and colon of the current directory, for example
        ' "C:", and strPathBan is appended to it.
        strPath = Mid(CurDir, 1, 2) & strPathBan

        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        ' With modCnx = 1 the local path is replaced by a UNC path on the c share of modNomSvrSql.
        ' Cases 0 and 2 keep the local path. Folder creation errors are ignored, so strPath is set
        ' even when the folder could not be created.
        Select Case modCnx
            Case 0
            Case 2
            Case 1
                strPath = "\\" & modNomSvrSql & "\c" & strPathBan
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
        End Select


    End Sub

#End Region

#Region " Funciones de limpieza de texto "

    ''' <summary>
    ''' All three cleaners return the literal text "NULL" for blank input rather than an empty
    ''' string. Otherwise they remove one character and trim the result.
    ''' </summary>
    Private Function EliminaComillas(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        Return Replace(strValor, "'", "").Trim
    End Function

    Private Function EliminaComas(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        Return Replace(strValor, ",", "").Trim
    End Function

    Private Function EliminaDobleComilla(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        Return Replace(strValor, Chr(34), "").Trim
    End Function

#End Region

    ''' <summary>
    ''' After confirmation, every loaded row with a positive CbaBan_Dep gets its whole amount moved
    ''' back to not identified. Its IVA, document, depositor and month fields are cleared, so
    ''' earlier identification work is lost.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        Respuesta = MessageBox.Show("ESTE PROCESO:" & vbCr & "Actualiza Base de Datos de Depósitos Identificados." & vbCr &
          "Confirmar...", "Actualizar Depósitos...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Respuesta = vbYes Then

            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            Cargar_Depositos()
            ' Mono's DataGrid takes no current row before its handle exists, and this grid is hidden.
            Dim h As IntPtr = grdCdx2.Handle

            If davCdx2.Count > 0 Then

                intMax = davCdx2.Count
                Parametros_ProgressBar()
                For intI = 0 To davCdx2.Count - 1 Step 1
                    ' Rows are read through the grid's current index, which tracks intI because
                    ' the grid is bound to davCdx2.
                    grdCdx2.CurrentRowIndex = intI
                    PBar1.PerformStep()

                    'Determinar el monto del registro
                    Try
                        decDep1 = CDec(davCdx2.Item(grdCdx2.CurrentRowIndex).Item("CbaBan_Dep"))
                    Catch ex As Exception
                        decDep1 = 0
                    End Try

                    '...Si el monto es positivo:
                    If decDep1 > 0 Then

                        '...Determinar: el consecutivo del registro y la descripción del recibo
                        Try
                            ' A missing or unconvertible CbaBan_Con becomes 0, and that row is
                            ' then skipped by the intCon > 0 test.
                            intCon = davCdx2.Item(grdCdx2.CurrentRowIndex).Item("CbaBan_Con")
                        Catch ex As Exception
                            intCon = 0
                        End Try

                        ' The third character of modVecCba decides whether the bank description is
                        ' copied into the comment or the comment is left blank.
                        If Mid(modVecCba, 3, 1) = "1" Then
                            Try
                                strComent = davCdx2.Item(grdCdx2.CurrentRowIndex).Item("CbaBan_Des").Trim
                            Catch ex As Exception
                                strComent = ""
                            End Try
                            ' Longest runs are replaced first. For example, 5 spaces become 2
                            ' after the first Replace and 1 after the last one.
                            strComent = Replace(strComent, "    ", " ")
                            strComent = Replace(strComent, "   ", " ")
                            strComent = Replace(strComent, "  ", " ")
                        Else
                            strComent = ""
                        End If

                        '...Si el consecutivo del registro es válido, modificar el registro.
                        If intCon > 0 Then
                            strBan = "UPDATE CbaBan SET CbaBan_DepNoIde = " & PreparaStr(decDep1.ToString(InvariantCulture)) &
                            " ,CbaBan_DepIde = " & PreparaStr(0) &
                            " ,CbaBan_DepSta = " & PreparaStr("0") &
                            " ,CbaBan_DepTabIva = " & PreparaStr("0") &
                            " ,CbaBan_DepIvaZf = " & PreparaStr(0) &
                            " ,CbaBan_DepIvaInt = " & PreparaStr(0) &
                            " ,CbaBan_DepDoc = " & PreparaStr("") &
                            " ,CbaBan_DepNomDep = " & PreparaStr("") &
                            " ,CbaBan_DepComent = " & PreparaStr(strComent) &
                            " ,CbaBan_DepMesDec = " & PreparaStr("0") &
                            " WHERE CbaBan_Con = " & PreparaStr(intCon)

                            dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
                            strDatos = strBan
                            Actualiza_datos2() 'Cba
                        End If

                    End If

                Next

                ' strTipo and strActividad are set before Registra_seguridad runs. This audit
                ' entry is written only when at least one row was loaded.
                strTipo = "P"
                strActividad = "Proceso Automático: Se actualizaron depósitos "
                Registra_seguridad()

                PBar1.Visible = False
                Beep()
                MessageBox.Show("Fin de processo...", "Actualizada...", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            cnnBDCba.Close()
            cnnBDCba.Dispose()

        End If
    End Sub

#Region " Cargar_Depositos "

    ''' <summary>
    ''' Uses its own connection, cnnBDCbaCdx2, which is opened and closed inside this method. If the
    ''' query fails, the error is shown and davCdx2 keeps whatever view it held before.
    ''' </summary>
    Private Sub Cargar_Depositos()

        cnnBDCbaCdx2.ConnectionString = modstrcnnBDCba
        cnnBDCbaCdx2.Open()

        Try
            strCdx2 = "SELECT * FROM CbaBan WHERE CbaBan_Dep > " & PreparaStr(0)
            dapCdx2.SelectCommand = New SqlCommand(strCdx2, cnnBDCbaCdx2)
            dasCdx2 = New DataSet
            dapCdx2.Fill(dasCdx2, "tblCdx2")
            datCdx2 = dasCdx2.Tables("tblCdx2")
            If dasCdx2 IsNot Nothing Then
                davCdx2 = New DataView
                davCdx2 = dasCdx2.Tables("tblCdx2").DefaultView
                grdCdx2.DataSource = davCdx2
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx2.Dispose()
            dasCdx2.Dispose()
        End Try

        cnnBDCbaCdx2.Close()
        cnnBDCbaCdx2.Dispose()

    End Sub

#End Region

#Region " Pantalla - cmbSta_SelectedIndexChanged "

    Private Sub cmbSta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSta.SelectedIndexChanged
        ' Clearing the document, depositor and month when index 0 is chosen keeps an unidentified
        ' row free of identification data.
        If Not bLoad Then
            Exhibir_Iva()
            If cmbSta.SelectedIndex = 0 Then
                txtDoc.Text = ""
                txtNomDep.Text = ""
                cmbMes.SelectedIndex = 0
            End If
            cmbIva.Focus()
        End If
    End Sub
#End Region

#Region " Pantalla - cmbIva_SelectedIndexChanged "

    Private Sub cmbIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIva.SelectedIndexChanged
        If Not bLoad Then
            Exhibir_Iva()
            txtDoc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The working amount is the not-identified label when that is positive, otherwise the
    ''' identified label. Changing status therefore moves the whole amount from one label to the
    ''' other. IVA is taken out of the gross amount: with decDep = 116 and a rate of 16, the result
    ''' is 116 - 116 / 1.16 = 16.
    ''' </summary>
    Private Sub Exhibir_Iva()
        'Obtener el iva seleccionado
        Try
            decIva = CDec(cmbIva.SelectedItem)
        Catch ex As Exception
            decIva = 0
        End Try

        'Determinar el monto del deposito sin iva a identificar
        Try
            decDepNoIde = CDec(lblDepNoIde.Text)
        Catch ex As Exception
            decDepNoIde = 0
        End Try
        Try
            decDepIde = CDec(lblDepIde.Text)
        Catch ex As Exception
            decDepIde = 0
        End Try
        If decDepNoIde > 0 Then
            decDep = decDepNoIde
        Else
            decDep = decDepIde
        End If

        ' The character of mVecIva at the selected status position, counted from 1, tells whether
        ' that status counts as identified and can carry IVA.
        If Mid(mVecIva, cmbSta.SelectedIndex + 1, 1) = "1" Then
            'Calcular y exhibir el sub-total del depósito y el iva
            lblDepNoIde.Text = Format(0, "#,##0.00")
            lblDepIde.Text = Format(decDep, "#,##0.00")
            Select Case cmbIva.SelectedIndex
                Case 1 : decIva = decDep - (decDep / (1 + mIvaZf / 100))
                    lblIvaZf.Text = Format(decIva, "#,##0.00")
                    lblIvaInt.Text = Format(0, "#,##0.00")
                Case 2 : decIva = decDep - (decDep / (1 + mIvaInt / 100))
                    lblIvaZf.Text = Format(0, "#,##0.00")
                    lblIvaInt.Text = Format(decIva, "#,##0.00")
                Case Else
                    lblIvaZf.Text = Format(0, "#,##0.00")
                    lblIvaInt.Text = Format(0, "#,##0.00")
            End Select
        Else
            'Colocar el sub-total y el iva en cero
            lblDepNoIde.Text = Format(decDep, "#,##0.00")
            lblDepIde.Text = Format(0, "#,##0.00")
            ' When the index actually changes and bLoad is False, this re-enters Exhibir_Iva
            ' through cmbIva_SelectedIndexChanged. The nested run takes this same branch and
            ' leaves the labels the same.
            cmbIva.SelectedIndex = 0
            lblIvaZf.Text = Format(0, "#,##0.00")
            lblIvaInt.Text = Format(0, "#,##0.00")
        End If

    End Sub
#End Region

#Region " Procesa_grid "

    Private Sub Procesa_grid()

        ' Mono's DataGrid keeps no rows for a view that was empty until it is bound again, and a
        ' filter that refills a bound empty view leaves its current row stuck at 0, so it is
        ' unbound before the filter changes.
        grdCdx.DataSource = Nothing
        Ejecuta_Proceso()

        grdCdx.DataSource = davCdx
        Exhibe_Totales()
        ' The label shows the filtered count of davCdx, not the number of rows loaded.
        lblReg.Text = davCdx.Count.ToString()
        ' Mono's grid keeps row 0 current even when the filter leaves no rows.
        If davCdx.Count > 0 Then
            grdCdx.Select(0)
        End If

    End Sub
#End Region

#Region " Ejecuta proceso - Grid"

    ''' <summary>
    ''' Each filter control has one value meaning all that leaves its clause out: month index 0,
    ''' status index 9, IVA index 3, declared-month index 13 and an empty name. The remaining
    ''' clauses are joined with AND. With every control at its all value, the filter is empty and
    ''' the view shows every row.
    ''' </summary>
    Private Sub Ejecuta_Proceso()

        ' The month index is padded to two digits, so index 3 becomes "03" and index 12 stays
        ' "12".
        strFilMes = "(aMes = " & PreparaStr(StrDup((2 - Len(cmbFilMes.SelectedIndex.ToString)), "0") &
            cmbFilMes.SelectedIndex.ToString) & ")"
        strFilSta = "(aDepSta = " & PreparaStr(cmbFilSta.SelectedIndex.ToString) & ")"
        ' The typed text is escaped with EscapaLike and followed by "*", so the clause matches
        ' names that start with the text.
        strFilNom = "(aDepNomDep LIKE " & PreparaStr(EscapaLike(txtFilNomDep.Text) & "*") & ")"
        strFilIva = "(aDepTabIva = " & PreparaStr(cmbFilIva.SelectedIndex.ToString) & ")"
        strFilMesDec = "(aDepMesDec = " & PreparaStr(cmbFilMesDec.SelectedIndex.ToString) & ")"
        strFiltro = "" 'Limpiar filtro
        If cmbFilMes.SelectedIndex <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilMes
            Else
                strFiltro += " AND " & strFilMes
            End If
        End If
        If cmbFilSta.SelectedIndex <> 9 Then
            If strFiltro = "" Then
                strFiltro = strFilSta
            Else
                strFiltro += " AND " & strFilSta
            End If
        End If
        If cmbFilIva.SelectedIndex <> 3 Then
            If strFiltro = "" Then
                strFiltro = strFilIva
            Else
                strFiltro += " AND " & strFilIva
            End If
        End If
        If txtFilNomDep.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilNom
            Else
                strFiltro += " AND " & strFilNom
            End If
        End If
        If cmbFilMesDec.SelectedIndex <> 13 Then
            If strFiltro = "" Then
                strFiltro = strFilMesDec
            Else
                strFiltro += " AND " & strFilMesDec
            End If
        End If

        davCdx.RowFilter = strFiltro
        ' The same filter text is also kept in modStrFiltro.
        modStrFiltro = strFiltro

    End Sub
#End Region

#Region " cmbFilMes_SelectedIndexChanged"

    Private Sub cmbFilMes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilMes.SelectedIndexChanged
        If Not bLoad Then Procesa_grid()
    End Sub
#End Region

#Region " cmbFilSta_SelectedIndexChanged"

    Private Sub cmbFilSta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilSta.SelectedIndexChanged
        If Not bLoad Then Procesa_grid()
    End Sub
#End Region

#Region " cmbFilIva_SelectedIndexChanged"

    Private Sub cmbFilIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilIva.SelectedIndexChanged
        If Not bLoad Then Procesa_grid()
    End Sub
#End Region

#Region " txtFilNomDep_TextChanged "

    Private Sub txtFilNomDep_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilNomDep.TextChanged
        ' TextChanged fires for every keystroke, so the grid is filtered again as each character
        ' is typed.
        If Not bLoad Then Procesa_grid()
    End Sub

#End Region

#Region " cmbFilMesIva_SelectedIndexChanged "

    Private Sub cmbFilMesIva_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilMesDec.SelectedIndexChanged
        If Not bLoad Then Procesa_grid()
    End Sub

#End Region

#Region " Funciones para cargar combos"

    ''' <summary>
    ''' The combos are filled from top to bottom in this order.
    ''' </summary>
    Private Sub Cargar_Combos()
        Cargar_CmbSta()
        Cargar_CmbIva()
        Cargar_CmbMes()
        Cargar_CmbFilMes()
        Cargar_CmbFilSta()
        Cargar_CmbFilIva()
        Cargar_CmbFilMesDec()
    End Sub

#Region " Cargar_CmbSta"

    ''' <summary>
    ''' The item order follows the row order of vwSta. Exhibir_Iva looks up mVecIva by this combo's
    ''' index, so the positions must match. A row that cannot be read is skipped without a message.
    ''' </summary>
    Private Sub Cargar_CmbSta()

        strCmb = "SELECT * FROM vwSta"
        Cargar_Cat()
        cmbSta.Items.Clear()
        For intI = 0 To davCmb.Count - 1
            Try
                dr1 = dasCmb.Tables("tblCmb").Rows(intI)
                cmbSta.Items.Add(dr1.Item("aDes"))
            Catch ex As Exception
            End Try
        Next

    End Sub

#End Region

#Region " Cargar_CmbIva"

    ''' <summary>
    ''' The order 0, mIvaZf, mIvaInt is fixed. Exhibir_Iva's Select Case treats index 1 as the
    ''' mIvaZf rate and index 2 as the mIvaInt rate.
    ''' </summary>
    Private Sub Cargar_CmbIva()
        cmbIva.Items.Clear()
        cmbIva.Items.Add(0)
        cmbIva.Items.Add(mIvaZf)
        cmbIva.Items.Add(mIvaInt)
    End Sub

#End Region

#End Region

End Class
