' Captures a bank account's movements for the operating month, imports them from a bank statement
' CSV, and keeps the month's balances in CbaSal. Entering a bank key runs Leer_CtaBco to read the
' account, then Validar_MesConciliado to check the monthly reconciliation flags, then Exhibe_Cdx
' to load the month's rows from vwBan into dasCdx and davCdx, which the grid, the totals and the
' report all share. Manual entries change only davCdx in memory through Registra_EnGrid. They
' reach table CbaBan when Proceso_Grabar runs the adapter update, which then writes the balances
' and resets the form. The import path first deletes the month's previously imported rows, then
' reads the file line by line in the format chosen by intBan, inserts each movement directly, and
' finally writes the statement's opening and closing balances. The connection, command and reader
' fields are reused by many methods; every method except Actualiza_datos2 opens and closes its own
' connection.
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization.CultureInfo
Public Class frmCba_AltMovBan
    Inherits System.Windows.Forms.Form

    Private claExhibeLogo As New AlviRel.claseExhibeLogo
    Private cnnBDCbaCdx As New SqlConnection()
    Private cnnBDCbaSal As New SqlConnection()
    Private cnnBDCnt As New SqlConnection()
    Private frmConCatBan As New AlviRel.frmCba_ConsultarBancos
    Private frmImp As New AlviRel.frmCba_ImpReportes
    ''' <summary>
    ''' Shared by the import path. Actualiza_datos opens and closes it for each statement it runs,
    ''' while Proceso_TransfMovimientos keeps it open across all the Actualiza_datos2 inserts.
    ''' </summary>
    Private cnnBDCba As New SqlConnection() ' Conexión
    Private dapCba As New SqlDataAdapter()
    Private darCba As SqlDataReader
    Private cmdCba As New SqlCommand
    ''' <summary>
    ''' View over tblCdx that grdCdx binds to. Carga_FormatoCdx and Exhibe_Cdx replace it, and every
    ''' grid row index in this form is an index into this view, which is sorted by date and
    ''' reference after Exhibe_Cdx.
    ''' </summary>
    Private davCdx As New DataView
    Private dapCdx As New SqlDataAdapter
    ''' <summary>
    ''' Holds tblCdx. Proceso_Grabar sends this DataSet's added, modified and deleted rows to
    ''' CbaBan, so edits made through davCdx are saved only while davCdx is a view over this same
    ''' DataSet.
    ''' </summary>
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String ' Cadena de Comandos o Consultas

    Private cmdCdx As New SqlCommand
    Private darCdx As SqlDataReader

    Private dapCnt As New SqlDataAdapter
    Private cmdCnt As New SqlCommand
    Private darCnt As SqlDataReader
    Private dasCnt As New DataSet
    Private datCnt As New DataTable
    Private davCnt As New DataView
    Private strCnt As String ' Cadena de Comandos o Consultas

    Private dapBan As New SqlDataAdapter
    Private cmdBan As New SqlCommand
    Private darBan As SqlDataReader
    Private dasBan As New DataSet
    Private datBan As New DataTable
    Private davBan As New DataView
    Private strBan As String ' Cadena de Comandos o Consultas

    Private dapSal As New SqlDataAdapter
    Private cmdSal As New SqlCommand
    Private darSal As SqlDataReader
    Private dasSal As New DataSet
    Private strSal As String ' Cadena de Comandos o Cadenta de Consultas

    Private strPrm As String ' Cadena de Comandos o Consultas

    Private cmdDatos As New SqlCommand()
    Private darDatos As SqlDataReader
    Private strDatos As String
    Private Respuesta As Object
    Private ctrlVecMes(12) As CheckBox
    ''' <summary>
    ''' Carga_FormatoCdx overwrites this with "99" before using it.
    ''' </summary>
    Private strClave As String = "0001"
    Private bolExisteRegistro As Boolean
    Private bolExisteBan As Boolean
    ''' <summary>
    ''' True means the next Registra_EnGrid appends a new row. grdCdx_Click sets it to False so that
    ''' the next register edits the clicked row, and most other paths reset it to True.
    ''' </summary>
    Private bolNuevoCdx As Boolean
    Private bolGrabar As Boolean
    ''' <summary>
    ''' True only while Proceso_TransfMovimientos runs. It tells Actualizar_Saldos to keep the
    ''' balances parsed from the file instead of reading them back from the labels.
    ''' </summary>
    Private bolTrfEcb As Boolean
    ''' <summary>
    ''' Set by the import readers, and by the import's Catch, when a line's month differs from
    ''' modMesOpe or a line cannot be processed. Proceso_TransfMovimientos then stops before writing
    ''' any balances.
    ''' </summary>
    Private bolPeriodoErr As Boolean
    Private intI As Integer
    ''' <summary>
    ''' Line count of the statement file from Calcular_registros, used as the progress bar maximum.
    ''' Transf_Bancomer later reuses it as its own line counter.
    ''' </summary>
    Private intK As Integer
    Private intMes As Integer
    Private strNum As String
    Private strMes As String
    Private strMon As String
    Private strFechaG As String
    Private decSalIniLib As Decimal
    Private decSalIniBan As Decimal
    Private decSalBan As Decimal
    Private bolErrorNum As Boolean
    Private bolFin As Boolean
    Private imgLogo As System.Drawing.Image
    Private strPF As String
    Private intCRI, intMax, intJ, intPri, intPos As Integer
    ''' <summary>
    ''' Import format read from column 10 of the bank row; 0 and 1 each have a reader in
    ''' Proceso_TransfMovimientos.
    ''' </summary>
    Private intBan, intT As Integer
    Private datFec As DateTime
    Private dr1, dr2 As DataRow
    Private strPol, strCta, strNom, strRef, strDes, strErp, strCtaContab, strArch As String
    Private decDep, decChe, decTotDep, decTotChe, decTotDif As Decimal
    ''' <summary>
    ''' decSalIni is the month's opening balance and decSalFin is the closing balance that
    ''' Exhibe_Totales computes from it; both are passed to the report.
    ''' </summary>
    Private decSalIni, decSalFin As Decimal
    ''' <summary>
    ''' Opening and closing balances taken from the statement file during an import, or from the
    ''' balance labels on a manual save; Actualizar_Saldos writes both to CbaSal.
    ''' </summary>
    Private decSalIniEcb, decSalFinEcb As Decimal
    Private decSalIniAnt, decSalAct As Decimal
    ''' <summary>
    ''' Appended to the drive of the current directory, or to a server share, by
    ''' Validar_CarpetaTrfBan to form the import folder.
    ''' </summary>
    Private strPathBan As String = "\TrfBan"
    Private strDirUti As String = "\Utilerias Nimbo\Utilerias de Base de Datos SQL"
    Private strFue, strPath, strLinea, strRep, strTot, strTipNom, strFec, strTip As String
    Private strMesOpe As String
    ''' <summary>
    ''' Field separator for statement lines. It is applied only after EliminarCaracteres has removed
    ''' the commas inside quoted fields.
    ''' </summary>
    Private strDelim As String = ","
    Private strLin1, strLin2, strLin3, strDiaX, strMesX, strAnoX, strBco, strTrf As String
    Private strComent As String
    Private intNumAud, intUlt As Integer
    ''' <summary>
    ''' Twelve '0' or '1' characters from column 11 of the bank row, one per month with position 1
    ''' for the first month. Validar_MesConciliado treats a '1' as a reconciled month.
    ''' </summary>
    Private strVecAud As String
    ''' <summary>
    ''' Set by Validar_MesConciliado when the operating month may not receive movements;
    ''' txtBco_TextChanged stops loading the bank when it is True.
    ''' </summary>
    Private bolMesConc As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmCba_AltMovBan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A 64-bit process reports AMD64 and gets the x86 Program Files folder; any other value
        ' falls back to the programfiles variable. Logo paths are built from this folder.
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If

        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        ' Fills cmbBan with the logo file names before any bank is read, because Leer_CtaBco looks
        ' up the bank's logo name in that list.
        Proceso_CargarLogos()

        ' Proceso de Inicialización de Campos de Texto o Numéricos
        Inicializar_CamposTxt()

        Inicializar_Registro()

        ' Carga_FormatoCdx builds its query from strBco, so strBco needs a value before the first
        ' load.
        strBco = "000"

        ' Loads an empty tblCdx shaped like vwBan, so the grid has its columns before a bank is
        ' chosen.
        Carga_FormatoCdx()

        ActivarInactivar_Registro(False)

        btnBorrar.Visible = False
        btnGrabar.Visible = False
        lblNomMes.Text = modNomMes

        ' Limits the date picker to the operating month up to day modDia, which also bounds the
        ' dates that manual entries can carry.
        Rango_Fecha()
        Validar_CarpetaTrfBan()

        txtBco.Enabled = True
        txtBco.Text = ""
        ' Hides the toolbar button whose index 10 is the delete-movements case in
        ' tbaPrincipal_ButtonClick.
        tbaPrincipal.Buttons(10).Visible = False
        bolTrfEcb = False
        ' Assigning a full-length key raises txtBco_TextChanged, which loads the preset bank at
        ' once; otherwise the user types the key.
        If modBan = "1" Then
            txtBco.Text = modBco
        Else
            txtBco.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Acts on the clicked button's position in tbaPrincipal.Buttons: 2 cancels, 4 saves, 6 prints,
    ''' 8 imports the statement file and 10 deletes the imported movements. Any other index does
    ''' nothing.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Presionó Botón Cancelar o Nuevo Registro
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ' Se procedió a cancelar Captura de Registros solamente
                Proceso_cancelar()
            ' Proceso_cancelar runs once the save went through.
            Case 4
                ' Presionó Botón de Grabar
                Try
                    strTipo = "M"
                    ' The activity text is built before Proceso_Grabar, because that method ends
                    ' with Proceso_cancelar, which clears txtBco, lblNomBco and lblCtaBco.
                    strActividad = "Modificación: Bancos. " & lblNomMes.Text.Trim & _
                                   ". Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & _
                                   " " & lblCtaBco.Text.Trim
                    Proceso_Grabar()
                    Registra_seguridad()

                Catch ex As Exception

                End Try
                ' bolGrabar is True only when the adapter update succeeded, so a failed save
                ' leaves the captured rows on screen.
                If bolGrabar Then Proceso_cancelar()

            Case 6
                ' Presionó Botón de Imprimir
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' The report choice, the balances, the header text and davCdx reach frmImp
                    ' only through these module fields, so they are all set before ShowDialog.
                    If chkRep.Checked = True Then
                        modRep = 11
                    Else
                        modRep = 5
                    End If
                    moddecSalIni = decSalIni
                    moddecSalFin = decSalFin

                    modEncabezado = txtBco.Text.Trim & " " & lblNomBco.Text.Trim & ",  Cta:" & lblCtaBco.Text.Trim


                    modDataView = davCdx
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Bancos. " & lblNomMes.Text.Trim & _
                                   ". Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & _
                                   " " & lblCtaBco.Text.Trim
                    Registra_seguridad()

                Catch ex As Exception

                End Try
                Cursor.Current = Cursors.Default

            Case 8
                ' Presionó Botón de Transferir Movimientos
                strArch = strPath & "\" & txtArch.Text.Trim & ".csv"
                If Not File.Exists(strArch) Then
                    Beep()
                    ErrorProv.SetError(Me.txtArch, "El archivo " & strArch & " no existe.")
                    Me.txtArch.Focus()
                    Exit Sub
                End If
                Try
                    ' Respuesta is an Object compared with MsgBoxResult.Yes; DialogResult.Yes and
                    ' MsgBoxResult.Yes both have the value 6, so the comparison matches the Yes
                    ' button.
                    Respuesta = MessageBox.Show("Desea transferir movimientos del Estado de Cuenta del Banco," & _
                                          Chr(13) & "del mes de " & modNomMes.Trim & " ?" & _
                                          Chr(13) & Chr(13) & "Este proceso grabará en bancos los movimientos de: " _
                                          & Chr(13) & "   Archivo del Banco " & strArch.Trim _
                                          & Chr(13) & "   Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim _
                                          & Chr(13) & "   Cuenta Bancaria " & lblCtaBco.Text.Trim _
                                          & Chr(13) & Chr(13) & _
                                          "NOTA:  También borrará la Identificación de Depósitos de este mes.", _
                                          "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                                          MessageBoxDefaultButton.Button2)
                Catch ex As Exception
                    MessageBox.Show("Debe seleccionar una cuenta bancaria", "No autorizado...", _
                                   MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If Respuesta = MsgBoxResult.Yes Then
                    If Len(txtArch.Text) = 0 Then
                        Beep()
                        ErrorProv.SetError(Me.txtArch, "Debe indicar un nombre de archivo")
                        txtArch.Focus()
                    Else
                        Cursor.Current = Cursors.WaitCursor
                        ' The flag is raised only around the import so that Actualizar_Saldos uses
                        ' the balances read from the file.
                        bolTrfEcb = True
                        Proceso_TransfMovimientos()
                        bolTrfEcb = False
                        ' Save is disabled because the import inserted its rows directly into
                        ' CbaBan and Exhibe_Cdx has already reloaded the grid from the database.
                        tbaPrincipal.Buttons(4).Enabled = False
                        Cursor.Current = Cursors.Default
                        PBar1.Visible = False
                        Cursor.Current = Cursors.Default
                    End If
                End If
            Case 10
                ' Presionó Botón de Borrar Movimientos
                Try
                    Respuesta = MessageBox.Show("Desea Borrar el estado de cuenta ?" & _
                                          Chr(13) & Chr(13) & "Este proceso borra los movimientos del estado de cuenta" & _
                                          Chr(13) & "del mes de " & modNomMes & _
                                          Chr(13) & "   Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim _
                                          & "   Cuenta " & lblCtaBco.Text.Trim _
                                          & Chr(13) & Chr(13) & _
                                          "NOTA:  También borrará la Identificación de Depósitos de este mes.", _
                                          "Confirmar!!!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                                          MessageBoxDefaultButton.Button2)
                Catch ex As Exception
                End Try
                If Respuesta = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    ' Borrar_MovBan removes only rows with CbaBan_Trf '1' for this bank and month,
                    ' so manually captured movements remain.
                    Borrar_MovBan()
                    MessageBox.Show("Fueron borrados los movimientos del estado de cuenta del mes " & modNomMes, "Fin de proceso...", MessageBoxButtons.OK)
                    Cursor.Current = Cursors.Default
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The lookup runs only when the text length reaches MaxLength, so partial typing does nothing;
    ''' txtBco_KeyDown pads short keys to full length.
    ''' </summary>
    Private Sub txtBco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        If Len(txtBco.Text) = txtBco.MaxLength Then
            strBco = Me.txtBco.Text.Trim
            Leer_CtaBco()
            If bolExisteBan = True Then
                intUlt = 0
                intI = 1
                ' Scans from position 12 down to find the last month flagged '1'. For
                ' "111000000000" the first hit is position 3 at intI = 10, giving intUlt = 3; an
                ' all-zero string leaves intUlt at 0.
                Do
                    If Mid(strVecAud, 12 - intI + 1, 1) = "1" Then
                        intUlt = 12 - intI + 1
                        Exit Do
                    End If
                    intI = intI + 1
                Loop Until intI > 12
                ' When the month is blocked, the method returns here with txtBco still enabled and
                ' the bank labels filled, so the user can pick another bank.
                Validar_MesConciliado()
                If bolMesConc = True Then
                    Exit Sub
                End If
                ' Bco Conciliado
                bolNuevoCdx = True
                tbaPrincipal.Buttons(8).Enabled = True
                txtArch.Enabled = True
                txtRef.Enabled = False
                ErrorProv.SetError(txtArch, "")
                ErrorProv.SetError(txtBco, "")
                ErrorProv.SetError(txtArch, "")
                ' Default import file name: bank key, month, then modAno. For bank 002 and month
                ' 03 it starts with "00203".
                strArch = txtBco.Text.Trim & modMesOpe & modAno
                txtArch.Text = strArch
                ' Loads the month's rows and totals before the entry fields are reset and enabled.
                Exhibe_Cdx()

                txtBco.Enabled = False
                Inicializar_Registro()
                ActivarInactivar_Registro(True)
                tbaPrincipal.Buttons(4).Enabled = False
                ' When modSta is 1, the grid, the file name, save and import are all disabled,
                ' leaving the loaded month for viewing and printing only.
                If modSta = 1 Then
                    grdReg.Enabled = False
                    txtArch.Enabled = False
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(8).Enabled = False
                End If

                txtRef.Focus()
            Else
                Beep()
                ErrorProv.SetError(Me.txtBco, "No existe el banco")
                Me.txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            If Len(txtBco.Text) <> 0 Then
                ' Left-pads with zeros to three characters, so "7" becomes "007". The assignment
                ' raises TextChanged, which runs the lookup once the length equals MaxLength.
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") & txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Comprobar que los caracteres sean validos

        If (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(9)) Or (e.KeyChar = Chr(27)) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            dtpFec.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        If (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(9)) Or (e.KeyChar = Chr(27)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub dtpFec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFec.ValueChanged
        ' Fires on every change of value, including the values set by Inicializar_Registro and
        ' grdCdx_Click, so focus moves to txtDep each time.
        txtDep.Focus()
    End Sub

    Private Sub dtpFec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            txtDep.Focus()
        End If
    End Sub

    Private Sub dtpFec_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFec.KeyUp
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Escape) Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtDep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDep.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            ' With a nonzero deposit, the check is forced to 0.00 and focus skips to the
            ' description, so each movement carries only one amount.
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
        ' Comprobar que los caracteres sean validos

        If (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(9)) Or (e.KeyChar = Chr(27)) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtDep_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDep.KeyUp
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Escape) Then
            txtChe.Focus()
        End If
    End Sub

    Private Sub txtDep_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDep.GotFocus
        ' Val stops at the first character that is not numeric, so "1,500.00" gives 1, which is
        ' still nonzero, while "0.00" gives 0; a nonzero check sends focus away from the deposit
        ' box.
        If Val(txtChe.Text) <> 0 Then
            txtChe.Focus()
        End If
    End Sub

    Private Sub txtChe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            Asigna_DepChe()
            ' Both amounts zero is rejected here. A deposit alone sets the check to 0.00, and a
            ' check alone clears the deposit.
            If decChe = 0 Then
                If decDep = 0 Then
                    Beep()
                    ErrorProv.SetError(Me.txtChe, "Debe indicar un valor diferente de cero, en Cheque o Depósito")
                    Me.txtChe.Focus()
                Else

                    txtChe.Text = "0"
                    txtChe.Text = Format(decChe, "#,##0.00")
                    ErrorProv.SetError(Me.txtChe, "")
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
        ' Comprobar que los caracteres sean validos

        If (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(9)) Or (e.KeyChar = Chr(27)) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtChe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChe.GotFocus
        If Val(txtDep.Text) <> 0 Then
            txtDep.Focus()
        End If
    End Sub

    Private Sub txtChe_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChe.KeyUp
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Escape) Then
            txtDep.Focus()
        End If
    End Sub

    ''' <summary>
    ''' decDep and decChe are parsed here by Asigna_DepChe from the current text of the amount
    ''' boxes. A reference is required only for a check greater than zero.
    ''' </summary>
    Private Sub txtDes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Down) Then
            ErrorProv.SetError(Me.txtDep, "")
            ErrorProv.SetError(Me.txtChe, "")
            ErrorProv.SetError(Me.txtRef, "")
            Asigna_DepChe()

            If decDep = 0 And decChe = 0 Then
                Beep()
                ErrorProv.SetError(Me.txtDep, "El depósito o cheque, debe tener un valor mayor de cero")
                Me.txtDep.Focus()

            Else
                ' Only checks need a reference; a deposit registers without one.
                If decChe > 0 Then
                    If txtRef.Text = "" Then
                        Beep()
                        ErrorProv.SetError(Me.txtRef, "Debe indicar una referencia en cheques")
                        txtRef.Focus()
                    Else
                        Proceso_Registrar()
                    End If
                Else
                    Proceso_Registrar()
                End If
            End If
        End If
    End Sub

    Private Sub txtDes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDes.KeyPress
        ' Comprobar que los caracteres sean validos
        If (e.KeyChar = Chr(13)) Or (e.KeyChar = Chr(9)) Or (e.KeyChar = Chr(27)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDes.KeyUp
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Escape) Then
            txtChe.Focus()
        End If
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' Abre la forma de Consulta de cuentas bancarias
        frmConCatBan.ShowDialog()
        ' An empty modClaveBan leaves the box for typing. Otherwise, assigning the key raises
        ' txtBco_TextChanged and loads that bank.
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub

    ''' <summary>
    ''' CDec parses with the current culture, so "1,250.00" becomes 1250.00 where the comma is the
    ''' group separator. Empty or malformed text becomes 0 rather than raising an error.
    ''' </summary>
    Private Sub Asigna_DepChe()
        Try
            decDep = CDec(txtDep.Text)
        Catch errCnv As Exception
            decDep = 0
        End Try
        Try
            decChe = CDec(txtChe.Text)
        Catch errCnv As Exception
            decChe = 0
        End Try

    End Sub

    ''' <summary>
    ''' Reads the bank row by column position: 1 name, 3 account, 4 accounting account, 5 currency
    ''' flag, 7 logo file, 8 and 9 initial balances, 10 import format, 11 monthly flags. Each column
    ''' that cannot be read as the expected type falls back to a default. bolExisteBan becomes True
    ''' only when a row was read.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            ' PreparaStr quotes the key; an empty key gives "= NULL", which matches no row and
            ' leaves bolExisteBan False.
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = " & PreparaStr(strBco.Trim)


            cmdBan = New SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCba)
            darBan = cmdBan.ExecuteReader()
            If darBan.HasRows Then
                If darBan.Read Then
                    Try
                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch errcnv As Exception
                        lblNomBco.Text = ""
                    End Try
                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch errcnv As Exception
                        lblCtaBco.Text = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch errcnv As Exception
                        strCtaContab = "0"
                    End Try
                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch errcnv As Exception
                        strMon = "0"
                    End Try
                    ' "0" labels a peso account in blue and "1" a dollar account in green; any
                    ' other value leaves the label as it was.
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
                        ' The previous logo is released first, since an image from FromFile keeps
                        ' its file open until disposed.
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                        End If
                        strBan = darBan.GetString(7).Trim
                        ' A logo name missing from cmbBan gives index -1 and a Nothing
                        ' SelectedItem. The path then ends at the folder, FromFile throws, and
                        ' imgLogo becomes Nothing.
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = System.Drawing.Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch errcnv As Exception
                        imgLogo = Nothing
                    End Try
                    Try
                        decSalIniLib = darBan.GetDecimal(8)

                    Catch errcnv As Exception
                        decSalIniLib = 0
                    End Try
                    Try
                        decSalIniBan = darBan.GetDecimal(9)

                    Catch errcnv As Exception
                        decSalIniBan = 0
                    End Try
                    ' For the first month the opening balance is the bank's initial balance from
                    ' column 9. Later months take it from the previous month's CbaSal row.
                    If modMesOpe = "01" Then
                        decSalIni = decSalIniBan
                    Else
                        Leer_SaldoInicial()
                    End If
                    lblSalIni.Text = Format(decSalIni, "#,##0.00")

                    Try
                        intBan = CInt(darBan.GetString(10).Trim)
                    Catch errcnv As Exception
                        intBan = 0
                    End Try
                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch errcnv As Exception
                        strVecAud = StrDup(12, "0")
                    End Try
                    ' A blank value becomes twelve '0' characters. In a shorter non-blank value,
                    ' the missing positions read as not flagged, because Mid returns an empty
                    ' string past the end.
                    If Len(strVecAud) = 0 Then
                        strVecAud = StrDup(12, "0")
                    End If
                    bolExisteBan = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' The reader is closed before the connection. The Finally runs whether or not a row
            ' was found.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the opening balance from column 3 of the previous month's CbaSal row for this bank;
    ''' with no row it stays 0. Only called for months after 01, so month "00" is never queried.
    ''' </summary>
    Private Sub Leer_SaldoInicial()
        ' modMesOpe - 1 converts the text to a number, so "07" gives "6", which the next line pads
        ' to "06".
        strMesOpe = CStr(Val(modMesOpe - 1))
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
        Try
            decSalIni = 0
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()
            strSal = "SELECT * FROM CbaSal WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)
            cmdSal = New SqlCommand(strSal, cnnBDCbaSal)
            dapSal.SelectCommand = New SqlCommand(strSal, cnnBDCbaSal)
            darSal = cmdSal.ExecuteReader()
            If darSal.HasRows Then
                If darSal.Read Then
                    Try
                        decSalIni = darSal.GetDecimal(3)

                    Catch errcnv As Exception
                        decSalIni = 0
                    End Try

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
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
    ''' Empties the bank labels and totals and disables entry, import and save. Called at load and
    ''' by Proceso_cancelar.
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
        txtArch.Text = ""
        txtRef.Enabled = False
        txtArch.Enabled = False
        tbaPrincipal.Buttons(8).Enabled = False
        ActivarInactivar_Registro(False)
        ActivarInactivar_Grabar(False)
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Runs strDatos on a connection it opens and closes itself. Errors are shown and not rethrown,
    ''' so callers carry on after a failed statement.
    ''' </summary>
    Private Sub Actualiza_datos()

        'IMPORTAR LOS REGISTROS DEL TXT, DEL ESTADO DE CUENTA
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs strDatos on cnnBDCba without opening it. Its only caller is Grabar_MovBan, which runs
    ''' inside Proceso_TransfMovimientos after that method has opened the connection.
    ''' </summary>
    Private Sub Actualiza_datos2()

        'IMPORTAR LOS REGISTROS DEL TXT, DEL ESTADO DE CUENTA
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Builds an SQL literal: blank text becomes NULL, and otherwise apostrophes are doubled and
    ''' the value is quoted, so D'A becomes 'D''A'. Numbers and dates go through it too and arrive
    ''' as quoted text.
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
    ''' Dir with a pattern returns the first .jpg in the logo folder, and each Dir() without
    ''' arguments returns the next; an empty string ends the list. Errors leave the list as filled
    ''' so far.
    ''' </summary>
    Private Sub Proceso_CargarLogos()
        Try
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"
            strBan = Dir(strBan)
            If Len(strBan) <> 0 Then
                cmbBan.Items.Add(strBan)
                Do
                    strBan = Dir()
                    If strBan = "" Then Exit Do
                    cmbBan.Items.Add(strBan)

                Loop Until strBan = ""
            End If

            cmbBan.Text = ""
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Removes the current grid row from davCdx only; the database row is deleted when
    ''' Proceso_Grabar runs the adapter's delete command.
    ''' </summary>
    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        If grdCdx.CurrentRowIndex <> -1 Then
            Dim intRen As Integer = grdCdx.CurrentRowIndex
            ' Mono's DataGrid keeps a deleted last row as its current row and fails on the next
            ' move, so the current row steps back first.
            If intRen > 0 AndAlso intRen = davCdx.Count - 1 Then grdCdx.CurrentRowIndex = intRen - 1
            ' A row added since the last load disappears at once; a loaded row is marked Deleted
            ' and leaves the view, but it stays in tblCdx for the update.
            davCdx.Delete(intRen)
            Finalizar_ProcesoRegistrar()
            Exhibe_Totales()
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
            ' Save is enabled so the deletion can be written.
            tbaPrincipal.Buttons(4).Enabled = True
        End If
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Applies the entry fields to the row chosen by grdCdx_Click, which had set bolNuevoCdx to
    ''' False, and then selects the last row.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        If davCdx.Count > 0 Then
            grdCdx.UnSelect(grdCdx.CurrentRowIndex)
        End If
        Proceso_Registrar()
        bolNuevoCdx = True
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the entry fields for editing, unless modSta is 1 or no row is
    ''' current.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        intCRI = grdCdx.CurrentRowIndex

        If grdCdx.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        grdCdx.CurrentRowIndex = intCRI
        grdCdx.Select(grdCdx.CurrentRowIndex)
        If modSta = 1 Then
            Exit Sub
        End If
        If davCdx.Count > 0 Then
            ' Imported rows (aTrf "1") keep their date and amounts from the statement; only the
            ' reference and description stay editable, and the delete button is hidden below.
            strTrf = davCdx(grdCdx.CurrentRowIndex)("aTrf").ToString.Trim
            If strTrf = "1" Then
                txtRef.Enabled = True
                dtpFec.Enabled = False
                txtDep.Enabled = False
                txtChe.Enabled = False
                txtDes.Enabled = True
            Else
                txtRef.Enabled = True
                dtpFec.Enabled = True
                txtDep.Enabled = True
                txtChe.Enabled = True
                txtDes.Enabled = True

            End If
            ' The picker accepts only the operating month, so a value out of range throws. The
            ' fallback rebuilds the date in year modAno with the row's month and day.
            Try
                dtpFec.Value = CDate(davCdx(grdCdx.CurrentRowIndex)("aFec"))
            Catch errcnv As Exception
                datFec = CDate(davCdx(grdCdx.CurrentRowIndex)("aFec"))
                dtpFec.Value = DateSerial(CInt(modAno), datFec.Month, datFec.Day)
            End Try
            Try

                datFec = CDate(davCdx(grdCdx.CurrentRowIndex)("aFec"))
            Catch errcnv As Exception
                datFec = CDate(davCdx(grdCdx.CurrentRowIndex)("aFec"))
                dtpFec.Value = DateSerial(CInt(modAno), datFec.Month, datFec.Day)
            End Try

            strDes = davCdx(grdCdx.CurrentRowIndex)("aDes").ToString.Trim
            strRef = davCdx(grdCdx.CurrentRowIndex)("aRef").ToString.Trim
            decDep = CDec(davCdx(grdCdx.CurrentRowIndex)("aDep"))
            decChe = CDec(davCdx(grdCdx.CurrentRowIndex)("aChe"))
            strErp = davCdx(grdCdx.CurrentRowIndex)("aErp").ToString.Trim

            txtRef.Text = strRef.Trim
            txtDep.Text = Format(decDep, "#,##0.00")
            txtChe.Text = Format(decChe, "#,##0.00")
            txtDes.Text = strDes.Trim
            ActivarInactivar_BotonesRegistro(True)
            If strTrf = "1" Then
                btnBorrar.Visible = False
            End If
            tbaPrincipal.Buttons(6).Enabled = True
            tbaPrincipal.Buttons(8).Enabled = False
            ' False makes the next Registra_EnGrid overwrite this row instead of adding one.
            bolNuevoCdx = False
        Else
            tbaPrincipal.Buttons(6).Enabled = False
            tbaPrincipal.Buttons(8).Enabled = True
            bolNuevoCdx = True
        End If
        txtRef.Focus()
    End Sub

    Private Sub ActivarInactivar_Grabar(ByVal bolValor As Boolean)
        tbaPrincipal.Buttons(4).Enabled = bolValor
        tbaPrincipal.Buttons(6).Enabled = bolValor

    End Sub

    ''' <summary>
    ''' Adds or updates the grid row, then resets the entry fields. Nothing reaches the database
    ''' until Proceso_Grabar.
    ''' </summary>
    Private Sub Proceso_Registrar()

        ' Registro en memoria sobre la tabla del DataGrid
        Registra_EnGrid()

        Finalizar_ProcesoRegistrar()
        tbaPrincipal.Buttons(4).Enabled = True
        bolNuevoCdx = True
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Re-enables date and amounts, which grdCdx_Click disables for imported rows, and enables save
    ''' and print only when rows remain.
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
        dtpFec.Enabled = True
        txtDep.Enabled = True
        txtChe.Enabled = True
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Defaults to today when the current month number, padded so 3 becomes "03", equals modMesOpe
    ''' in year modAno; otherwise it defaults to day modDia of the operating month.
    ''' </summary>
    Private Sub Inicializar_Registro()
        txtRef.Text = ""
        If StrDup(2 - Len(Today.Month.ToString), "0") & Today.Month.ToString = modMesOpe AndAlso Today.Year = CInt(modAno) Then
            dtpFec.Value = Today.Date
        Else
            dtpFec.Value = DateSerial(CInt(modAno), CInt(modMesOpe), CInt(modDia))
        End If
        txtDep.Text = ""
        txtChe.Text = ""
        txtDes.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the entry fields into davCdx. It adds a row when bolNuevoCdx is True and otherwise
    ''' edits the current grid row. Afterwards it recomputes totals and selects a row.
    ''' </summary>
    Private Sub Registra_EnGrid()

        strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")
        strRef = txtRef.Text.Trim

        strDes = txtDes.Text.Trim

        Try
            decDep = CDec(txtDep.Text)
        Catch errcnv As Exception
            decDep = 0
        End Try
        Try
            decChe = CDec(txtChe.Text)
        Catch errcnv As Exception
            decChe = 0
        End Try
        ' New manual rows are marked as captured here (aErp "CBA", aTrf "0"). Borrar_MovBan and an
        ' import therefore leave them alone.
        If bolNuevoCdx = True Then
            ' se trata de una Alta

            ' Asigna ceros a las variables
            strPol = ""
            strCta = ""
            strNom = ""
            strErp = "CBA"
            strTrf = "0"
            Try
                With davCdx.AddNew
                    .BeginEdit()
                    .Item("aBco") = strBco
                    .Item("aMes") = modMesOpe
                    .Item("aFec") = dtpFec.Value.Date
                    .Item("aDes") = strDes
                    .Item("aRef") = strRef
                    .Item("aDep") = decDep
                    .Item("aChe") = decChe
                    .Item("aErp") = strErp
                    .Item("aTrf") = strTrf
                    ' A new deposit starts entirely unidentified: aDepNoIde gets the full amount
                    ' and aDepIde 0.
                    .Item("aDepNoIde") = decDep
                    .Item("aDepIde") = 0.0
                    .Item("aDepSta") = "0"
                    .Item("aDepTabIva") = "0"
                    .Item("aDepIvaZf") = 0.0
                    .Item("aDepIvaInt") = 0.0
                    .Item("aDepDoc") = ""
                    .Item("aDepNomDep") = ""
                    .Item("aDepComent") = ""
                    .Item("aDepMesDec") = "0"
                    .EndEdit()
                End With
            Catch errcnv As Exception
                MessageBox.Show(errcnv.Message.ToString)
            End Try

        Else
            ' Edits change only month, date, description, reference and amounts; origin, transfer
            ' flag and the deposit identification columns keep their values.
            Try
                ' Modificación
                davCdx(grdCdx.CurrentRowIndex).BeginEdit()
                davCdx(grdCdx.CurrentRowIndex)("aMes") = modMesOpe
                davCdx(grdCdx.CurrentRowIndex)("aFec") = dtpFec.Value
                davCdx(grdCdx.CurrentRowIndex)("aDes") = strDes
                davCdx(grdCdx.CurrentRowIndex)("aRef") = strRef
                davCdx(grdCdx.CurrentRowIndex)("aDep") = decDep
                davCdx(grdCdx.CurrentRowIndex)("aChe") = decChe
                davCdx(grdCdx.CurrentRowIndex).EndEdit()


            Catch errcnv As Exception
                MessageBox.Show(errcnv.Message.ToString)
            End Try

        End If

        ' Exhibe_Totales leaves the current row on the last row, so the selection is set again
        ' afterwards.
        Exhibe_Totales()
        If bolNuevoCdx = True Then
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
    ''' Sums deposits and checks over all visible rows and derives the closing balance. For example,
    ''' an opening balance of 1,000.00 with 500.00 in deposits and 200.00 in checks gives 1,300.00;
    ''' a negative result shows in red.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDep = 0
        decTotChe = 0
        For intT = 0 To davCdx.Count - 1
            ' Walking CurrentRowIndex through every row leaves the grid positioned on the last row
            ' when the loop ends.
            grdCdx.CurrentRowIndex = intT
            Try
                decDep = CDec(davCdx(grdCdx.CurrentRowIndex)("aDep"))
            Catch errcnv As Exception
                decDep = 0
            End Try
            Try
                decChe = CDec(davCdx(grdCdx.CurrentRowIndex)("aChe"))
            Catch errcnv As Exception
                decChe = 0
            End Try
            decTotDep = decTotDep + decDep
            decTotChe = decTotChe + decChe
        Next intT
        lblTot.Text = CStr(davCdx.Count)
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

    ''' <summary>
    ''' Writes all pending grid changes to CbaBan through dapCdx. On success it updates the balances
    ''' and resets the form. bolGrabar reports success to the toolbar handler.
    ''' </summary>
    Private Sub Proceso_Grabar()
        bolGrabar = False
        Try
            'Abre la conexión
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()

            ' Genera los comandos de inserción, actualización y eliminacion de datos
            ' para el adaptador de movimientos bancarios.
            Dim cmdInsCdx As New SqlCommand("Insert CbaBan " & _
                "(CbaBan_Bco,CbaBan_Mes,CbaBan_Fec,CbaBan_Des,CbaBan_Ref,CbaBan_Dep,CbaBan_Che," & _
                "CbaBan_Erp,CbaBan_Trf,CbaBan_DepNoIde,CbaBan_DepIde,CbaBan_DepSta,CbaBan_DepTabIva," & _
                "CbaBan_DepIvaZf,CbaBan_DepIvaInt,CbaBan_DepDoc,CbaBan_DepNomDep,CbaBan_DepComent,CbaBan_DepMesDec)" & _
                "values " & _
                "(@aBco,@aMes,@aFec,@aDes,@aRef,@aDep,@aChe,@aErp,@aTrf,@aDepNoIde,@aDepIde,@aDepSta,@aDeptabIva," & _
                "@aDepIvaZf,@aDepIvaInt,@aDepDoc,@aDepNomDep,@aDepComent,@aDepMesDec)")
            cmdInsCdx.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdInsCdx.Parameters.Add("@aMes", SqlDbType.Char, 2, "aMes")
            cmdInsCdx.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdInsCdx.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdInsCdx.Parameters.Add("@aRef", SqlDbType.Char, 10, "aRef")
            cmdInsCdx.Parameters.Add("@aDep", SqlDbType.Decimal, 9, "aDep")
            cmdInsCdx.Parameters.Add("@aChe", SqlDbType.Decimal, 9, "aChe")
            cmdInsCdx.Parameters.Add("@aErp", SqlDbType.Char, 3, "aErp")
            cmdInsCdx.Parameters.Add("@aTrf", SqlDbType.Char, 1, "aTrf")
            cmdInsCdx.Parameters.Add("@aDepNoIde", SqlDbType.Decimal, 9, "aDepNoIde")
            cmdInsCdx.Parameters.Add("@aDepIde", SqlDbType.Decimal, 9, "aDepIde")
            cmdInsCdx.Parameters.Add("@aDepSta", SqlDbType.Char, 1, "aDepSta")
            cmdInsCdx.Parameters.Add("@aDepTabIva", SqlDbType.Char, 1, "aDepTabIva")
            cmdInsCdx.Parameters.Add("@aDepIvaZf", SqlDbType.Decimal, 9, "aDepIvaZf")
            cmdInsCdx.Parameters.Add("@aDepIvaInt", SqlDbType.Decimal, 9, "aDepIvaInt")
            cmdInsCdx.Parameters.Add("@aDepDoc", SqlDbType.Char, 10, "aDepDoc")
            cmdInsCdx.Parameters.Add("@aDepNomDep", SqlDbType.Char, 80, "aDepNomDep")
            cmdInsCdx.Parameters.Add("@aDepComent", SqlDbType.Char, 200, "aDepComent")
            cmdInsCdx.Parameters.Add("@aDepMesDec", SqlDbType.Char, 2, "aDepMesDec")

            cmdInsCdx.Connection = cnnBDCbaCdx
            dapCdx.InsertCommand = cmdInsCdx

            Dim cmdUpdCdx As New SqlCommand("Update CbaBan Set CbaBan_Bco = @aBco, " & _
            "CbaBan_Mes = @aMes, CbaBan_Fec = @aFec, CbaBan_Des = @aDes, " & _
            "CbaBan_Ref = @aRef, CbaBan_Dep = @aDep, CbaBan_Che = @aChe, " & _
            "CbaBan_Erp = @aErp, CbaBan_Trf = @aTrf, " & _
            "CbaBan_DepNoIde = @aDepNoIde, CbaBan_DepIde = @aDepIde, " & _
            "CbaBan_DepSta = @aDepSta, CbaBan_DepTabIva = @aDepTabIva, " & _
            "CbaBan_DepIvaZf = @aDepIvaZf, CbaBan_DepIvaInt = @aDepIvaInt, " & _
            "CbaBan_DepDoc = @aDepDoc, CbaBan_DepNomDep = @aDepNomDep, " & _
            "CbaBan_DepComent = @aDepComent, CbaBan_DepMesDec = @aDepMesDec " & _
            "Where CbaBan_Con=@aCon")
            cmdUpdCdx.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdUpdCdx.Parameters.Add("@aBco", SqlDbType.Char, 3, "aBco")
            cmdUpdCdx.Parameters.Add("@aMes", SqlDbType.Char, 2, "aMes")
            cmdUpdCdx.Parameters.Add("@aFec", SqlDbType.DateTime, 8, "aFec")
            cmdUpdCdx.Parameters.Add("@aDes", SqlDbType.Char, 150, "aDes")
            cmdUpdCdx.Parameters.Add("@aRef", SqlDbType.Char, 10, "aRef")
            cmdUpdCdx.Parameters.Add("@aDep", SqlDbType.Decimal, 9, "aDep")
            cmdUpdCdx.Parameters.Add("@aChe", SqlDbType.Decimal, 9, "aChe")
            cmdUpdCdx.Parameters.Add("@aErp", SqlDbType.Char, 3, "aErp")
            cmdUpdCdx.Parameters.Add("@aTrf", SqlDbType.Char, 1, "aTrf")
            cmdUpdCdx.Parameters.Add("@aDepNoIde", SqlDbType.Decimal, 9, "aDepNoIde")
            cmdUpdCdx.Parameters.Add("@aDepIde", SqlDbType.Decimal, 9, "aDepIde")
            cmdUpdCdx.Parameters.Add("@aDepSta", SqlDbType.Char, 1, "aDepSta")
            cmdUpdCdx.Parameters.Add("@aDepTabIva", SqlDbType.Char, 1, "aDepTabIva")
            cmdUpdCdx.Parameters.Add("@aDepIvaZf", SqlDbType.Decimal, 9, "aDepIvaZf")
            cmdUpdCdx.Parameters.Add("@aDepIvaInt", SqlDbType.Decimal, 9, "aDepIvaInt")
            cmdUpdCdx.Parameters.Add("@aDepDoc", SqlDbType.Char, 10, "aDepDoc")
            cmdUpdCdx.Parameters.Add("@aDepNomDep", SqlDbType.Char, 80, "aDepNomDep")
            cmdUpdCdx.Parameters.Add("@aDepComent", SqlDbType.Char, 200, "aDepComent")
            cmdUpdCdx.Parameters.Add("@aDepMesDec", SqlDbType.Char, 2, "aDepMesDec")

            cmdUpdCdx.Connection = cnnBDCbaCdx
            dapCdx.UpdateCommand = cmdUpdCdx

            Dim cmdDelCdx As New SqlCommand("Delete CbaBan Where CbaBan_Con=@aCon")
            cmdDelCdx.Parameters.Add("@aCon", SqlDbType.Int, 4, "aCon")
            cmdDelCdx.Connection = cnnBDCbaCdx
            dapCdx.DeleteCommand = cmdDelCdx

            ' The adapter sends each row by its state: Added rows through the insert, Modified
            ' rows through the update and Deleted rows through the delete command.
            dapCdx.Update(dasCdx, "tblCdx")
            bolGrabar = True
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            ' On failure the Finally still closes the connection, but Exit Sub skips the balance
            ' write and the reset, and bolGrabar stays False.
            Exit Sub
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
        ' Runs once the save succeeded. Actualizar_Saldos must come before
        ' Proceso_cancelar, which clears the balance labels and txtBco that Actualizar_Saldos
        ' reads.
        Actualizar_Saldos()
        Proceso_cancelar()

    End Sub

    Private Sub ActivarInactivar_Registro(ByVal bolValor As Boolean)
        txtRef.Enabled = bolValor
        dtpFec.Enabled = bolValor
        txtDep.Enabled = bolValor
        txtChe.Enabled = bolValor
        txtDes.Enabled = bolValor

    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: fields empty, an empty-shaped grid and focus on the
    ''' bank key.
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
    ''' No date has month 99, so the query returns no rows and the fill leaves tblCdx empty with the
    ''' columns of vwBan.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        ' Carga la Tabla bancos y determina su formato
        strClave = StrDup(2, "9")
        Try
            ' Llenar el Dataset con los datos de los registros de bancos
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwBan " & _
            "WHERE aBco = " & PreparaStr(strBco.Trim) & " AND " & _
            "MONTH(aFec)  = " & PreparaStr(strClave)

            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCbaCdx)

            ' Mapear a dasCdx
            dapCdx.Fill(dasCdx, "tblCdx")

            ' Establecer la fuente de datos y definir el origen de datos para el DataGrid
            davCdx = New DataView()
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

    ''' <summary>
    ''' Loads the bank's rows for the operating month into a fresh DataSet and rebinds the grid.
    ''' Then it sorts, totals, selects the last row and sets the save and print buttons.
    ''' </summary>
    Private Sub Exhibe_Cdx()
        Try
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwBan " & _
            "WHERE aBco = " & PreparaStr(strBco.Trim) & " AND " & _
            "MONTH(aFec) = " & PreparaStr(modMesOpe)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCbaCdx)

            ' A new DataSet drops any unsaved rows, so an import or a bank change shows only what
            ' is in the database.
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
        ' Grid indexes follow this sort, which is why rows are always read through davCdx and not
        ' through tblCdx.
        davCdx.Sort = "aFec, aRef"
        Exhibe_Totales()
        If davCdx.Count > 0 Then
            grdCdx.CurrentRowIndex = davCdx.Count - 1
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
        ' Save stays enabled even with no rows, while print needs at least one row.
        Botones_ImprimeModifica()

    End Sub

    Private Sub Inicializar_Campos()
        Inicializar_CamposTxt()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    Private Sub Inicializa_Registro()
        ActivarInactivar_BotonesRegistro(False)
        If davCdx.Count > 0 Then
            ActivarInactivar_Grabar(True)
        Else
            ActivarInactivar_Grabar(False)
        End If
    End Sub

    Private Sub ActivarInactivar_BotonesRegistro(ByVal bolValor As Boolean)
        btnBorrar.Visible = bolValor
        btnGrabar.Visible = bolValor
    End Sub

    Private Sub Inicializar_Tabla()
        ActivarInactivar_Registro(False)
        Inicializa_Registro()
    End Sub

    Private Sub Botones_ImprimeModifica()
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
            tbaPrincipal.Buttons(6).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = True
            tbaPrincipal.Buttons(6).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Widening to the whole year first keeps each later assignment inside the current bounds,
    ''' since the picker rejects a MinDate above its MaxDate; the range then narrows to day 1
    ''' through modDia of the operating month.
    ''' </summary>
    Private Sub Rango_Fecha()
        ' Establece el Rango de Fechas aceptado por el DTP
        dtpFec.MinDate = New Date(CInt(modAno), 1, 1)
        dtpFec.MaxDate = New Date(CInt(modAno), 12, 31)
        dtpFec.MinDate = New Date(CInt(modAno), CInt(modMesOpe), 1)
        dtpFec.MaxDate = New Date(CInt(modAno), CInt(modMesOpe), CInt(modDia))
    End Sub

    ''' <summary>
    ''' Replaces the month's imported movements with those in the file, reloads the grid, and writes
    ''' the statement balances. It stops before the balances when bolPeriodoErr is set.
    ''' </summary>
    Private Sub Proceso_TransfMovimientos()
        ' These run before cnnBDCba is opened. Borrar_MovBan opens and closes that same connection
        ' through Actualiza_datos, and Calcular_registros opens and closes file number 1.
        Borrar_MovBan()
        Calcular_registros()

        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()
        bolPeriodoErr = False
        Try

        ' The line count from Calcular_registros sets the progress bar, which each reader advances
        ' once per line.
        intMax = intK
        Parametros_ProgressBar()
        ChDir(strPath)
        FileOpen(1, strArch, OpenMode.Input)
        strBco = txtBco.Text.Trim
        ' Only formats 0 and 1 have readers. Other values import no lines, and the steps after the
        ' Try still run with the balance fields as they stand.
        Select Case intBan
            Case 0
                '''''Trans banamex
                Transf_Banamex()
            Case 1
                '''''Trans bancomer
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
            FileClose(1)
            PBar1.Visible = False
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try

        ' The grid is reloaded even after an error, so it shows whatever rows were inserted before
        ' the import stopped.
        Exhibe_Cdx()
        If bolPeriodoErr Then Return

        ' With bolTrfEcb True, Actualizar_Saldos writes the file's balances, not the labels.
        Actualizar_Saldos()
        lblSalIni.Text = Format(decSalIniEcb, "#,##0.00")
        ' The shown closing balance starts from the statement's opening balance, not from
        ' decSalIni. For example, 5,000.00 + 1,200.00 - 700.00 = 5,500.00.
        decSalFin = decSalIniEcb + decTotDep - decTotChe
        If decSalFin < 0 Then
            lblSalFin.ForeColor = Color.Red
        Else
            lblSalFin.ForeColor = Color.Black
        End If

        lblSalFin.Text = Format(decSalFin, "#,##0.00")

        Beep()
        MessageBox.Show("Mes de " & modNomMes.Trim & " TRANSFERIDO", "Fin de proceso", MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Stores the bank-side balances in CbaSal_Ban: the opening balance on the previous month's row
    ''' and the closing balance on the operating month's row. Outside an import, both balances are
    ''' read back from the labels.
    ''' </summary>
    Private Sub Actualizar_Saldos()
        If bolTrfEcb = False Then

            Try
                ' CDec reads the formatted label text back, so "1,234.50" becomes 1234.50 where
                ' the comma is the group separator; an empty label gives 0.
                decSalIniEcb = CDec(lblSalIni.Text)
            Catch errcnv As Exception
                decSalIniEcb = 0
            End Try
            Try
                decSalFinEcb = CDec(lblSalFin.Text)
            Catch errcnv As Exception
                decSalFinEcb = 0
            End Try
        End If
        ' The first month has no previous row to update, so only the operating month's balance is
        ' written.
        If modMesOpe = "01" Then
        Else
            strMesOpe = CStr(Val(modMesOpe - 1))
            strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
            ' The invariant culture always writes '.' as the decimal separator, so 1234.5 is sent
            ' as '1234.5' whatever the user's culture. For "03", the row updated here is month
            ' "02".
            strBan = "UPDATE CbaSal SET CbaSal_Ban = " & PreparaStr(decSalIniEcb.ToString(InvariantCulture)) & " WHERE CbaSal_Bco = " & _
            PreparaStr(txtBco.Text) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)

            dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
            strDatos = strBan
            Actualiza_datos()

        End If

        strMesOpe = CStr(Val(modMesOpe))
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
        strBan = "UPDATE CbaSal SET CbaSal_Ban = " & PreparaStr(decSalFinEcb.ToString(InvariantCulture)) & " WHERE CbaSal_Bco = " & _
        PreparaStr(txtBco.Text) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)

        dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
        strDatos = strBan
        Actualiza_datos()

    End Sub

    ''' <summary>
    ''' Reads format 0. A first field of exactly 10 characters is a movement line with the date,
    ''' description, deposit and check in fields 0 to 3. Lines starting "Saldo anterior" and "Saldo
    ''' al" supply the opening and closing balances.
    ''' </summary>
    Private Sub Transf_Banamex()
        Do Until EOF(1)
            PBar1.PerformStep()
            strLinea = LineInput(1)
            bolFin = False
            ' Each call flattens one quoted field and sets bolFin to False; the loop repeats until
            ' a call finds no further quoted pair.
            Do Until bolFin = True
                EliminarCaracteres()
            Loop
            strLinea = EliminaComillas(strLinea.Trim).Trim
            Dim aDato() As String = Split(strLinea, strDelim)
            If Len(aDato(0)) = 10 Then
                Try
                    strFec = aDato(0).Trim
                Catch errcnv As Exception
                    strFec = "01" & modMesOpe & modAno
                End Try
                ' Day, month and year sit at positions 1-2, 4-5 and 7-10, so any single separator
                ' such as '/' or '-' works; a non-numeric part makes CInt throw, which ends the
                ' import through the caller's Catch.
                strDiaX = Mid(strFec, 1, 2)
                strMesX = Mid(strFec, 4, 2)
                strAnoX = Mid(strFec, 7, 4)
                datFec = DateSerial(CInt(strAnoX), CInt(strMesX), CInt(strDiaX))
                strFechaG = Format(datFec.Date, "yyyyMMdd")
                strMes = Month(datFec).ToString
                strMes = StrDup(2 - Len(strMes.Trim), "0") & strMes.Trim
                ' Only the month is compared with modMesOpe; the year in the file is not checked.
                If strMes <> modMesOpe Then
                    MessageBox.Show("El archivo " & strArch & " es del mes " & modMesOpe & _
                        Chr(13) & "Debe cambiarse de período.", "No coincide el período.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(1)
                    PBar1.Visible = False
                    cnnBDCba.Close()
                    cnnBDCba.Dispose()
                    bolPeriodoErr = True
                    Exit Sub
                End If
                Try
                    decChe = CDec(aDato(3))
                Catch errcnv As Exception
                    decChe = 0
                End Try
                Try
                    decDep = CDec(aDato(2))
                Catch errcnv As Exception
                    decDep = 0
                End Try
                Try
                    strDes = aDato(1)
                Catch errcnv As Exception
                    strDes = ""
                End Try

                strRef = ""
                ' For checks, the reference is the five characters from position 74 of the
                ' description, or shorter if the description ends sooner.
                If decChe > 0 Then
                    Try
                        strRef = Mid(aDato(1), 74, 5)
                    Catch ex As Exception
                        strRef = ""
                    End Try
                End If

                strPol = ""
                strCta = ""
                strNom = ""
                strErp = "ECB"
                strTrf = "1"
                ' Lines whose amounts are both zero are not inserted.
                If decDep = 0 And decChe = 0 Then
                    ' Saldos anterior, inicial y final
                Else
                    Grabar_MovBan()
                End If
            ElseIf aDato(0) = "Saldo anterior" Then
                Try
                    decSalIniEcb = CDec(aDato(1))
                Catch errcnv As Exception
                    decSalIniEcb = 0
                End Try
            ElseIf Mid(aDato(0), 1, 8) = "Saldo al" Then
                Try
                    decSalFinEcb = CDec(aDato(1))
                Catch errcnv As Exception
                    decSalFinEcb = 0
                End Try
            End If

        Loop
    End Sub

    ''' <summary>
    ''' Reads an older statement layout. A movement line has a sequence number from 1 to 4999 in
    ''' field 0, the date in field 1, the description in field 2, the check in field 3 and the
    ''' deposit in field 4. "Saldo Inicial:" and "Saldo Final:" lines carry a sign field before the
    ''' amount.
    ''' </summary>
    Private Sub Transf_BanamexAnt()
        Do Until EOF(1)
            PBar1.PerformStep()
            strLinea = LineInput(1)
            bolFin = False
            Do Until bolFin = True
                EliminarCaracteres()
            Loop
            strLinea = EliminaComillas(strLinea.Trim).Trim
            Dim aDato() As String = Split(strLinea, strDelim)
            If Val(aDato(0)) > 0 And Val(aDato(0)) < 5000 Then
                Try
                    strFec = aDato(1).Trim
                Catch errcnv As Exception
                    strFec = "01" & modMesOpe & modAno
                End Try
                ' A 7-character date has a one-digit day: the day is character 1, the month
                ' characters 2-3 and the year 4-7. Other lengths leave strDiaX, strMesX and
                ' strAnoX as the previous line set them.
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
                If strMes <> modMesOpe Then
                    MessageBox.Show("El archivo " & strArch & " es del mes " & modMesOpe & _
                        Chr(13) & "Debe cambiarse de período.", "No coincide el período.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(1)
                    PBar1.Visible = False
                    cnnBDCba.Close()
                    cnnBDCba.Dispose()
                    bolPeriodoErr = True
                    Exit Sub
                End If
                Try
                    decChe = CDec(aDato(3))
                Catch errcnv As Exception
                    decChe = 0
                End Try
                Try
                    decDep = CDec(aDato(4))
                Catch errcnv As Exception
                    decDep = 0
                End Try
                Try
                    strDes = aDato(2).Trim
                Catch errcnv As Exception
                    strRef = ""
                    strDes = ""
                End Try

                ' A description starting "P TEF" gives "000" plus its characters 7 to 13; any
                ' other gives its first 10 characters.
                If Mid(strDes, 1, 5) = "P TEF" Then
                    strRef = "000" & Mid(strDes, 7, 7)
                Else
                    strRef = Mid(strDes, 1, 10)
                End If
                ' Deposits get no reference, and a leading "0000000000" is cut from their
                ' description. Checks lose the first 10 characters, or, for "P TEF", keep that
                ' prefix followed by the text from character 16.
                If decDep > 0 Then
                    If Mid(strDes, 1, 10) = "0000000000" Then
                        strRef = ""
                        strDes = Mid(strDes, 11)
                    Else
                        strRef = ""
                    End If
                Else
                    If Mid(strDes, 1, 5) = "P TEF" Then
                        strDes = "P TEF " & Mid(strDes, 16)
                    Else
                        strDes = Mid(strDes, 11)
                    End If
                End If
                strPol = ""
                strCta = ""
                strNom = ""
                strErp = "ECB"
                strTrf = "1"
                If decDep = 0 And decChe = 0 Then
                    ' Saldos anterior, inicial y final
                Else
                    Grabar_MovBan()
                End If
            ElseIf aDato(0) = "Saldo Inicial:" Then
                Try
                    decSalIniEcb = CDec(aDato(2))
                Catch errcnv As Exception
                    decSalIniEcb = 0
                End Try
                ' A "-" in field 1 makes the balance negative, so "-" and 250.00 give -250.00.
                If aDato(1) = "-" Then
                    decSalIniEcb = -1 * decSalIniEcb
                End If
            ElseIf aDato(0) = "Saldo Final:" Then
                Try
                    decSalFinEcb = CDec(aDato(2))
                Catch errcnv As Exception
                    decSalFinEcb = 0
                End Try
                If aDato(1) = "-" Then
                    decSalFinEcb = -1 * decSalFinEcb
                End If
            End If

        Loop
    End Sub

    ''' <summary>
    ''' Reads format 1. Field 0 holds the date, field 1 the description, field 2 the check, field 3
    ''' the deposit and field 4 the running balance. Lines whose first field is "Día" are skipped.
    ''' </summary>
    Private Sub Transf_Bancomer()
        intK = 0
        decSalIniAnt = 0
        decSalIniEcb = 0
        decSalFinEcb = 0
        decSalAct = 0
        Do Until EOF(1)
            intK = intK + 1
            PBar1.PerformStep()
            strLinea = LineInput(1)
            bolFin = False
            Do Until bolFin = True
                EliminarCaracteres()
            Loop
            strLinea = EliminaComillas(strLinea.Trim).Trim
            Dim aDato() As String = Split(strLinea, strDelim)
            If aDato(0) <> "Día" Then
                ' Field 4 of the file's second line becomes the closing balance.
                If intK = 2 Then
                    Try
                        decSalFinEcb = CDec(aDato(4))
                    Catch errcnv As Exception
                        decSalFinEcb = 0
                    End Try
                End If
                Try
                    ' CDate parses with the current culture; a date that cannot be parsed becomes
                    ' the first day of the operating month, which always passes the month check.
                    datFec = CDate(aDato(0).Trim)
                Catch errcnv As Exception
                    datFec = DateSerial(CInt(modAno), CInt(modMesOpe), 1)
                End Try

                strFechaG = Format(datFec.Date, "yyyyMMdd")
                strMes = Month(datFec).ToString
                strMes = StrDup(2 - Len(strMes.Trim), "0") & strMes.Trim
                If strMes <> modMesOpe Then
                    MessageBox.Show("El archivo " & strArch & " es del mes " & modMesOpe & _
                        Chr(13) & "Debe cambiarse de período.", "No coincide el período.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    FileClose(1)
                    PBar1.Visible = False
                    cnnBDCba.Close()
                    cnnBDCba.Dispose()
                    bolPeriodoErr = True
                    Exit Sub
                End If
                Try
                    decChe = CDec(aDato(2))
                Catch errcnv As Exception
                    decChe = 0
                End Try
                Try
                    decDep = CDec(aDato(3))
                Catch errcnv As Exception
                    decDep = 0
                End Try
                Try
                    strDes = aDato(1).Trim

                Catch errcnv As Exception
                    strRef = ""
                    strDes = ""
                End Try


                strRef = ""
                ' Takes "000" plus the seven characters after the first "CH-" in the description,
                ' so "PAGO CH-1234567" gives "0001234567"; with no "CH-" the reference stays
                ' empty.
                If decChe > 0 Then
                    For intJ = 1 To Len(strDes.Trim)
                        If Mid(strDes, intJ, 1) = "C" Then
                            If Mid(strDes, intJ + 1, 1) = "H" Then
                                If Mid(strDes, intJ + 2, 1) = "-" Then
                                    strRef = "000" & Mid(strDes, intJ + 3, 7)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If


                strPol = ""
                strCta = ""
                strNom = ""
                strErp = "ECB"
                strTrf = "1"
                If decDep = 0 And decChe = 0 Then
                    ' Saldos anterior, inicial y final
                Else
                    Grabar_MovBan()
                End If
                ' decSalIniEcb receives the balance of the line before this one. With balances
                ' 100, 80 and 50 on three lines, the loop ends with decSalIniEcb 80 and decSalAct
                ' 50. A line with no field 4 sets decSalAct to 0.
                decSalIniEcb = decSalAct
                Try
                    decSalAct = CDec(aDato(4))
                Catch errcnv As Exception
                    decSalAct = 0
                End Try
            End If

        Loop
    End Sub

    ''' <summary>
    ''' Finds the first pair of double quotes within the first 200 characters, strips commas and
    ''' quotes inside them and rejoins the line, so the comma split sees the amount as one field.
    ''' For example, a,"1,234.50",b becomes a,1234.50,b. Quotes after position 200 are left alone.
    ''' </summary>
    Private Sub EliminarCaracteres()
        intJ = 0
        intPos = 1
        Do
            If Mid(strLinea, intPos, 1) = Chr(34) Then
                intJ = intJ + 1
                Select Case intJ
                    Case 1
                        intPri = intPos
                    Case 2
                        strLin1 = Mid(strLinea, 1, intPri - 1)
                        strLin2 = Mid(strLinea, intPri + 1, intPos - intPri - 1)
                        strLin3 = Mid(strLinea, intPos + 1)
                        ' An empty quoted field gives the text NULL from EliminaComas, so a,"",b
                        ' becomes a,NULL,b.
                        strLin2 = EliminaComas(strLin2.Trim).Trim
                        strLin2 = EliminaDobleComilla(strLin2.Trim).Trim
                        strLinea = strLin1.Trim & strLin2.Trim & strLin3.Trim
                        bolFin = False
                        Exit Do
                    Case Else
                End Select
            Else
                ' Ends the caller's loop unless a later quoted pair sets bolFin back to False
                ' before the scan finishes.
                bolFin = True
            End If
            intPos = intPos + 1
        Loop Until intPos > 200

    End Sub

    ''' <summary>
    ''' Inserts the current movement fields into CbaBan as one row on the already open cnnBDCba, in
    ''' the same column order as the insert in Proceso_Grabar.
    ''' </summary>
    Private Sub Grabar_MovBan()
        ' 150 characters matches the size given to aDes in Proceso_Grabar.
        If Len(strDes) > 150 Then
            strDes = Mid(strDes, 1, 150)
        End If
        ' When the third character of modVecCba is "1", the description is also stored as the
        ' deposit comment.
        If Mid(modVecCba, 3, 1) = "1" Then
            strComent = strDes.Trim
        Else
            strComent = ""
        End If
        Try
            Try
                ' The values are positional, so their order must match the table's columns. The
                ' date goes as 'yyyyMMdd', which SQL Server reads the same way under any language
                ' setting, and empty texts go as NULL.
                strBan = "INSERT INTO CbaBan " & _
            "VALUES (" & PreparaStr(txtBco.Text.Trim) & "," & _
            PreparaStr(modMesOpe) & "," & _
            PreparaStr(strFechaG) & "," & _
            PreparaStr(strDes) & "," & _
            PreparaStr(strRef) & "," & _
            PreparaStr(decDep.ToString(InvariantCulture)) & "," & _
            PreparaStr(decChe.ToString(InvariantCulture)) & "," & _
            PreparaStr(strErp) & "," & _
            PreparaStr(strTrf) & "," & _
            PreparaStr(decDep.ToString(InvariantCulture)) & "," & _
            PreparaStr(CStr(0)) & "," & _
            PreparaStr("0") & "," & _
            PreparaStr("0") & "," & _
            PreparaStr(CStr(0)) & "," & _
            PreparaStr(CStr(0)) & "," & _
            PreparaStr("") & "," & _
            PreparaStr("") & "," & _
            PreparaStr(strComent) & "," & _
            PreparaStr("0") & ")"

                dapCba.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
                strDatos = strBan
                ' Actualiza_datos2 shows its own error message, so this Catch adds nothing and the
                ' import moves on to the next line.
                Actualiza_datos2()
            Catch ex As Exception

            End Try

        Finally
            dapBan.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the operating month's imported rows (CbaBan_Trf '1') for the bank in txtBco, on a
    ''' connection opened and closed by Actualiza_datos.
    ''' </summary>
    Private Sub Borrar_MovBan()
        Try
            Try
                strBan = "DELETE CbaBan WHERE CbaBan_Mes= " & PreparaStr(modMesOpe) & " AND CbaBan_Bco = " & _
                PreparaStr(txtBco.Text) & " AND CbaBan_Trf = " & PreparaStr(CStr(1))

                dapBan.DeleteCommand = New SqlCommand(strBan, cnnBDCba)

                strDatos = strBan
                Actualiza_datos()
            Catch ex As Exception

                MessageBox.Show(ex.Message.ToString)
            End Try

        Finally
            dapBan.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Counts the file's lines for the progress bar. It closes file number 1 so that
    ''' Proceso_TransfMovimientos can open it again under the same number.
    ''' </summary>
    Private Sub Calcular_registros()
        ChDir(strPath)
        FileOpen(1, strArch, OpenMode.Input)
        intK = 0
        Do Until EOF(1)
            strLinea = LineInput(1)
            intK = intK + 1
        Loop
        FileClose(1)
    End Sub

    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    ''' <summary>
    ''' The import folder is TrfBan on the drive of the current directory, such as C:\TrfBan. When
    ''' modCnx is 1 it is the TrfBan folder on the c share of modNomSvrSql. A folder that cannot be
    ''' created is later reported as a missing file.
    ''' </summary>
    Private Sub Validar_CarpetaTrfBan()
        strPath = Mid(CurDir(), 1, 2) & strPathBan
        If Not Directory.Exists(strPath) Then
            Try
                Directory.CreateDirectory(strPath)
            Catch ex As Exception

            End Try
        End If
        Select Case modCnx
            Case 0
            Case 1
                strPath = "\\" & modNomSvrSql & "\c" & strPathBan
                If Not Directory.Exists(strPath) Then
                    Try
                        Directory.CreateDirectory(strPath)
                    Catch ex As Exception

                    End Try
                End If
            Case 2
        End Select
    End Sub

#Region " Funciones de generales "

    ''' <summary>
    ''' Removes apostrophes and trims; blank input returns the text NULL, so an empty line splits
    ''' into the single field "NULL".
    ''' </summary>
    Private Function EliminaComillas(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            EliminaComillas = "NULL"
        Else
            EliminaComillas = Replace(strValor, "'", "").Trim
        End If
    End Function
    ''' <summary>
    ''' Removes every comma; blank input returns the text NULL.
    ''' </summary>
    Private Function EliminaComas(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            EliminaComas = "NULL"
        Else
            EliminaComas = Replace(strValor, ",", "").Trim
        End If
    End Function
    ''' <summary>
    ''' Removes every double quote; blank input returns the text NULL.
    ''' </summary>
    Private Function EliminaDobleComilla(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            EliminaDobleComilla = "NULL"
        Else
            EliminaDobleComilla = Replace(strValor, Chr(34), "").Trim
        End If
    End Function
#End Region


#Region " Validación de mes conciliado "
    Private Sub Validar_MesConciliado()
        ' Este procedimiento se encarga de revisar que el mes que está seleccionado 
        ' esté conciliado o no conciliado, así como revisar que los anteriores estén
        ' ya conciliados, de lo contrario, no permite la entrada de información.
        ' Revisar si es el primer mes que va a conciliar o el mes actual no está conciliado
        ' Revisar que el mes anterior ha sido conciliado
        ' Revisar  que el mes siguiente no está conciliado
        ' En cualquier otro caso, debe dejar la opción de modificar.
        bolMesConc = False
        intUlt = 0
        intI = 1
        Do
            If Mid(strVecAud, 12 - intI + 1, 1) = "1" Then
                intUlt = 12 - intI + 1
                Exit Do
            End If
            intI = intI + 1
        Loop Until intI > 12
        ' Counts the flagged months. Val of a character that is not a digit gives 0, so only '1'
        ' characters add to intNumAud.
        intNumAud = 0
        intI = 1
        Do
            ' Contar los meses conciliados
            intNumAud = CInt(intNumAud + Val(Mid(strVecAud, intI, 1)))
            intI = intI + 1
        Loop Until intI > 12
        ' The last reconciled month may always be edited. For "111000000000", month 03 passes at
        ' once, month 04 passes because month 3 is flagged and month 5 is not, and month 06 is
        ' blocked because month 5 is not flagged.
        If Val(modMesOpe) <> intUlt Then
            Select Case Val(modMesOpe)
                Case 1
                    ' Revisar que no exista movimiento en el mes 2
                    If Mid(strVecAud, Val(modMesOpe) + 1, 1) = "1" Then
                        MessageBox.Show("No se permiten movimientos, porque " & Chr(13) & _
                        "el mes siguiente ya está conciliado...", _
                            "No autorizado...", MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        bolMesConc = True
                    End If
                Case 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                    ' Revisar que el mes siguiente no esté conciliado
                    If Mid(strVecAud, Val(modMesOpe) + 1, 1) = "1" Then
                        MessageBox.Show("No se permiten movimientos, porque " & Chr(13) & _
                        "el mes siguiente ya está conciliado...", _
                            "No autorizado...", MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        bolMesConc = True
                    End If
                    ' The previous-month rule applies only once some month is flagged, so a bank
                    ' with no flags may start in any month.
                    If intNumAud > 0 Then
                        If Mid(strVecAud, Val(modMesOpe) - 1, 1) <> "1" Then
                            MessageBox.Show("No se permiten movimientos, porque " & Chr(13) & _
                            "el mes anterior no está conciliado...", _
                                "No autorizado...", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            bolMesConc = True
                        End If
                    End If
                ' December has no following month, so only the previous-month rule applies, and
                ' only when some month is flagged.
                Case 12
                    ' Revisar que el mes anterior esté conciliado
                    If Mid(strVecAud, Val(modMesOpe) - 1, 1) <> "1" Then
                        If intNumAud > 0 Then
                            MessageBox.Show("No se permiten movimientos, porque " & Chr(13) & _
                            "el mes anterior no está conciliado...", _
                                "No autorizado...", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            bolMesConc = True
                        End If
                    End If
            End Select
        End If

    End Sub
#End Region


End Class
