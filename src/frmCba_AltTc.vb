Imports System.Data.SqlClient

''' <summary>
''' Tipo de cambio del dólar por fecha (CbaTc): Grabar da de alta o cambia la tasa de la fecha
''' elegida y Borrar la da de baja, cada uno con su registro de seguridad. frmCba_IdeDep y
''' frmCba_AltIvaAcr leen la tasa de cada fecha. Click en el grid carga el renglón en los campos.
''' </summary>
Public Class frmCba_AltTc

    Private claExhibeLogo As New claseExhibeLogo

    Private cnnBDCba As New SqlConnection
    Private dapTc As New SqlDataAdapter
    Private dasTc As New DataSet
    Private davTc As New DataView
    Private cmdTc As New SqlCommand
    Private darTc As SqlDataReader
    Private strTc As String
    Private decTc As Decimal
    Private bolExiste As Boolean
    Private Respuesta As DialogResult

    Private Sub frmCba_AltTc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ToolTip1.SetToolTip(grdTc, "Click en el registro para cargarlo")
        Exhibe_grid()
        Leer_Tc()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Índices según el orden de AddRange: 0 y 2 son separadores
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 1  'Grabar
                Grabar_Tc()
            Case 3  'Borrar
                Borrar_Tc()
        End Select
    End Sub

    Private Sub dtpFec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFec.ValueChanged
        Leer_Tc()
    End Sub

    Private Sub grdTc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTc.Click
        ' Both bounds are checked so that an index of -1, or one past the rows of davTc, is never
        ' used to read CbaTc_Fec.
        If grdTc.CurrentRowIndex <> -1 And grdTc.CurrentRowIndex < davTc.Count Then
            grdTc.Select(grdTc.CurrentRowIndex)
            dtpFec.Value = CDate(davTc.Item(grdTc.CurrentRowIndex).Item("CbaTc_Fec"))
            Leer_Tc()
        End If
    End Sub

    ''' <summary>
    ''' Exhibe en txtTc la tasa de la fecha de dtpFec; bolExiste dice si la fecha tiene tasa.
    ''' </summary>
    Private Sub Leer_Tc()
        ' These are cleared before the query, so a date with no row, or a failed query, leaves
        ' bolExiste False and txtTc empty.
        bolExiste = False
        txtTc.Text = ""
        Try
            cnnBDCba = New SqlConnection(modstrcnnBDCba)
            cnnBDCba.Open()
            cmdTc = New SqlCommand("SELECT CbaTc_Fec, CbaTc_Tc FROM CbaTc WHERE CbaTc_Fec = @Fec", cnnBDCba)
            ' Only the date part is sent, and Grabar_Tc also writes dtpFec.Value.Date, so reads
            ' and writes both use midnight values.
            cmdTc.Parameters.Add("@Fec", SqlDbType.DateTime).Value = dtpFec.Value.Date
            darTc = cmdTc.ExecuteReader()
            If darTc.Read Then
                ' The rate shows with four decimals, so 17.5 appears as "17.5000".
                txtTc.Text = Format(darTc.GetDecimal(1), "#0.0000")
                bolExiste = True
            End If
            darTc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            cmdTc.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    Private Sub Grabar_Tc()
        ' OrElse lets CDec run only on numeric text, so "abc" and "0" both set the error and stop
        ' before any write.
        If Not IsNumeric(txtTc.Text) OrElse CDec(txtTc.Text) <= 0 Then
            ErrorProv.SetError(txtTc, "Tipo de cambio no válido")
            txtTc.Focus()
            Exit Sub
        End If
        ErrorProv.SetError(txtTc, "")
        ' Rounding matches the parameter's scale of 4, so 17.12346 becomes 17.1235.
        decTc = Math.Round(CDec(txtTc.Text), 4)

        ' La fecha puede haber cambiado de tasa desde que se exhibió
        Dim strTasa As String = txtTc.Text
        ' Leer_Tc clears txtTc and then shows the stored rate, so the typed text is saved before
        ' the call and put back after it.
        Leer_Tc()
        txtTc.Text = strTasa
        ' Leer_Tc has just set bolExiste, so the choice between UPDATE and INSERT follows the
        ' current table. strTipo and the start of strActividad are set before the write is
        ' attempted.
        If bolExiste Then
            strTc = "UPDATE CbaTc SET CbaTc_Tc = @Tc WHERE CbaTc_Fec = @Fec"
            strTipo = "M"
            strActividad = "Modificación: Tipo de cambio. "
        Else
            strTc = "INSERT INTO CbaTc (CbaTc_Fec, CbaTc_Tc) VALUES (@Fec, @Tc)"
            strTipo = "A"
            strActividad = "Alta: Tipo de cambio. "
        End If
        ' The command has no connection yet, because Actualiza_Datos attaches its own.
        cmdTc = New SqlCommand(strTc)
        cmdTc.Parameters.Add("@Fec", SqlDbType.DateTime).Value = dtpFec.Value.Date
        Dim parTc As SqlParameter = cmdTc.Parameters.Add("@Tc", SqlDbType.Decimal)
        parTc.Precision = 18
        parTc.Scale = 4
        parTc.Value = decTc
        If Actualiza_Datos(cmdTc) Then
            ' The log text is finished only after a successful write, with the date and the
            ' rounded rate, for example "Alta: Tipo de cambio. " followed by the date and 17.5000.
            strActividad = strActividad & dtpFec.Value.ToShortDateString & " " & Format(decTc, "#0.0000")
            Registra_seguridad()
            Beep()
            ' Refilling the grid and reading again makes txtTc show the stored value in its
            ' four-decimal format.
            Exhibe_grid()
            Leer_Tc()
        End If
    End Sub

    Private Sub Borrar_Tc()
        ' The rate is re-read so the check uses the current table, and so txtTc holds the stored
        ' rate that goes into the log text.
        Leer_Tc()
        If Not bolExiste Then
            MessageBox.Show("No existe tipo de cambio del " & dtpFec.Value.ToShortDateString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Respuesta = MessageBox.Show("Desea borrar el tipo de cambio del " & dtpFec.Value.ToShortDateString & " ?", "Confirmar!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        ' Button2, No, is the default button, so pressing Enter cancels, as does any answer other
        ' than Yes.
        If Respuesta <> DialogResult.Yes Then Exit Sub

        strActividad = "Baja: Tipo de cambio. " & dtpFec.Value.ToShortDateString & " " & txtTc.Text
        cmdTc = New SqlCommand("DELETE CbaTc WHERE CbaTc_Fec = @Fec")
        cmdTc.Parameters.Add("@Fec", SqlDbType.DateTime).Value = dtpFec.Value.Date
        If Actualiza_Datos(cmdTc) Then
            ' Here strTipo is set only after a successful delete. Grabar_Tc sets it before
            ' writing.
            strTipo = "B"
            Registra_seguridad()
            Exhibe_grid()
            Leer_Tc()
        End If
    End Sub

    ''' <summary>
    ''' Ejecuta cmdDatos en su propia conexión; False cuando falla (el error se exhibe).
    ''' </summary>
    Private Function Actualiza_Datos(ByVal cmdDatos As SqlCommand) As Boolean
        Try
            cnnBDCba = New SqlConnection(modstrcnnBDCba)
            cmdDatos.Connection = cnnBDCba
            cnnBDCba.Open()
            cmdDatos.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The caller's command is disposed here too, which is why Grabar_Tc and Borrar_Tc
            ' build a new SqlCommand for each write.
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Function

    Private Sub Exhibe_grid()
        Try
            cnnBDCba = New SqlConnection(modstrcnnBDCba)
            cnnBDCba.Open()
            ' Rows are ordered by date, so the grid lists rates in date order.
            dapTc.SelectCommand = New SqlCommand("SELECT CbaTc_Fec, CbaTc_Tc FROM CbaTc ORDER BY CbaTc_Fec", cnnBDCba)
            dasTc = New DataSet
            dapTc.Fill(dasTc, "tblTc")
            ' grdTc_Click reads rows by index from davTc, so the view must be the one bound to
            ' grdTc. Both are replaced together here.
            davTc = dasTc.Tables("tblTc").DefaultView
            grdTc.DataSource = davTc
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapTc.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

End Class
