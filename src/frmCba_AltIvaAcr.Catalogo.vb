' Maintains rows of the CbaRep table, each a key, a description and twelve decimal amounts,
' through a grid fed from vwRep and twelve text boxes. The amounts travel between the boxes and
' SQL through the form-wide dec01–dec12 values: Leer_Cdx fills them from a row, and Asignar_Tabla
' refills them from the boxes before Proceso_grabar builds an UPDATE or an INSERT, chosen by
' bolNuevoCdx. Every write puts its SQL in strDatos for Actualiza_datos, which opens cnnBDCdx
' afresh each time, and a successful write is then audited through Registra_seguridad with a type
' letter. After each save or delete, Proceso_cancelar clears the form and reloads the grid. Option
' Strict Off is what lets Asignar_Tabla assign text straight to decimals.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup order: reset the key and SQL text, fill the message table, clear the form and load
    ''' the grid, then run the other loaders, and finally Proceso_Calcular with a wait cursor around
    ''' it.
    ''' </summary>
    Private Sub frmCba_AltIvaAcr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' With modClave empty, mnuConGpo_Click takes its no-record branch until something sets a
        ' key.
        modClave = ""
        strCdx = ""
        Msg_Error()
        Proceso_cancelar()
        ' Mono's DataGrid moves its current row only once it has a window; these two are hidden.
        Dim h As IntPtr = grdBco.Handle : h = grdBan.Handle
        Exhibe_Bancos()
        Leer_MaxMes()
        Conexion_a_Contabilidad()
        Cursor.Current = Cursors.WaitCursor
        Proceso_Calcular()
        Cursor.Current = Cursors.Default
        ' Buttons are found by position, so this index must match the Case 6 branch in
        ' tbaPrincipal_ButtonClick.
        tbaPrincipal.Buttons.Item(6).Visible = False
    End Sub

    Private Sub frmCba_AltIvaAcr_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Inicializar_camposTxt()
        txtCve.Focus()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Dispatch is by the button's position in the collection, so inserting or reordering
        ' toolbar buttons changes which action runs.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Try
                    ' Any error from the reset is swallowed without a message.
                    Proceso_cancelar()
                Catch ex As Exception
                End Try
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' Proceso_Calcular runs outside the Try, so a failure there is not silenced by the
                ' empty Catch below.
                Proceso_Calcular()
                Try
                    ' The report number and the grid's view davCdx are put in shared values before
                    ' frmImp opens modally.
                    modRep = 17
                    modDataView = davCdx
                    frmImp.ShowDialog()
                    ' "R" marks a report in the audit log, alongside "M", "A" and "B" used by the
                    ' write paths.
                    strTipo = "R"
                    strActividad = "Reporte: Iva a Pagar "
                    ' Keeps the activity text within 200 characters.
                    If Len(strActividad.Trim) > 200 Then
                        strActividad = Mid(strActividad, 1, 200)
                    End If
                    Registra_seguridad()
                Catch ex As Exception
                End Try
                Cursor.Current = Cursors.Default
            Case 6
                Cursor.Current = Cursors.WaitCursor
                Proceso_Calcular()
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub mnuConGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConGpo.Click
        btnBorrar.Visible = False : btnGrabar.Visible = False
        ' An empty modClave means no record was chosen, so focus returns to the key box and
        ' nothing is loaded.
        If modClave = "" Then
            txtCve.Focus()
        Else
            ' Marking the record as not new makes the next save in Proceso_grabar an UPDATE
            ' instead of an INSERT.
            bolNuevoCdx = False

            txtCve.Text = modClave
            Leer_Cdx()
            Activar_Campos()
            btnBorrar.Visible = False : btnGrabar.Visible = True
        End If
        txt01.Focus()
    End Sub

    ''' <summary>
    ''' Clears the key, the description, all twelve amounts and their error icons, and sets
    ''' bolNuevoCdx so that a save made after clearing becomes an INSERT.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        txtCve.Text = ""
        lblDes.Text = ""
        txt01.Text = "" : txt02.Text = "" : txt03.Text = "" : txt04.Text = ""
        txt05.Text = "" : txt06.Text = "" : txt07.Text = "" : txt08.Text = ""
        txt09.Text = "" : txt10.Text = "" : txt11.Text = "" : txt12.Text = ""
        ErrorProv.SetError(txt01, "") : ErrorProv.SetError(txt02, "") : ErrorProv.SetError(txt03, "") : ErrorProv.SetError(txt04, "")
        ErrorProv.SetError(txt05, "") : ErrorProv.SetError(txt06, "") : ErrorProv.SetError(txt07, "") : ErrorProv.SetError(txt08, "")
        ErrorProv.SetError(txt09, "") : ErrorProv.SetError(txt10, "") : ErrorProv.SetError(txt11, "") : ErrorProv.SetError(txt12, "")
        bolNuevoCdx = True
    End Sub

    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txt01.Enabled = bolValor : txt02.Enabled = bolValor : txt03.Enabled = bolValor : txt04.Enabled = bolValor
        txt05.Enabled = bolValor : txt06.Enabled = bolValor : txt07.Enabled = bolValor : txt08.Enabled = bolValor
        txt09.Enabled = bolValor : txt10.Enabled = bolValor : txt11.Enabled = bolValor : txt12.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Runs whatever SELECT the caller left in strCdx and reports only whether it returned rows,
    ''' through bolExisteCdx; no row data is read.
    ''' </summary>
    Private Sub Existe_Cdx()
        Try
            bolExisteCdx = False
            cnnBDCdx.ConnectionString = modstrcnnBDCba
            cnnBDCdx.Open()
            cmdCdx = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            darCdx = cmdCdx.ExecuteReader()
            If darCdx.HasRows Then
                bolExisteCdx = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            If cmdCdx IsNot Nothing Then cmdCdx.Dispose()
            dapCdx.Dispose()
            If darCdx IsNot Nothing Then darCdx.Close()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the row whose key is in txtCve into dec01–dec12 and the twelve boxes, and sets
    ''' bolExisteCdx only once a row has been read.
    ''' </summary>
    Private Sub Leer_Cdx()
        Try
            bolExisteCdx = False
            cnnBDCdx.ConnectionString = modstrcnnBDCba
            cnnBDCdx.Open()
            ' A blank key becomes "CbaRep_Cve = NULL", which under standard SQL null comparison
            ' matches no row, so the boxes keep their current text.
            strCdx = "SELECT * FROM CbaRep WHERE CbaRep_Cve = " + PreparaStr(txtCve.Text)
            cmdCdx = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            darCdx = cmdCdx.ExecuteReader()
            If darCdx.HasRows Then
                If darCdx.Read Then
                    ' Ordinals 0 and 1 are the key and the description, matching the INSERT order
                    ' in Proceso_grabar, so ordinals 2–13 are amounts 1–12. GetDecimal throws on
                    ' DBNull, and the Catch turns that into 0.
                    Try : dec01 = darCdx.GetDecimal(2)
                    Catch ex As Exception : dec01 = 0
                    End Try
                    ' Formatting uses the current culture; with comma grouping and a dot decimal,
                    ' 1234.5 shows as "1,234.50".
                    txt01.Text = Format(dec01, "#,##0.00")
                    Try : dec02 = darCdx.GetDecimal(3)
                    Catch ex As Exception : dec02 = 0
                    End Try
                    txt02.Text = Format(dec02, "#,##0.00")
                    Try : dec03 = darCdx.GetDecimal(4)
                    Catch ex As Exception : dec03 = 0
                    End Try
                    txt03.Text = Format(dec03, "#,##0.00")
                    Try : dec04 = darCdx.GetDecimal(5)
                    Catch ex As Exception : dec04 = 0
                    End Try
                    txt04.Text = Format(dec04, "#,##0.00")
                    Try : dec05 = darCdx.GetDecimal(6)
                    Catch ex As Exception : dec05 = 0
                    End Try
                    txt05.Text = Format(dec05, "#,##0.00")
                    Try : dec06 = darCdx.GetDecimal(7)
                    Catch ex As Exception : dec06 = 0
                    End Try
                    txt06.Text = Format(dec06, "#,##0.00")
                    Try : dec07 = darCdx.GetDecimal(8)
                    Catch ex As Exception : dec07 = 0
                    End Try
                    txt07.Text = Format(dec07, "#,##0.00")
                    Try : dec08 = darCdx.GetDecimal(9)
                    Catch ex As Exception : dec08 = 0
                    End Try
                    txt08.Text = Format(dec08, "#,##0.00")
                    Try : dec09 = darCdx.GetDecimal(10)
                    Catch ex As Exception : dec09 = 0
                    End Try
                    txt09.Text = Format(dec09, "#,##0.00")
                    Try : dec10 = darCdx.GetDecimal(11)
                    Catch ex As Exception : dec10 = 0
                    End Try
                    txt10.Text = Format(dec10, "#,##0.00")
                    Try : dec11 = darCdx.GetDecimal(12)
                    Catch ex As Exception : dec11 = 0
                    End Try
                    txt11.Text = Format(dec11, "#,##0.00")
                    Try : dec12 = darCdx.GetDecimal(13)
                    Catch ex As Exception : dec12 = 0
                    End Try
                    txt12.Text = Format(dec12, "#,##0.00")
                    bolExisteCdx = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            If cmdCdx IsNot Nothing Then cmdCdx.Dispose()
            dapCdx.Dispose()
            If darCdx IsNot Nothing Then darCdx.Close()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form as an UPDATE of an existing key or an INSERT of a new row, depending on
    ''' bolNuevoCdx.
    ''' </summary>
    Private Sub Proceso_grabar()
        ' Must come first: it copies the boxes into dec01–dec12 and lblDes into strDes, and the
        ' SQL below is built from them.
        Asignar_Tabla()
        Try
            If bolNuevoCdx = False Then
                ' Each amount is converted to text in the invariant culture and sent in quotes, and
                ' the server converts it to the column type. Because an amount is never empty, it
                ' is never sent as NULL, so 0 is sent as '0'.
                strCdx = "UPDATE CbaRep SET " & _
                "CbaRep_01 = " & PreparaStr(dec01.ToString(InvariantCulture)) & _
                " ,CbaRep_02 = " & PreparaStr(dec02.ToString(InvariantCulture)) & _
                " ,CbaRep_03 = " & PreparaStr(dec03.ToString(InvariantCulture)) & _
                " ,CbaRep_04 = " & PreparaStr(dec04.ToString(InvariantCulture)) & _
                " ,CbaRep_05 = " & PreparaStr(dec05.ToString(InvariantCulture)) & _
                " ,CbaRep_06 = " & PreparaStr(dec06.ToString(InvariantCulture)) & _
                " ,CbaRep_07 = " & PreparaStr(dec07.ToString(InvariantCulture)) & _
                " ,CbaRep_08 = " & PreparaStr(dec08.ToString(InvariantCulture)) & _
                " ,CbaRep_09 = " & PreparaStr(dec09.ToString(InvariantCulture)) & _
                " ,CbaRep_10 = " & PreparaStr(dec10.ToString(InvariantCulture)) & _
                " ,CbaRep_11 = " & PreparaStr(dec11.ToString(InvariantCulture)) & _
                " ,CbaRep_12 = " & PreparaStr(dec12.ToString(InvariantCulture)) & _
                " WHERE CbaRep_Cve = " & PreparaStr(txtCve.Text)
                ' The command is only attached to the adapter; the statement actually runs through
                ' strDatos in Actualiza_datos.
                dapCdx.UpdateCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
                strDatos = strCdx
                ' Actualiza_datos shows its own errors and then rethrows them, so the audit
                ' entry below is written only when the statement succeeded.
                Actualiza_datos()
                strTipo = "M" : strActividad = "Modificación: Reporte de Iva a Pagar " + txtCve.Text + " " + strDes.Trim
                Registra_seguridad()
            Else
                ' VALUES has no column list, so it depends on the table's column order: key,
                ' description, then the twelve amounts. A blank key or description is sent as NULL
                ' by PreparaStr.
                strCdx = "INSERT INTO CbaRep VALUES (" & PreparaStr(txtCve.Text) & "," & PreparaStr(strDes) & "," & PreparaStr(dec01.ToString(InvariantCulture)) & "," & PreparaStr(dec02.ToString(InvariantCulture)) & "," & _
                PreparaStr(dec03.ToString(InvariantCulture)) & "," & PreparaStr(dec04.ToString(InvariantCulture)) & "," & PreparaStr(dec05.ToString(InvariantCulture)) & "," & PreparaStr(dec06.ToString(InvariantCulture)) & "," & PreparaStr(dec07.ToString(InvariantCulture)) & "," & _
                PreparaStr(dec08.ToString(InvariantCulture)) & "," & PreparaStr(dec09.ToString(InvariantCulture)) & "," & PreparaStr(dec10.ToString(InvariantCulture)) & "," & PreparaStr(dec11.ToString(InvariantCulture)) & "," & PreparaStr(dec12.ToString(InvariantCulture)) & ")"
                dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
                strDatos = strCdx
                Actualiza_datos()
                strTipo = "A" : strActividad = "Alta: Reporte de Iva a pagar" + txtCve.Text + " " + strDes.Trim
                Registra_seguridad()
            End If
        Catch ex As Exception
            ' A failed write reaches here after Actualiza_datos has already shown its own message,
            ' so the text is shown a second time.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
        End Try
        ' Runs after success or failure alike, so a failed save still clears what the user typed.
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Each implicit String-to-Decimal conversion uses the current culture, so "1,234.50" from
    ''' Leer_Cdx reads back as 1234.50. Empty or non-numeric text throws, and the Catch stores 0, so
    ''' a blank box saves as 0.
    ''' </summary>
    Private Sub Asignar_Tabla()
        Try
            strDes = lblDes.Text.Trim
        Catch ex As Exception : strDes = ""
        End Try
        Try
            dec01 = txt01.Text
        Catch ex As Exception : dec01 = 0
        End Try
        Try
            dec02 = txt02.Text
        Catch ex As Exception : dec02 = 0
        End Try
        Try
            dec03 = txt03.Text
        Catch ex As Exception : dec03 = 0
        End Try
        Try
            dec04 = txt04.Text
        Catch ex As Exception : dec04 = 0
        End Try
        Try
            dec05 = txt05.Text
        Catch ex As Exception : dec05 = 0
        End Try
        Try
            dec06 = txt06.Text
        Catch ex As Exception : dec06 = 0
        End Try
        Try
            dec07 = txt07.Text
        Catch ex As Exception : dec07 = 0
        End Try
        Try
            dec08 = txt08.Text
        Catch ex As Exception : dec08 = 0
        End Try
        Try
            dec09 = txt09.Text
        Catch ex As Exception : dec09 = 0
        End Try
        Try
            dec10 = txt10.Text
        Catch ex As Exception : dec10 = 0
        End Try
        Try
            dec11 = txt11.Text
        Catch ex As Exception : dec11 = 0
        End Try
        Try
            dec12 = txt12.Text
        Catch ex As Exception : dec12 = 0
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to its idle state: fields cleared and disabled, grid reloaded, both buttons
    ''' hidden, and the key box disabled.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_campos(False)
        Exhibe_grid()
        btnBorrar.Visible = False : btnGrabar.Visible = False
        bolNuevoCdx = True
        txtCve.Enabled = False
        txtCve.Focus()
    End Sub

    ''' <summary>
    ''' Reloads vwRep into a new DataSet table "tabCdx" and binds its default view to grdCdx. davCdx
    ''' keeps that view for the print branch of the toolbar.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDCba
            cnnBDCdx.Open()
            strCdx = "SELECT * FROM vwRep "
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tabCdx")
            datCdx = dasCdx.Tables("tabCdx")
            If dasCdx Is Nothing = False Then
                davCdx = New DataView
                davCdx = dasCdx.Tables("tabCdx").DefaultView
                grdCdx.DataSource = davCdx
                ' An empty view leaves CurrentRowIndex at -1, so row 0 is selected only when at
                ' least one row exists.
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row whose key is in txtCve, then audits it and beeps; on failure the rethrow
    ''' from Actualiza_datos skips both.
    ''' </summary>
    Private Sub Proceso_borrar()
        Try
            ' T-SQL accepts DELETE without FROM. A blank key becomes "= NULL" and deletes nothing.
            strCdx = "DELETE CbaRep WHERE CbaRep_Cve = " + PreparaStr(txtCve.Text)
            dapCdx.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            strDatos = strCdx
            Actualiza_datos()
            strTipo = "B" : strActividad = "Baja: Reporte de Iva a Pagar , " + txtCve.Text + " " + lblDes.Text.Trim
            Registra_seguridad()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        Finally
            dapCdx.Dispose()
        End Try
        Proceso_cancelar()
    End Sub

    ''' <summary>
    ''' Runs the statement left in strDatos on a freshly opened connection, so every caller must set
    ''' strDatos first.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDCba
            cnnBDCdx.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCdx)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The rethrow lets callers skip their audit step after a failed statement.
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills slots 0–7 of MsgErr with the validation texts, so the array must hold at least eight
    ''' entries.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only input becomes the unquoted word NULL. Otherwise single quotes are
    ''' doubled, the value is trimmed and wrapped in quotes, so " a'b " becomes 'a''b'.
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
    ''' Only case 1 sets Respuesta, with the Yes/No answer; any other intMensaje leaves Respuesta as
    ''' it was, and values other than 1 and 2 show nothing.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        ' The grid row only gates the call; the key deleted is whatever txtCve holds.
        If grdCdx.CurrentRowIndex <> -1 Then
            Proceso_borrar()
        End If
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Cursor.Current = Cursors.WaitCursor
        ' Proceso_grabar catches its own errors, so Proceso_Calcular runs even when the save
        ' failed.
        Proceso_grabar()
        Proceso_Calcular()
        Cursor.Current = Cursors.Default
    End Sub

End Class
