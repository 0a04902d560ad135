' This partial form class works out the monthly amounts for a set of accounts and lets the user
' edit one row of the davCdx grid at a time. Calcular_decIvaCob walks every bank in davBco, which
' Exhibe_Bancos must load first. Banks flagged "0" are summed straight from CbaBan in SQL. Banks
' flagged "1" pass through Exhibe_DepDlls, then Cargar_Vista (which calls Leer_Fecha once per row
' on an open cnnBDCba), then Calcular_IvaCobDlls. The steps share form-level fields such as
' strBco, strMes, datBan, davBan and decTc, so they must run in that order.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Subtracts decIdeCom from decIvaDif in place, so a second call subtracts it again. A
    ''' non-positive result goes to decIvaFavAnt as a magnitude, and a positive one goes to
    ''' decIvaPag. Example: decIvaDif 1000 and decIdeCom 1500 give -500, so decIvaPag is 0 and
    ''' decIvaFavAnt is 500. An exact zero leaves both at 0.
    ''' </summary>
    Private Sub Iva_aPagar()
        decIvaDif = decIvaDif - decIdeCom
        If decIvaDif <= 0 Then
            decIvaPag = 0
            decIvaFavAnt = Abs(decIvaDif)
        Else
            decIvaPag = decIvaDif
            decIvaFavAnt = 0
        End If
    End Sub

    ''' <summary>
    ''' The month queried is the one after intMes, with December wrapping to 1. For example, intMes
    ''' 5 gives strMes "6" and intMes 12 gives "1". decIvaCob is reset here and then accumulated
    ''' across every bank row.
    ''' </summary>
    Private Sub Calcular_decIvaCob()
        If intMes = 12 Then
            intMesDec = 1
        Else
            intMesDec = intMes + 1
        End If

        strMes = intMesDec.ToString

        decIvaCob = 0
        For intJ = 0 To davBco.Count - 1
            ' Moving the grid's current row makes the Item lookups below read row intJ of davBco,
            ' which Exhibe_Bancos bound to grdBco.
            grdBco.CurrentRowIndex = intJ
            Try
                strBco = davBco.Item(grdBco.CurrentRowIndex).Item("aBco")
            Catch ex As Exception
                ' A missing or null bank code becomes an empty string, and the sums still run with
                ' it.
                strBco = ""
            End Try
            Try
                strMon = davBco.Item(grdBco.CurrentRowIndex).Item("aMon")
            Catch ex As Exception
                ' A missing currency flag is treated as "0", so the bank is summed through CbaBan
                ' in SQL.
                strMon = "0"
            End Try

            ' Any flag other than "0" or "1" adds nothing to decIvaCob for that bank.
            Select Case strMon
                Case "0"    'Bancos en moneda nacional
                    Calcular_IvaCobrado()
                Case "1"    'Bancos en moneda extranjera
                    ' The order matters. Exhibe_DepDlls reloads datBan for the current bank and
                    ' month, Cargar_Vista multiplies its amounts by the rate for each date, and
                    ' only then does Calcular_IvaCobDlls sum the converted values.
                    Exhibe_DepDlls()
                    Cargar_Vista()
                    Calcular_IvaCobDlls()
            End Select
        Next 'Next de intJ
    End Sub

    ''' <summary>
    ''' Runs two SUM queries for the current strBco and strMes and adds both to decIvaCob. When no
    ''' rows match, SUM yields a database null, and assigning it to a decimal throws. The Catch then
    ''' turns that case, like any query failure, into 0.
    ''' </summary>
    Private Sub Calcular_IvaCobrado()
        cnnBDSum.ConnectionString = modstrcnnBDCba
        cnnBDSum.Open()

        strSum = "SELECT SUM(CbaBan_DepIvaZf)" & _
                        " FROM CbaBan" & _
                        " WHERE CbaBan_Bco = " & PreparaStr(strBco) & _
                        " AND CbaBan_DepMesDec = " & PreparaStr(strMes)

        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decIvaCobTem = cmdSum.ExecuteScalar
        Catch ex As Exception
            decIvaCobTem = 0
        End Try
        decIvaCob = decIvaCob + decIvaCobTem


        strSum = "SELECT SUM(CbaBan_DepIvaInt)" & _
                        " FROM CbaBan" & _
                        " WHERE CbaBan_Bco = " & PreparaStr(strBco) & _
                        " AND CbaBan_DepMesDec = " & PreparaStr(strMes)

        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decIvaCobTem = cmdSum.ExecuteScalar
        Catch ex As Exception
            decIvaCobTem = 0
        End Try
        decIvaCob = decIvaCob + decIvaCobTem

        cnnBDSum.Close()
        cnnBDSum.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the deposit sums, this uses intMes itself rather than the following month. It sums
    ''' aDeb for rows whose first four account characters equal mCtaIvaAcr, leaving out type "PA".
    ''' The result replaces decIvaAcr instead of adding to it, and no matching rows or an error
    ''' gives 0.
    ''' </summary>
    Private Sub Calcular_IvaAcreditado()
        cnnBDSum.ConnectionString = modstrcnnBDCnt
        cnnBDSum.Open()

        strSum = "SELECT SUM(aDeb)" & _
                        " FROM vwDiaGrl" & _
                        " WHERE aMes = " & PreparaStr(intMes) & _
                        " AND LEFT(aCta,4) = " & PreparaStr(mCtaIvaAcr) & _
                        " AND aTip <> " & PreparaStr("PA")

        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decIvaAcr = cmdSum.ExecuteScalar
        Catch ex As Exception
            decIvaAcr = 0
        End Try

        cnnBDSum.Close()
        cnnBDSum.Dispose()
    End Sub

    ''' <summary>
    ''' Computes sums over every row of datBan, since the filter is empty. The amounts were already
    ''' multiplied by decTc in Cargar_Vista. An empty table yields null, which throws and becomes 0.
    ''' </summary>
    Private Sub Calcular_IvaCobDlls()
        Try
            decIvaCobTem = datBan.Compute("SUM(aDepIvaZf)", "")
        Catch ex As Exception
            decIvaCobTem = 0
        End Try
        decIvaCob = decIvaCob + decIvaCobTem

        Try
            decIvaCobTem = datBan.Compute("SUM(aDepIvaInt)", "")
        Catch ex As Exception
            decIvaCobTem = 0
        End Try
        decIvaCob = decIvaCob + decIvaCobTem
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        Dim intFila As Integer
        intFila = grdCdx.CurrentRowIndex
        grdCdx.CurrentRowIndex = intFila
        'Verifica que existan datos
        If davCdx.Count > 0 Then
            Inicializar_camposTxt()
            ' Asigna_Valores reads the current row before modClave is set. Activar_Campos then
            ' branches on modClave, so it must come after.
            Asigna_Valores()

            modClave = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCve").ToString.Trim
            txtCve.Text = modClave
            Activar_Campos()
            txtCve.Enabled = False
            btnBorrar.Visible = False 'No permitir borrar desde grid
            btnGrabar.Visible = True
            grdCdx.Select(grdCdx.CurrentRowIndex)
            ' Marks the edit as a change to an existing row rather than a new one.
            bolNuevoCdx = False
            txt01.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Decides from the row key which inputs may be edited. Keys "31" and "44" call
    ''' ActivarInactivar_campos with True. Key "11" passes False and then re-enables txt01 alone.
    ''' Key "21" passes True only when modStaCnx is not "1", that is, when Conexion_a_Contabilidad
    ''' found no usable connection. Keys "01", "41", "51" and any unlisted key pass False, with a
    ''' beep and a message.
    ''' </summary>
    Private Sub Activar_Campos()
        Dim pcual As String

        pcual = modClave
        Select Case pcual
            Case "01"
                Beep()
                ActivarInactivar_campos(False)
                MessageBox.Show("No se permite modificar." & vbCr & "Es calculado automáticamente de Bancos", "No autorizado...")
            Case "11"
                ActivarInactivar_campos(False)
                txt01.Enabled = True
            Case "21"
                If modStaCnx = "1" Then
                    Beep()
                    ActivarInactivar_campos(False)
                    MessageBox.Show("No se permite modificar." & vbCr & "Es calculado automáticamente de Contabilidad", "No autorizado...")
                Else
                    ActivarInactivar_campos(True)
                    MessageBox.Show("Se permite modificar." & vbCr & "Porque no tiene conexión a Contabilidad", "Autorizado...")
                End If
            Case "31"
                ActivarInactivar_campos(True)

            Case "41"
                Beep()
                ActivarInactivar_campos(False)
                MessageBox.Show("No se permite modificar." & vbCr & "Porque es calculado automáticamente", "No autorizado...")
            Case "44"
                ActivarInactivar_campos(True)
            Case "51"
                Beep()
                ActivarInactivar_campos(False)
                MessageBox.Show("No se permite modificar." & vbCr & "Porque es calculado automáticamente", "No autorizado...")
            Case Else
                Beep()
                ActivarInactivar_campos(False)
                MessageBox.Show("No se permite modificar", "No autorizado...")
        End Select
    End Sub

    ''' <summary>
    ''' Copies aDes and the twelve columns Ene through Dic of the current davCdx row into
    ''' dec01–dec12 and txt01–txt12. A null or missing value becomes 0 and shows as "0.00". For
    ''' example, 1234.5 shows as "1,234.50".
    ''' </summary>
    Private Sub Asigna_Valores()
        Try
            strDes = davCdx.Item(grdCdx.CurrentRowIndex).Item("aDes")
        Catch ex As Exception
            strDes = ""
        End Try
        lblDes.Text = strDes.Trim

        Try
            dec01 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Ene")
        Catch ex As Exception
            dec01 = 0
        End Try
        txt01.Text = Format(dec01, "#,##0.00")

        Try
            dec02 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Feb")
        Catch ex As Exception
            dec02 = 0
        End Try
        txt02.Text = Format(dec02, "#,##0.00")

        Try
            dec03 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Mar")
        Catch ex As Exception
            dec03 = 0
        End Try
        txt03.Text = Format(dec03, "#,##0.00")

        Try
            dec04 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Abr")
        Catch ex As Exception
            dec04 = 0
        End Try
        txt04.Text = Format(dec04, "#,##0.00")

        Try
            dec05 = davCdx.Item(grdCdx.CurrentRowIndex).Item("May")
        Catch ex As Exception
            dec05 = 0
        End Try
        txt05.Text = Format(dec05, "#,##0.00")

        Try
            dec06 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Jun")
        Catch ex As Exception
            dec06 = 0
        End Try
        txt06.Text = Format(dec06, "#,##0.00")

        Try
            dec07 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Jul")
        Catch ex As Exception
            dec07 = 0
        End Try
        txt07.Text = Format(dec07, "#,##0.00")

        Try
            dec08 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Ago")
        Catch ex As Exception
            dec08 = 0
        End Try
        txt08.Text = Format(dec08, "#,##0.00")

        Try
            dec09 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Sep")
        Catch ex As Exception
            dec09 = 0
        End Try
        txt09.Text = Format(dec09, "#,##0.00")

        Try
            dec10 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Oct")
        Catch ex As Exception
            dec10 = 0
        End Try
        txt10.Text = Format(dec10, "#,##0.00")

        Try
            dec11 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Nov")
        Catch ex As Exception
            dec11 = 0
        End Try
        txt11.Text = Format(dec11, "#,##0.00")

        Try
            dec12 = davCdx.Item(grdCdx.CurrentRowIndex).Item("Dic")
        Catch ex As Exception
            dec12 = 0
        End Try
        txt12.Text = Format(dec12, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Loads the vwBan rows for the current strBco and strMes into datBan and davBan and binds them
    ''' to grdBan.
    ''' </summary>
    Private Sub Exhibe_DepDlls()
        Try
            bolExisteCdx = False
            cnnBDBan.ConnectionString = modstrcnnBDCba
            cnnBDBan.Open()

            strBan = "SELECT * " & _
                            " FROM vwBan" & _
                            " WHERE aBco = " & PreparaStr(strBco) & _
                            " AND aDepMesDec = " & PreparaStr(strMes)

            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDBan)
            dasBan = New DataSet
            dapBan.Fill(dasBan, "tabBan")
            datBan = dasBan.Tables("tabBan")

            If Not dasBan Is Nothing Then
                davBan = New DataView()
                davBan = dasBan.Tables("tabBan").DefaultView
                grdBan.DataSource = davBan
                ' Row 0 is selected only when the query returned data (Mono's grid keeps row 0
                ' current even with no rows).
                If davBan.Count > 0 Then
                    grdBan.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            ' On failure the table and view are replaced with empty ones. Cargar_Vista then skips
            ' its loop, and Calcular_IvaCobDlls adds 0 for this bank.
            datBan = New DataTable
            davBan = New DataView(datBan)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            cnnBDBan.Close()
            cnnBDBan.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row of vwBco into davBco. Calcular_decIvaCob iterates over that list, so this
    ''' must run first.
    ''' </summary>
    Private Sub Exhibe_Bancos()

        Try
            cnnBDBco.ConnectionString = modstrcnnBDCba
            cnnBDBco.Open()

            ' strBco briefly holds query text here. Calcular_decIvaCob later overwrites it with
            ' each bank code.
            strBco = "SELECT * " & _
                            " FROM vwBco "

            dapBco.SelectCommand = New SqlClient.SqlCommand(strBco, cnnBDBco)
            dasBco = New DataSet
            dapBco.Fill(dasBco, "tabBco")
            datBco = dasBco.Tables("tabBco")

            If Not dasBco Is Nothing Then
                davBco = New DataView()
                davBco = dasBco.Tables("tabBco").DefaultView
                grdBco.DataSource = davBco
                If grdBco.CurrentRowIndex <> -1 Then
                    grdBco.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapBco.Dispose()
            dasBco.Dispose()
            cnnBDBco.Close()
            cnnBDBco.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' For each deposit row, reads the date (today if missing), lets Leer_Fecha set decTc for that
    ''' date, and writes both amounts back multiplied by it. Example: aDepIvaZf 100 with decTc 17.5
    ''' becomes 1750. A date with no rate row leaves decTc at 0, which zeroes both amounts.
    ''' Repeating this on the same datBan would multiply again.
    ''' </summary>
    Private Sub Cargar_Vista()
        If davBan.Count > 0 Then
            cnnBDCba.ConnectionString = modstrcnnBDCba
            ' The connection is opened once for the whole loop because Leer_Fecha runs its reader
            ' on cnnBDCba without opening it.
            cnnBDCba.Open()

            For intK = 0 To davBan.Count - 1
                grdBan.CurrentRowIndex = intK
                Try
                    datFec = davBan.Item(grdBan.CurrentRowIndex).Item("aFec")
                Catch ex As Exception
                    datFec = Today.Date
                End Try
                ' decTc must be current before the two multiplications below.
                Leer_Fecha()

                Try
                    decIvaZf = davBan.Item(grdBan.CurrentRowIndex).Item("aDepIvaZf")
                Catch ex As Exception
                    decIvaZf = 0
                End Try
                decIvaZf = decIvaZf * decTc
                davBan.Item(grdBan.CurrentRowIndex).Item("aDepIvaZf") = decIvaZf

                Try
                    decIvaInt = davBan.Item(grdBan.CurrentRowIndex).Item("aDepIvaInt")
                Catch ex As Exception
                    decIvaInt = 0
                End Try
                decIvaInt = decIvaInt * decTc
                davBan.Item(grdBan.CurrentRowIndex).Item("aDepIvaInt") = decIvaInt
            Next
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads the first CbaTc row for datFec's date and takes the decimal in column ordinal 1 as
    ''' decTc. With no row or a non-decimal value, decTc stays 0 and bolExiste stays False. Closing
    ''' the reader in Finally frees cnnBDCba for the next row's query.
    ''' </summary>
    Private Sub Leer_Fecha()
        '----Convierte fecha del grid al formato para Access
        strFechaG = Format(datFec.Date, "yyyyMMdd")

        Try
            decTc = 0
            bolExiste = False   '----Inicializa la variable que indica si localizó registro leído

            strCba = "SELECT * " & _
                            " FROM CbaTc" & _
                            " WHERE CbaTc_Fec = " & PreparaStr(datFec.Date)

            cmdCba = New SqlClient.SqlCommand(strCba, cnnBDCba)
            dapCba.SelectCommand = New SqlCommand(strCba, cnnBDCba)
            darCba = cmdCba.ExecuteReader()

            If darCba.HasRows Then
                If darCba.Read = True Then
                    Try
                        decTc = darCba.GetDecimal(1)
                    Catch ex As Exception
                        decTc = 0
                    End Try

                    bolExiste = True
                End If
            End If
        Catch Exc As Exception
            MessageBox.Show(Exc.Message.ToString)
        Finally
            cmdCba.Dispose()
            dapCba.Dispose()
            darCba.Close()
        End Try
    End Sub

    ''' <summary>
    ''' intMax must be set before the call, because it becomes the bar's upper bound and each step
    ''' adds 1.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    ''' <summary>
    ''' Takes the month of the latest CbaBan_Fec date. An empty table gives a null MAX, and casting
    ''' it throws, so intMaxMes becomes 0. A connection failure also gives 0 and shows the message.
    ''' </summary>
    Private Sub Leer_MaxMes()
        Try
            '----Conexión a la tabla CbaBan
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            strCba = "SELECT MAX(CbaBan_Fec)" & _
                            "FROM CbaBan"

            cmdCba = New SqlClient.SqlCommand(strCba, cnnBDCba)

            Try
                datFecMax = cmdCba.ExecuteScalar
                intMaxMes = datFecMax.Month
            Catch Exc As Exception
                intMaxMes = 0
            End Try
        Catch Exc As Exception
            intMaxMes = 0
            MessageBox.Show(Exc.Message.ToString)
        Finally
            cmdCba.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' staCnx ends as "1" only when the test connection succeeds and the tenth character of
    ''' modVecCba is not "0". That manual setting overrides a working connection. The result is
    ''' copied to modStaCnx, which Activar_Campos reads for key "21".
    ''' </summary>
    Private Sub Conexion_a_Contabilidad()
        If PruebaConexion_BDCnt() <> "" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "Sin conexión a la Base de Datos.")
            staCnx = "0"
        Else
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & Chr(13) & "Con conexión a la Base de Datos.")
            staCnx = "1"
        End If

        If Mid$(modVecCba, 10, 1) = "0" Then
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "La conexión a la Base de Datos está " & Chr(13) & "inactivada en forma manual." & Chr(13) & "Opción en parámetros.")
            staCnx = "0"
        End If
        modStaCnx = staCnx
    End Sub

#Region "Pruebas de conexión a la BD"

    ''' <summary>
    ''' Returns an empty string when the connection opens, or when it is already open without
    ''' opening again. Otherwise it returns the exception message. Finally closes the test
    ''' connection whether or not it succeeded.
    ''' </summary>
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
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
        End If
        Return ""
    End Function

#End Region


    ''' <summary>
    ''' Maps combo index 0–11 to month 1–12, so index 3 gives 4. Any other index, such as -1 with
    ''' nothing selected, leaves intMaxMes unchanged.
    ''' </summary>
    Private Sub Asignar_inMaxMes()
        '----Este procedimiento es para codificar cuál es el mes máximo para agregar registros
        Select Case cmbMes.SelectedIndex
            Case 0
                intMaxMes = 1
            Case 1
                intMaxMes = 2
            Case 2
                intMaxMes = 3
            Case 3
                intMaxMes = 4
            Case 4
                intMaxMes = 5
            Case 5
                intMaxMes = 6
            Case 6
                intMaxMes = 7
            Case 7
                intMaxMes = 8
            Case 8
                intMaxMes = 9
            Case 9
                intMaxMes = 10
            Case 10
                intMaxMes = 11
            Case 11
                intMaxMes = 12
        End Select
    End Sub

End Class
