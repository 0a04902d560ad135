' The form fills its filter combo boxes, converts the deposit rows shown in the grid using each
' row's daily exchange rate, tests database connections, and carries the prior year's IVA balance
' forward. Each catalog loader sets strCmb and then calls Cargar_Cat, which leaves its rows in the
' shared dasCmb and davCmb for the loader to read. Cargar_Vista opens cnnBDCba once, then for each
' davCdx row calls Leer_Fecha on that connection to get decTc and scales four amount columns in
' place. Actualizar_IvaFav must call PruebaConexion_BDCba before Leer_mIvaFav, because the test
' builds the strCnnBD string that the read reuses. It then sends an UPDATE of CbaPrm through
' Actualiza_datos.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Partial Public Class frmCba_IdeDep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cmbMes with the aDes column of vwDec, in view order. cmbMes_SelectedIndexChanged
    ''' treats index 0 as the year and indexes 1 to 12 as months, so the view's row order fixes what
    ''' each index means.
    ''' </summary>
    Private Sub Cargar_CmbMes()
        strCmb = "SELECT *" & _
                 " FROM vwDec"
        Cargar_Cat()
        Me.cmbMes.Items.Clear()
        Dim enterror As Exception
        ' Rows are read from the table by the view's index, so this assumes the default view is
        ' not sorted or filtered. A row that fails to read is skipped quietly.
        For intI = 0 To davCmb.Count - 1
            Try
                dr1 = dasCmb.Tables("tblCmb").Rows(intI)
                Me.cmbMes.Items.Add(dr1.Item("aDes"))
            Catch enterror
            End Try
        Next intI
    End Sub

    ''' <summary>
    ''' The fixed order puts "Año" at index 0 and the months at 1 to 12, so a selected index equals
    ''' its month number.
    ''' </summary>
    Private Sub Cargar_CmbFilMes()
        Me.cmbFilMes.Items.Clear()
        Me.cmbFilMes.Items.Add("Año")
        Me.cmbFilMes.Items.Add("Ene")
        Me.cmbFilMes.Items.Add("Feb")
        Me.cmbFilMes.Items.Add("Mar")
        Me.cmbFilMes.Items.Add("Abr")
        Me.cmbFilMes.Items.Add("May")
        Me.cmbFilMes.Items.Add("Jun")
        Me.cmbFilMes.Items.Add("Jul")
        Me.cmbFilMes.Items.Add("Ago")
        Me.cmbFilMes.Items.Add("Sep")
        Me.cmbFilMes.Items.Add("Oct")
        Me.cmbFilMes.Items.Add("Nov")
        Me.cmbFilMes.Items.Add("Dic")
    End Sub

    Private Sub Cargar_CmbFilSta()
        strCmb = "SELECT *" & _
                 " FROM vwSta"
        Cargar_Cat()
        Me.cmbFilSta.Items.Clear()
        Dim enterror As Exception
        For intI = 0 To davCmb.Count - 1
            Try
                dr1 = dasCmb.Tables("tblCmb").Rows(intI)
                Me.cmbFilSta.Items.Add(dr1.Item("aDes"))
            Catch enterror
            End Try
        Next intI
        Me.cmbFilSta.Items.Add("Todos")
    End Sub

    Private Sub Cargar_CmbFilIva()
        Me.cmbFilIva.Items.Clear()
        Me.cmbFilIva.Items.Add(0)
        Me.cmbFilIva.Items.Add(mIvaZf)
        Me.cmbFilIva.Items.Add(mIvaInt)
        Me.cmbFilIva.Items.Add("Todo")
    End Sub

    Private Sub Cargar_CmbFilMesDec()
        Me.cmbFilMesDec.Items.Clear()
        Me.cmbFilMesDec.Items.Add("No")
        Me.cmbFilMesDec.Items.Add("Ene")
        Me.cmbFilMesDec.Items.Add("Feb")
        Me.cmbFilMesDec.Items.Add("Mar")
        Me.cmbFilMesDec.Items.Add("Abr")
        Me.cmbFilMesDec.Items.Add("May")
        Me.cmbFilMesDec.Items.Add("Jun")
        Me.cmbFilMesDec.Items.Add("Jul")
        Me.cmbFilMesDec.Items.Add("Ago")
        Me.cmbFilMesDec.Items.Add("Sep")
        Me.cmbFilMesDec.Items.Add("Oct")
        Me.cmbFilMesDec.Items.Add("Nov")
        Me.cmbFilMesDec.Items.Add("Dic")
        Me.cmbFilMesDec.Items.Add("Todo")
    End Sub

    ''' <summary>
    ''' Runs the query held in strCmb and exposes the result as datCmb and davCmb. Open sits outside
    ''' the Try, so a connection failure reaches the caller, while a query failure only shows a
    ''' message and leaves davCmb from the previous call.
    ''' </summary>
    Private Sub Cargar_Cat()
        'Conexion al SQLServer
        cnnBDCbaCmb.ConnectionString = modstrcnnBDCba
        cnnBDCbaCmb.Open()
        Try
            dapCmb.SelectCommand = New SqlCommand(strCmb, cnnBDCbaCmb)
            dasCmb = New DataSet
            dapCmb.Fill(dasCmb, "tblCmb")
            datCmb = dasCmb.Tables("tblCmb")
            If Not dasCmb Is Nothing Then
                davCmb = New DataView
                davCmb = dasCmb.Tables("tblCmb").DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The adapter and DataSet are disposed here, but callers still read through the datCmb
            ' and davCmb references taken above.
            dapCmb.Dispose()
            dasCmb.Dispose()
        End Try
        cnnBDCbaCmb.Close()
        cnnBDCbaCmb.Dispose()
    End Sub

    ''' <summary>
    ''' The three filter groups are usable only while davCdx holds at least one row.
    ''' </summary>
    Private Sub Habilitar_Filtros()
        If davCdx.Count > 0 Then
            Me.GroupBox2.Enabled = True
            Me.GroupBox3.Enabled = True
            Me.GroupBox4.Enabled = True
        Else
            Me.GroupBox2.Enabled = False
            Me.GroupBox3.Enabled = False
            Me.GroupBox4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Converts each deposit row's amounts with the exchange rate for that row's date. The
    ''' converted values overwrite the originals in the view.
    ''' </summary>
    Private Sub Cargar_Vista()
        If davCdx.Count > 0 Then ' Hay renglones, actualiza vista(grid)
            ' The row count sets the progress bar's range, giving one PerformStep per row.
            intMax = davCdx.Count()
            Parametros_ProgressBar()

            'Conexion al SQLServer
            cnnBDCba.ConnectionString = modstrcnnBDCba
            ' The connection is opened once for the whole loop, because Leer_Fecha queries through
            ' cnnBDCba and expects it to be open already.
            cnnBDCba.Open()

            Dim enterror As Exception
            For intI = 0 To davCdx.Count - 1

                ' Every read below goes through grdCdx.CurrentRowIndex, so grid rows and davCdx
                ' rows must stay in the same order.
                Me.grdCdx.CurrentRowIndex = intI

                Me.PBar1.PerformStep()

                Try ' Fecha del deposito
                    datFec = davCdx.Item(Me.grdCdx.CurrentRowIndex)("aFec")
                Catch enterror
                    ' A missing or unreadable date falls back to today, so the rate used is
                    ' today's.
                    datFec = Today.Date
                End Try

                ' Sets decTc for this row's date, or 0 when no rate exists for it.
                Leer_Fecha()

                Try ' Deposito de Farmacias no afiliadas al Issste
                    decDepNoIde = davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepNoIde")
                Catch enterror
                    decDepNoIde = 0D
                End Try
                ' For example, aDepNoIde 100 with decTc 17.5 becomes 1750. When no rate exists,
                ' decTc is 0 and the amount becomes 0.
                decDepNoIde = decDepNoIde * decTc
                davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepNoIde") = decDepNoIde

                Try ' Deposito de Farmacias afiliadas al Issste
                    decDepIde = davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIde")
                Catch enterror
                    decDepIde = 0D
                End Try
                decDepIde = decDepIde * decTc
                davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIde") = decDepIde

                Try ' Iva de las ventas a las farmacias no afiliadas al Issste
                    decIvaZf = davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIvaZf")
                Catch enterror
                    decIvaZf = 0D
                End Try
                decIvaZf = decIvaZf * decTc
                davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIvaZf") = decIvaZf

                Try ' Iva de las ventas a las farmacias afiliadas al Issste
                    decIvaInt = davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIvaInt")
                Catch enterror
                    decIvaInt = 0D
                End Try
                decIvaInt = decIvaInt * decTc
                davCdx.Item(Me.grdCdx.CurrentRowIndex)("aDepIvaInt") = decIvaInt

            Next intI
            ' Totals are shown only after every row has been converted.
            Exhibe_Totales()
            Me.PBar1.Visible = False
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Sets strFechaG to the date as yyyyMMdd and looks up that day's rate in CbaTc. The connection
    ''' must already be open.
    ''' </summary>
    Private Sub Leer_Fecha()
        strFechaG = Format(datFec.Date, "yyyyMMdd")

        'Obtiene el precio del dolar
        Try
            ' Resetting first means a date with no CbaTc row leaves decTc at 0 and bolExiste
            ' False.
            decTc = 0D
            bolExiste = False
            strCba = "SELECT *" & _
                     " FROM CbaTc" & _
                     " WHERE CbaTc_Fec = " & PreparaStr(datFec.Date)
            cmdCba = New SqlCommand(strCba, cnnBDCba)
            dapCba.SelectCommand = New SqlCommand(strCba, cnnBDCba)
            darCba = cmdCba.ExecuteReader()
            If darCba.HasRows = True Then
                If darCba.Read Then
                    Try
                        ' Column ordinal 1 of SELECT * is taken as the rate, so this depends on
                        ' CbaTc's column order.
                        decTc = darCba.GetDecimal(1)
                    Catch ex As Exception
                        decTc = 0D
                    End Try
                    bolExiste = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdCba.Dispose()
            dapCba.Dispose()
            ' Closing the reader lets the next row's query run on the same connection, because a
            ' SqlConnection allows only one open reader at a time.
            If Not darCba Is Nothing Then darCba.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Records the result as staCnxOpe: "0" on failure, or "1" on success, which also sets
    ''' modIntCnx to 1.
    ''' </summary>
    Private Sub Conexion_a_Operacion()
        ' Prueba conexión a la BD del año 
        If PruebaConexion_BDOpe() <> "" Then
            staCnxOpe = "0"
        Else
            staCnxOpe = "1"
            modIntCnx = 1
        End If
    End Sub


    ''' <summary>
    ''' Returns an empty string on success and the exception message on failure. The connection is
    ''' only opened as a test: Finally closes and disposes it even when the open succeeds.
    ''' </summary>
    Function PruebaConexion_BDOpe(Optional ByVal UserName As String = "", _
                                  Optional ByVal Password As String = "", _
                                  Optional ByVal DataSource As String = "") As String

        ' When cnnBDOpe is already open no attempt is made and success is reported.
        If Me.cnnBDOpe.State <> ConnectionState.Open Then
            Try
                cnnBDOpe.ConnectionString = modstrcnnBDOpe
                cnnBDOpe.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDOpe.Close()
                cnnBDOpe.Dispose()
            End Try
        End If
        Return ""
    End Function

#Region " Conecta Cliente "

    ' Menu Conexiones
    Private Sub tmsConCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsConCli.Click

        ' The client dialog is modal, and the module variables read below are only checked after
        ' it closes.
        Cursor.Current = Cursors.WaitCursor

        Dim frmConCli As New frmCba_ConCli
        frmConCli.ShowDialog()

        ' Esta despues de la declaraciones del modulo clientes
        If modClaveCli = "" Then
            ' An empty client key clears the name. Otherwise a "1" in position 4 of modVecCba
            ' shows the commercial name instead of the client name.
            Me.txtNomDep.Text = ""
        ElseIf Mid(modVecCba, 4, 1) = "1" Then
            Me.txtNomDep.Text = modNomComCli
        Else
            Me.txtNomDep.Text = modNomCli
        End If

        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region " Criterios de Seleccion "

    ''' <summary>
    ''' Rejects months marked as audited in mVecAud.
    ''' </summary>
    Private Sub cmbMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        ' Valida que el mes seleccionado  NO esta en el Decreto
        Select Case cmbMes.SelectedIndex
            Case 0 'Año
            Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12
                ' The selected index is used as a 1-based position, so index 3 checks character 3
                ' of mVecAud. Resetting to 0 raises this event again, and Case 0 does nothing.
                If Mid(mVecAud, cmbMes.SelectedIndex, 1) = "1" Then
                    Beep()
                    MessageBox.Show("Mes Auditado", "No Autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cmbMes.SelectedIndex = 0
                    cmbMes.Focus()
                End If
            Case Else
        End Select
    End Sub

#End Region

#Region " Iva a favor "


    ''' <summary>
    ''' Copies the IVA balance from the previous year's database into CbaPrm record "0001". mIvaFav
    ''' is set to 0 when that database is missing or cannot be reached.
    ''' </summary>
    Private Sub Actualizar_IvaFav()
        ' The year minus one is padded to four digits; a modAno of "125" gives "0124".
        strAnoPasado = Format(Val(modAno) - 1, "0000")
        strBDAnoPasado = Mid(modstrBDCba, 1, 13) & strAnoPasado
        ' modCnx 0 uses the local data folder and 1 uses the server's share. Any other value
        ' leaves strPathBDAnoPasado unchanged.
        Select Case modCnx
            Case 0 ' ODBC
                ChDir(modPathBD & "\Cba")
                strPathBDAnoPasado = modPathBD & "\Cba\" & strBDAnoPasado & "_Data.MDF"
            Case 1 ' Remoto
                ChDir("\\" & modNomSvrSql & "\c\SierraBD\Cba")
                strPathBDAnoPasado = "\\" & modNomSvrSql & "\c\SierraBD\Cba\" & strBDAnoPasado & "_Data.MDF"
        End Select

        ' The data file's existence is checked before any connection is attempted.
        If Not System.IO.File.Exists(strPathBDAnoPasado) Then
            MessageBox.Show("No existe la Base de Datos del año pasado " & Chr(13) & _
                            "La Base de Datos " & strBDAnoPasado & _
                            ", no existe", "No existe... ", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            mIvaFav = 0D
            Exit Sub
        Else
            'Prueba la conexión al SQLServer
            If PruebaConexion_BDCba() <> "" Then
                MessageBox.Show("No hay conexión a la Base de Datos del año pasado " & Chr(13) & _
                                "Debe adjuntar la Base de Datos " & strBDAnoPasado & " No hay conexión", "No hay conexión... ", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                mIvaFav = 0D
                Exit Sub
            Else
                Leer_mIvaFav()
                Try
                    ' The invariant culture makes the decimal separator a period whatever the
                    ' local settings are.
                    strPrm = "UPDATE CbaPrm" & _
                             " SET CbaPrm_IvaFav = " & PreparaStr(mIvaFav.ToString(InvariantCulture)) & _
                             " WHERE CbaPrm_Cve = " & PreparaStr("0001")
                    dapCba.UpdateCommand = New SqlCommand(strPrm, cnnBDCba)
                    strDatos = strPrm
                    ' Actualiza_datos receives the statement through strDatos.
                    Actualiza_datos()
                    Beep()
                    MessageBox.Show("Iva a Favor por " & _
                                    Format(mIvaFav, "#,##0.00") & " actualizado " & Chr(13), _
                                    "Actualizado... ", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    dapCba.Dispose()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds strCnnBD for the previous year's catalog with pooling off, then test-opens it.
    ''' strCnnBD is set even when the connection is already open and no test is made.
    ''' </summary>
    Function PruebaConexion_BDCba(Optional ByVal UserName As String = "", _
                                  Optional ByVal Password As String = "", _
                                  Optional ByVal DataSource As String = "") As String

        strCnnBD = "Data Source=" & modSvrSql & _
                   ";User ID=" & "sa" & _
                   ";Password=" & modPswSql & _
                   ";Initial Catalog=" & strBDAnoPasado & _
                   ";POOLING=FALSE"

        If Me.cnnBDCba.State <> ConnectionState.Open Then
            Try
                cnnBDCba.ConnectionString = strCnnBD
                cnnBDCba.Open()
                Return ""
            Catch ex As Exception
                Return ex.Message
            Finally
                cnnBDCba.Close()
                cnnBDCba.Dispose()
            End Try
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Reads column ordinal 16 of CbaPrm record "0001" as the IVA balance. It returns 0 when the
    ''' record is missing or the value is not decimal.
    ''' </summary>
    Private Sub Leer_mIvaFav()
        mIvaFav = 0D
        Try
            bolExisteRegistro = False
            ' Abre la conexion seleccionada
            cnnBDCba.ConnectionString = strCnnBD
            cnnBDCba.Open()

            strPrm = "SELECT *" & _
                     " FROM CbaPrm" & _
                     " WHERE CbaPrm_Cve = " & PreparaStr("0001")
            cmdCba = New SqlCommand(strPrm, cnnBDCba)
            dapCba.SelectCommand = New SqlCommand(strPrm, cnnBDCba)
            darCba = cmdCba.ExecuteReader()

            If darCba.HasRows = True Then
                If darCba.Read Then
                    Try
                        mIvaFav = darCba.GetDecimal(16)
                    Catch ex As Exception
                        mIvaFav = 0D
                    End Try
                    bolExisteRegistro = True
                End If
            End If
            ' Exit Try goes straight to Finally, which closes the reader and the connection on
            ' every path.
            Exit Try

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCba.Dispose()
            dapCba.Dispose()
            If darCba IsNot Nothing Then darCba.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try

    End Sub

#End Region


End Class
