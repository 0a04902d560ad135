' Runs the year-end close of the bank reconciliation data. It checks that next year's data file
' does not exist and asks the user to confirm if other sessions are on the current database. It
' then detaches the current database, copies its data and log files under next year's name, and
' attaches the copy and then the original again. Finally it empties the copy of the year's
' movements and carries each bank account's December balances into January. The flag
' bolCierreAnual carries success between steps, and modstrBDCba, modAno and modstrcnnBDCba switch
' to the new year midway, so helpers that read them act on the copy from then on.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization.CultureInfo
Public Class frmCba_ManCieAnu
    Inherits System.Windows.Forms.Form

    Private claExhibeLogo As New claseExhibeLogo
    Private cnnBDSEG As New System.Data.SqlClient.SqlConnection
    Private cnnBDCba As New System.Data.SqlClient.SqlConnection
    Private cnnBDBan As New System.Data.SqlClient.SqlConnection
    Private cnnBDSal As New System.Data.SqlClient.SqlConnection
    Private frmInformacion As New frmCba_ManInfo

    Private dapCba As New SqlDataAdapter
    Private dasCba As New DataSet
    Private cmdCba As New SqlCommand
    Private strCba As String
    Private davCba As New DataView
    Private datCba As New DataTable

    Private dapBan As New SqlDataAdapter
    Private dasBan As New DataSet
    Private cmdBan As New SqlCommand
    Private strBan As String
    Private davBan As New DataView
    Private datBan As New DataTable
    Private darBan As SqlDataReader

    Private dapSal As New SqlDataAdapter
    Private dasSal As New DataSet
    Private cmdSal As New SqlCommand
    Private strSal As String
    Private davSal As New DataView
    Private datSal As New DataTable
    Private darSal As SqlDataReader

    Private dapCdx As New SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String

    Private dapTabla As New SqlDataAdapter
    Private strTabla As String
    Private datTabla As DataTable

    ''' <summary>
    ''' Full path of next year's data file, checked before anything is detached so that an existing
    ''' file stops the close.
    ''' </summary>
    Private strPathBDNueva As String

    Private dapSeguridad As New SqlDataAdapter
    Private cmdSeguridad As New SqlCommand
    Private strSeguridad As String

    Private strAnos As String
    Private strVectorAnos As String
    Private dapAnos As New SqlDataAdapter

    Private strBD As String
    Private strServer As String
    Private strCnnBD As String
    Private strCnnBDant As String
    Private strCnnBDnva As String
    Private strCnnBDm As String
    Private strConecBD As String
    ''' <summary>
    ''' The ...ant values keep the previous year's attach, detach and connection strings, so the old
    ''' files can still be attached after Asignar_conexion is rerun for the new name.
    ''' </summary>
    Private strConecBDant As String
    Private strConecBDnva As String
    Private strDesconecBD As String
    Private strDesconecBDant As String
    Private strDesconecBDnva As String
    Private strSistema As String
    Private strPath As String
    ''' <summary>
    ''' Connection to master shared by Adjuntar_BD and Separar_BD, separate from the local cnnBD
    ''' declared in Usuarios_conectados.
    ''' </summary>
    Private cnnBD As New System.Data.SqlClient.SqlConnection
    Private cmdDatos As New SqlCommand
    Private strDatos As String

    Private dr1 As DataRow
    Private dr2 As DataRow
    Private dr3 As DataRow
    Private intI As Integer
    Private intJ As Integer
    Private strCtaContab As String
    Private strNom As String
    Private strDes As String
    Private strRef As String
    Private strMay As String
    Private decDeb As Decimal
    Private decHab As Decimal
    Private Respuesta
    Private strClaveParametros As String = "0001"
    Private strVector As String

    Private intMax As Integer
    Private intRep As Integer
    Private strRep As Integer
    Private intLoc As Integer
    Private intBor As Integer
    Private intDoc As Integer
    ''' <summary>
    ''' Name of the current year's database, saved by Copiar_BaseDatos before modstrBDCba is
    ''' switched, so a failed attach of the copy can restore it.
    ''' </summary>
    Private strBDAnt As String
    Private strBDNva As String
    Private strNuevoAno As String
    Private strRepLoc As String
    ''' <summary>
    ''' Success flag of the close: Usuarios_conectados, Separar_BD, Copiar_BaseDatos and
    ''' Actualiza_DatosSeg set it either way, Adjuntar_BD only clears it, and Proceso_CierreAnual
    ''' and the toolbar handler test it after steps.
    ''' </summary>
    Private bolCierreAnual As Boolean

    Private strVec As String
    Private strClave As String
    Private decSaldo As Decimal
    Private decCar As Decimal
    Private decAbo As Decimal
    Private decSal As Decimal
    Private decLib As Decimal
    Private decBan As Decimal
    Private datFecVen As Date
    Private strClavePol As String
    Private strTip As String
    Private strMes As String
    Private strFolio As String
    Private strFechaG As String
    Private strCtaBco As String
    Private datFecha As Date

    ''' <summary>
    ''' Opening the form already checks other sessions on the current database; if the user declines
    ''' or the query fails the form closes, and it also closes for connection type 2, since the
    ''' close is allowed only on LOCAL or RED connections.
    ''' </summary>
    Private Sub frmCba_ManCieAnu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Exhibe imágenes
        Carga_ParametrosImagenes()

        'Exhibe Logo
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        'Lee reportes inventariados 
        strVectorAnos = modVectorAnos

        lblFinProceso.Text = ""
        bolCierreAnual = False
        strVec = StrDup(372, "0")

        'Status de usuarios conectados
        Usuarios_conectados()
        If Not bolCierreAnual Then
            Me.Close()
        End If

        'No se puede ejecutar este proceso en Internet
        Select Case modCnx
            Case 2
                MessageBox.Show("No es válido en conexión INTERNET." & Chr(13) & "Este proceso sólo se permite en" & Chr(13) & "tipo de conexión LOCAL o RED.", "Cierre anual no autorizado", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Me.Close()
        End Select

    End Sub


    ''' <summary>
    ''' Buttons are picked by index: 1 shows the information dialog and 3 runs the close after a
    ''' confirmation whose default answer is No.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            'Exhibe información del proceso
            Case 1
                Try
                    frmInformacion.ShowDialog()
                Catch ex As Exception
                End Try

            Case 3  'Inicia proceso con anuencia del usuario
                Respuesta = MessageBox.Show("Desea hacer el Cierre Anual?" & Chr(13) & "Se recomienda tener un respaldo.", "Confirmar proceso!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If Respuesta = MsgBoxResult.Yes Then

                    bolCierreAnual = True
                    ' Proceso_CierreAnual calls pbar1.PerformStep eleven times on a full run, so
                    ' the bar reaches its maximum only when every stage has been reached.
                    intMax = 11   'Número de rutinas diferentes que requieren Progress bar
                    Parametros_ProgressBar()  'Parámetros de progress bar

                    Cursor.Current = Cursors.WaitCursor
                    Proceso_CierreAnual()
                    Cursor.Current = Cursors.Default
                    pbar1.Dispose()
                    ' The button stays disabled even after an abort, so another attempt needs the
                    ' form opened again, which repeats the session check.
                    tbaPrincipal.Buttons(3).Enabled = False
                    If Not bolCierreAnual Then
                        lblFinProceso.Text = "Proceso abortado."
                        ' mCieAnu reports the outcome to the rest of the application: 0 after an
                        ' abort, 1 after a finished close, after which the form closes.
                        mCieAnu = 0
                    Else
                        mCieAnu = 1
                        Me.Close()
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Order matters: the database must be detached before its files are copied, and modstrBDCba
    ''' must already name the new year when Asignar_conexion runs the second time, so the attach
    ''' points at the copied files.
    ''' </summary>
    Private Sub Proceso_CierreAnual()

        strSistema = "Conciliación Bancaria"
        strBD = "BDCba"
        strPath = modPathBD & "\Cba"

        pbar1.PerformStep()

        'Determina nombre de la Base de Datos nueva
        strNuevoAno = Format(Val(modAno) + 1, "0000")
        strBDNva = Mid(modstrBDCba, 1, 13) & strNuevoAno

        ' ChDir sets the current directory in which Copiar_BaseDatos copies its relative file
        ' names; with modCnx 1 the files are reached through the server's shared path, and for
        ' other values nothing here is set.
        Select Case modCnx
            Case 0
                ChDir(modPathBD & "\Cba")
                strPathBDNueva = strPath & "\" & strBDNva & "_Data.MDF"
            Case 1
                ChDir("\\" & modNomSvrSql & "\c\SierraBD\Cba")
                strPathBDNueva = "\\" & modNomSvrSql & "\c\SierraBD\Cba\" & strBDNva & "_Data.MDF"
        End Select

        'Verifica existencia de la Base de Datos para prevenir desarreglos
        If File.Exists(strPathBDNueva) Then
            MessageBox.Show("El cierre ya fué realizado " & Chr(13) & "La Base de Datos " & strBDNva & ", ya existe", "Proceso no autorizado... ", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            bolCierreAnual = False
            Exit Sub
        End If

        'Separa la Base de Datos anterior y la nueva
        pbar1.PerformStep()
        ' Builds the strings for the database that is still current, and keeps copies as the
        ' ...ant values for rollback and for attaching it again at the end.
        Asignar_conexion()
        strConecBDant = strConecBD
        strDesconecBDant = strDesconecBD
        strCnnBDant = strCnnBD

        'Contiene usuarios conectados para comparar con los usuarios del proceso
        Usuarios_conectados()

        'Si el cierre se autoriza continúa con el proceso
        If Not bolCierreAnual Then
            ' Usuarios_conectados has just run again right before the detach; it first resets the
            ' flag to True, so the earlier answer does not carry over.
            Exit Sub
        End If

        'Registra seguridad
        pbar1.PerformStep()
        strTipo = "P"
        strActividad = "Proceso automático: Cierre anual. Se creó el " & strNuevoAno & "."
        Registra_seguridad()

        'Separa base de datos
        pbar1.PerformStep()
        ' Detaches the current year's database through master so its files are released; a failure
        ' stops the close before any file is copied.
        Separar_BD()
        If Not bolCierreAnual Then
            Exit Sub
        End If

        'Copia la Base de Datos nueva
        pbar1.PerformStep()
        ' The files can only be copied after the detach above releases them. On success this
        ' switches modstrBDCba, modAno and modstrcnnBDCba to the new year, so every later step
        ' works on the copy. On failure the current year's database is attached again.
        Copiar_BaseDatos()
        If Not bolCierreAnual Then
            Adjuntar_BD()
            Exit Sub
        End If

        'Adjunta Base de datos nueva
        pbar1.PerformStep()
        ' Called again now that modstrBDCba names the new year, so strConecBD attaches the copied
        ' files and strCnnBD opens the new database.
        Asignar_conexion()
        Adjuntar_BD()
        ' If the new database cannot be attached, the previous year's is attached again and stays
        ' the current one.
        If Not bolCierreAnual Then
            strConecBD = strConecBDant
            Adjuntar_BD()
            modstrBDCba = strBDAnt
            modAno = Format(Val(strNuevoAno) - 1, "0000")
            modstrcnnBDCba = strCnnBDant
            Exit Sub
        End If

        'Actualiza vector de años
        pbar1.PerformStep()
        ' strVectorAnos holds one four-character year per system; for modSistema = 3 this writes
        ' characters 9 to 12.
        Mid(strVectorAnos, 4 * (modSistema - 1) + 1, 4) = strNuevoAno.ToString
        modAno = strNuevoAno
        modVectorAnos = strVectorAnos
        Grabar_VectorAnos()

        'Borra información de la Base de Datos nueva
        pbar1.PerformStep()
        ' modstrcnnBDCba now points at the new database, so every delete and reset in
        ' Borrar_InfoBD lands on the copy and the previous year keeps its data.
        Borrar_InfoBD()

        'Separa la Base de Datos nueva 
        pbar1.PerformStep()
        ' Despite the heading, nothing is detached: strConecBD is switched back to the previous
        ' year's attach statement and Adjuntar_BD attaches the old files again, so both years end
        ' up attached; the ...nva values keep the new database's strings.
        strConecBDnva = strConecBD
        strConecBD = strConecBDant
        strCnnBDnva = strCnnBD
        Adjuntar_BD()

        'Reduce base de datos 
        pbar1.PerformStep()
        ' Target percentage 0 asks the server to release the space freed by the deletes;
        ' Actualiza_Datos runs it on modstrcnnBDCba, which is the new database.
        strDatos = "DBCC SHRINKDATABASE (" & strBDNva & ", 0)"
        Actualiza_Datos()


        pbar1.PerformStep()
        Beep()

        lblFinProceso.Text = "Fin de proceso..."
        MessageBox.Show("Listo para trabajar con el año " & modAno & Chr(13) & "Se cerrará la aplicación...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Set to True at the end, so steps after the attach that report errors only through
        ' message boxes do not change the outcome the toolbar handler sees.
        bolCierreAnual = True

    End Sub

    ''' <summary>
    ''' Opens cnnBDCba on modstrcnnBDCba for this one statement and closes it again, so callers need
    ''' no open connection; an error is shown and swallowed, leaving bolCierreAnual untouched.
    ''' </summary>
    Private Sub Actualiza_Datos()
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs strDatos on cnnBDCba as it stands, so the caller must already have opened it;
    ''' Borrar_InfoBD sends several statements this way over one connection, and errors are shown
    ''' while the caller carries on.
    ''' </summary>
    Private Sub Actualiza_Datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the statement the caller put in strTabla through Actualiza_Datos; the DeleteCommand
    ''' assigned to dapTabla is not executed here.
    ''' </summary>
    Private Sub Inicializar_consecutivo()
        'Inicializar: DBCC CHECKIDENT(CbaSeguridad,RESEED,0)
        Try
            dapTabla.DeleteCommand = New SqlCommand(strTabla, cnnBDCba)
            strDatos = strTabla
            Actualiza_Datos()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapTabla.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Counts rows of master..sysprocesses whose database is modstrBDCba, one per server session,
    ''' over a separate master connection; with no rows bolCierreAnual stays True, with rows the
    ''' user decides, and a failed query clears it.
    ''' </summary>
    Private Sub Usuarios_conectados()

        'Muestra número de usuarios conectados
        'Tablas userlock y sysprocesses
        'Es mejor master..sysprocesses porque considera a cada usuario en cada estación

        Dim dapUsuario As New SqlDataAdapter
        Dim dasUsuario As New DataSet
        Dim cnnBD As New SqlConnection
        Dim StrCnn As String = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=master"
        Dim strDat As String
        Dim strUsr As String

        Try
            bolCierreAnual = True
            cnnBD.ConnectionString = StrCnn
            cnnBD.Open()

            'Filtra sólo de la BD de esa aplicación, activando el botón SalirSistema
            'Procesos extraídos de la master
            strDat = "select spid, loginame, hostname, cmd " _
                & "from master..sysprocesses " _
                & "where db_name(dbid)=@BD"

            'Llena dataset
            dapUsuario = New SqlDataAdapter(strDat, cnnBD)
            ' Appending an empty string turns a Nothing modstrBDCba into an empty name rather than
            ' a null parameter value.
            dapUsuario.SelectCommand.Parameters.AddWithValue("@BD", modstrBDCba & "")
            dasUsuario = New DataSet
            dapUsuario.Fill(dasUsuario, "tblUsuario")

            'Number of records
            strUsr = dasUsuario.Tables(0).Rows.Count.ToString()

            If CInt(strUsr) > 0 Then
                Respuesta = MessageBox.Show("No se debe hacer el cierre " & Chr(13) & "Hay " & strUsr & " usuarios conectados Confirmar cierre...", "Status", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                If Respuesta = MsgBoxResult.Yes Then
                    bolCierreAnual = True
                Else
                    bolCierreAnual = False
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try


        dapUsuario.Dispose()
        dasUsuario.Dispose()
        cnnBD.Close()
        cnnBD.Dispose()
    End Sub

    ''' <summary>
    ''' The result depends on which database is current when this runs: the attach names
    ''' &lt;name&gt;_Data.mdf and &lt;name&gt;_Log.ldf under strPath, and the detach passes 'true'
    ''' as the skip-checks argument of sp_detach_db.
    ''' </summary>
    Private Sub Asignar_conexion()

        strConecBD = "EXEC sp_attach_db '" & modstrBDCba & "', '" & strPath & "\" & modstrBDCba & "_Data.mdf', '" & strPath & "\" & modstrBDCba & "_Log.ldf'"
        strDesconecBD = "EXEC sp_detach_db '" & modstrBDCba & "', 'true'"
        strServer = modSvrSql
        ' With pooling off, Close ends the server session instead of leaving an idle pooled
        ' connection on the database.
        strCnnBD = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCba & ";POOLING=FALSE"
        strCnnBDm = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=master"

    End Sub

    ''' <summary>
    ''' A failed attach is reported and clears bolCierreAnual; a successful one leaves it as it was.
    ''' </summary>
    Private Sub Adjuntar_BD()

        ' Runs whatever attach statement strConecBD holds, which is how this routine attaches the
        ' new copy, the old database after a failure and the old database at the end; it connects
        ' to master because the target is not attached yet.
        cnnBD.ConnectionString = strCnnBDm
        Try
            cnnBD.Open()
            cmdDatos.Connection = cnnBD
            cmdDatos.CommandText = strConecBD
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al adjuntar la Base de Datos: " & Chr(13) & ex.Message.ToString, strSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try

        cmdDatos.Dispose()
        cnnBD.Close()
        cnnBD.Dispose()

    End Sub

    Private Sub Separar_BD()

        ' Unlike Adjuntar_BD, this sets bolCierreAnual on both outcomes, True after a successful
        ' detach.
        cnnBD.ConnectionString = strCnnBDm
        Try
            cnnBD.Open()
            cmdDatos.Connection = cnnBD
            cmdDatos.CommandText = strDesconecBD
            cmdDatos.ExecuteNonQuery()
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show("Error al separar la Base de Datos" & Chr(13) & ex.Message.ToString, strSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try

        cmdDatos.Dispose()
        cnnBD.Close()
        cnnBD.Dispose()

    End Sub

    ''' <summary>
    ''' Recomputes the same new name and path as Proceso_CierreAnual and checks again, with Dir,
    ''' that the data file is absent.
    ''' </summary>
    Private Sub Copiar_BaseDatos()

        'Copia del año anterior la BD nueva
        strBDAnt = modstrBDCba

        'Determina nombre de la Base de Datos nueva
        strNuevoAno = Format(Val(modAno) + 1, "0000")
        strBDNva = Mid(modstrBDCba, 1, 13) & strNuevoAno

        Select Case modCnx
            Case 0
                ChDir(modPathBD & "\Cba")
                strPathBDNueva = strPath & "\" & strBDNva & "_Data.MDF"
            Case 1
                ChDir("\\" & modNomSvrSql & "\c\SierraBD\Cba")
                strPathBDNueva = "\\" & modNomSvrSql & "\c\SierraBD\Cba\" & strBDNva & "_Data.MDF"
        End Select


        'Valida si existe la Base de datos nueva
        'Debido a que se anexan archivos al concluir la aplicación
        If Dir(strPathBDNueva) <> "" Then
            MessageBox.Show("El cierre ya fué realizado " & Chr(13) & "La Base de Datos " & strBDNva & ", ya existe", "Proceso no autorizado... ", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            bolCierreAnual = False
            Exit Sub
        End If

        'Copia las Bases de datos
        Try
            ' The names are relative, so the copies are made in the directory set by ChDir, where
            ' the detached files sit; the data file is copied before the log file.
            FileSystem.FileCopy(strBDAnt & "_Data.MDF", strBDNva & "_Data.MDF")
            FileSystem.FileCopy(strBDAnt & "_Log.LDF", strBDNva & "_Log.LDF")

            'Actualiza parámetros de base de datos nueva
            modstrBDCba = strBDNva
            modAno = strNuevoAno
            modstrcnnBDCba = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCba & ";POOLING=FALSE"
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolCierreAnual = False
        End Try

    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every row of SegAnos receives the same vector;
    ''' Actualiza_DatosSeg sets bolCierreAnual from the outcome.
    ''' </summary>
    Private Sub Grabar_VectorAnos()
        cnnBDSEG.ConnectionString = modstrCnnBDSEG
        cnnBDSEG.Open()
        Try
            strAnos = "UPDATE SegAnos " _
                & "SET SegAnos_VectorAnos = " & PreparaStr(strVectorAnos.ToString)
            dapAnos.UpdateCommand = New SqlCommand(strAnos, cnnBDSEG)
            strDatos = strAnos

            Actualiza_DatosSeg()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
            dapAnos.Dispose()
        End Try
    End Sub

    Private Sub Borrar_InfoBD()

        'Borra movimientos de pólizas
        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()

        ' Rows whose CbaLib_Tip is at most 2 are removed; rows with higher types carry over into
        ' the new year.
        strCba = "DELETE FROM CbaLib WHERE CbaLib_Tip <= " & PreparaStr(2)
        dapCba.DeleteCommand = New SqlCommand(strCba, cnnBDCba)
        strDatos = strCba
        Actualiza_Datos2()

        strCba = "TRUNCATE TABLE CbaBan "
        dapCba.DeleteCommand = New SqlCommand(strCba, cnnBDCba)
        strDatos = strCba
        Actualiza_Datos2()

        'Actualiza CbaRep
        strBan = "UPDATE CbaRep " _
            & "SET CbaRep_01 = " & PreparaStr(0) _
            & " ,CbaRep_02 = " & PreparaStr(0) _
            & " ,CbaRep_03 = " & PreparaStr(0) _
            & " ,CbaRep_04 = " & PreparaStr(0) _
            & " ,CbaRep_05 = " & PreparaStr(0) _
            & " ,CbaRep_06 = " & PreparaStr(0) _
            & " ,CbaRep_07 = " & PreparaStr(0) _
            & " ,CbaRep_08 = " & PreparaStr(0) _
            & " ,CbaRep_09 = " & PreparaStr(0) _
            & " ,CbaRep_10 = " & PreparaStr(0) _
            & " ,CbaRep_11 = " & PreparaStr(0) _
            & ", CbaRep_12 = " & PreparaStr(0)
        ' Every row of CbaRep gets all twelve monthly columns set to 0.
        strDatos = strBan
        Actualiza_Datos2()

        'Inicializa saldos a cero
        Leer_CtasBanco()

        'Inicializa saldos a cero
        cnnBDSal.ConnectionString = modstrcnnBDCba
        ' cnnBDSal stays open for the whole loop because Leer_SaldosDic reads on it without
        ' opening it; cnnBDCba is still open from the top of this routine for Actualiza_Datos2.
        cnnBDSal.Open()
        'Inicializa de las cuentas de banco 
        For intJ = 0 To davBan.Count - 1
            dr1 = dasBan.Tables("tabBan").Rows(intJ)

            'Prevent failures
            Try
                ' A NULL aBco cannot convert to String and falls back to ""; PreparaStr turns that
                ' into NULL, which matches no row, so that account's balances are left as copied.
                strCtaBco = dr1("aBco")
            Catch ex As Exception
                strCtaBco = ""
            End Try

            'Recupera saldos de la cuenta de banco de Diciembre
            Leer_SaldosDic()

            'Actualiza saldo inicial del mes de enero
            'Deja en cero los saldos del resto de los meses
            strBan = "UPDATE CbaBco SET CbaBco_SalIniLib = " & PreparaStr(decLib.ToString(InvariantCulture)) _
            & " ,CbaBco_SalIniBan = " & PreparaStr(decBan.ToString(InvariantCulture)) _
            & " ,CbaBco_Aud = " & PreparaStr(StrDup(12, "0")) _
            & " WHERE CbaBco_Bco = " & PreparaStr(strCtaBco)
            ' InvariantCulture keeps "." as the decimal point, so 1234.50 is sent as '1234.50'
            ' under any regional setting; a zero balance becomes '0', not NULL, and CbaBco_Aud is
            ' reset to twelve '0' characters.
            strDatos = strBan
            Actualiza_Datos2()

            strBan = "UPDATE CbaSal SET CbaSal_Lib = " & PreparaStr(decLib.ToString(InvariantCulture)) _
             & " ,CbaSal_Ban = " & PreparaStr(decBan.ToString(InvariantCulture)) _
             & " WHERE CbaSal_Bco = " & PreparaStr(strCtaBco.Trim) _
             & " AND CbaSal_Mes = " & PreparaStr("01")
            ' January's CbaSal row receives December's book and bank balances; the account code is
            ' trimmed here but not in the CbaBco update above.
            strDatos = strBan
            Actualiza_Datos2()

            strBan = "UPDATE CbaSal SET CbaSal_Lib = " & PreparaStr(0) _
                 & " ,CbaSal_Ban = " & PreparaStr(0) _
                 & ", CbaSal_Tc = " & PreparaStr(1) _
                 & " WHERE CbaSal_Bco = " & PreparaStr(strCtaBco.Trim) _
                 & " AND CbaSal_Mes > " & PreparaStr("01")

            ' Months compare as two-digit text, so '02' through '12' are all greater than '01' and
            ' are zeroed, with CbaSal_Tc set to 1.
            strDatos = strBan
            Actualiza_Datos2()

        Next

        'Inicializa periodo en parámetros
        strBan = "UPDATE CbaPrm " _
            & "SET CbaPrm_Per = " & PreparaStr("1") _
            & " WHERE CbaPrm_Cve = " & PreparaStr("0001")
        ' Sets the period back to 1 in the parameter row with key '0001'.
        strDatos = strBan
        Actualiza_Datos2()

        cnnBDSal.Close()
        cnnBDSal.Dispose()

        cnnBDCba.Close()
        cnnBDCba.Dispose()

        'Borra movimientos de la tabla de seguridad
        Try
            ' Actualiza_Datos opens its own connection from modstrcnnBDCba, so this runs even
            ' though cnnBDCba was closed above.
            strCba = "TRUNCATE TABLE CbaSeguridad "
            dapCba.DeleteCommand = New SqlCommand(strCba, cnnBDCba)
            strDatos = strCba
            Actualiza_Datos()

            'Inicializar: DBCC CHECKIDENT(CbaSeguridad,RESEED,0)
            strTabla = "DBCC CHECKIDENT(CbaSeguridad,RESEED,0)"
            ' Truncate, reseed and registration run in this order, so the close is recorded only
            ' after the log table is emptied and its counter reset.
            Inicializar_consecutivo()

            'Registra seguridad
            strTipo = "P"
            ' modAno already holds the new year here, so the text matches the entry written before
            ' the detach.
            strActividad = "Proceso automático: Cierre anual. Se creó el " & modAno & "."
            Registra_seguridad()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCba.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads December's CbaSal row for strCtaBco on cnnBDSal, which the caller must have opened;
    ''' columns 2 and 3 of SELECT * are taken by position, so the column order of CbaSal decides
    ''' what is read, and a NULL or non-decimal value becomes 0.
    ''' </summary>
    Private Sub Leer_SaldosDic()

        strSal = "SELECT * FROM CbaSal " _
            & "WHERE CbaSal_Bco = " & PreparaStr(strCtaBco.Trim) _
            & " AND CbaSal_Mes = " & PreparaStr("12")

        cmdSal = New SqlCommand(strSal, cnnBDSal)
        dapSal.SelectCommand = New SqlCommand(strSal, cnnBDSal)
        darSal = cmdSal.ExecuteReader()

        ' An account with no December row starts the new year at 0.
        decLib = 0
        decBan = 0
        If darSal.HasRows Then
            If darSal.Read Then

                'Prevent failures
                Try
                    decLib = darSal.GetDecimal(2)
                Catch ex As Exception
                    decLib = 0
                End Try
                Try
                    decBan = darSal.GetDecimal(3)
                Catch ex As Exception
                    decBan = 0
                End Try

            End If
        End If

        cmdSal.Dispose()
        dapSal.Dispose()
        darSal.Close()

    End Sub

    ''' <summary>
    ''' Runs strDatos on cnnBDSEG, which Grabar_VectorAnos has already opened, and sets
    ''' bolCierreAnual to the outcome.
    ''' </summary>
    Private Sub Actualiza_DatosSeg()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDSEG)
            cmdDatos.ExecuteNonQuery()
            bolCierreAnual = True
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            bolCierreAnual = False
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Example: " a'b " returns 'a''b' with the apostrophe doubled and the spaces trimmed; "" or
    ''' all spaces returns the bare word NULL, while numbers such as 0 arrive as text and become
    ''' '0'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        'Asegura el formato requerido en SQL.

        'Si viene vacio
        If strValor.Trim = "" Then
            Return "NULL"
        End If

        'Cuando determinado valor de caracteres contiene apostrofes
        'Da error en SQL, se requiere duplicar el apóstrofe
        strValor = Replace(strValor, "'", "''")

        Return "'" & strValor.Trim & "'"
    End Function

    ''' <summary>
    ''' Sets the module-wide logo file paths under modPathImag; Load calls this before
    ''' claExhibeLogo.clase_ExhibeLogo.
    ''' </summary>
    Private Sub Carga_ParametrosImagenes()
        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"

    End Sub

    ''' <summary>
    ''' Runs from 0 to intMax in steps of 1, so each PerformStep advances one stage.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        pbar1.Visible = True
        pbar1.Minimum = 0
        pbar1.Maximum = intMax
        pbar1.Value = 0
        pbar1.Step = 1
    End Sub

    ''' <summary>
    ''' Loads vwBco into table tabBan of a fresh dasBan and points davBan at its default view;
    ''' errors are shown and not rethrown, so Borrar_InfoBD goes on with whatever davBan holds.
    ''' </summary>
    Private Sub Leer_CtasBanco()

        'Cargar DataView de Bancos
        Try
            'Carga los Bancos de la Empresa
            cnnBDBan.ConnectionString = modstrcnnBDCba
            cnnBDBan.Open()
            strBan = "SELECT * FROM vwBco "
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDBan)
            dasBan = New DataSet
            dapBan.Fill(dasBan, "tabBan")
            datBan = dasBan.Tables("tabBan")

            If Not dasBan Is Nothing Then
                davBan = New DataView
                davBan = dasBan.Tables("tabBan").DefaultView
            End If

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapBan.Dispose()
            dasBan.Dispose()
            cnnBDBan.Close()
            cnnBDBan.Dispose()
        End Try
    End Sub

End Class
