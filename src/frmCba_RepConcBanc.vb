' Builds a bank reconciliation screen for one bank account and the current operating month, and
' prints reports from it. Entering a full bank key in txtBco runs Leer_CtaBco, which loads the
' account and its stored balances. Leer_Libros then fills davCdx with the pending items, and
' Exhibe_Totales and Exhibir_Totales add them by type on top of the bank balance to get a computed
' book balance. That computed balance is compared with the stored one in the on-screen message and
' again when printing. The shared DataView davCdx is both the grid source and the data handed to
' frmImp, and each reader method opens and disposes its own connection.
Option Strict Off
Option Explicit On 
Public Class frmCba_RepConcBanc

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Supplies the default logo shown in PicLogo at load; the per-bank logo goes to PicLogoBanco
    ''' instead.
    ''' </summary>
    Dim claExhibeLogo As New AlviRel.claseExhibeLogo
    ''' <summary>
    ''' Each reader method uses its own connection from this list, so Leer_SaldoEnBancos can run its
    ''' query while Leer_CtaBco still has a reader open on cnnBDCba.
    ''' </summary>
    Private cnnBDCbaCdx, cnnBDCbaLib, cnnBDCbaBan, cnnBDCbaSal, cnnBDCnt, cnnBDCba, cnnBDCba2 As New SqlClient.SqlConnection
    Dim frmConCatBan As New AlviRel.frmCba_ConsultarBancos
    Dim frmImp As New AlviRel.frmCba_ImpReportes
    Dim dapCba As New SqlClient.SqlDataAdapter
    Dim darCba As SqlClient.SqlDataReader
    Dim cmdCba As New SqlClient.SqlCommand
    Dim davLib As New DataView
    Dim dapLib As New SqlClient.SqlDataAdapter
    Dim dasLib As New DataSet
    Dim datLib As New DataTable
    Dim strLib As String
    Dim cmdLib As New SqlClient.SqlCommand
    Dim darLib As SqlClient.SqlDataReader
    Dim davBan As New DataView
    Dim dapBan As New SqlClient.SqlDataAdapter
    Dim dasBan As New DataSet
    Dim datBan As New DataTable
    Dim strBan As String
    Dim cmdBan As New SqlClient.SqlCommand
    Dim darBan As SqlClient.SqlDataReader
    ''' <summary>
    ''' davCdx is the grid's data source and is also passed to the print form; davCdxIni is pointed
    ''' at the same view by Carga_FormatoCdx.
    ''' </summary>
    Dim davCdxIni, davCdx As New DataView
    Dim dapCdx As New SqlClient.SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlClient.SqlCommand
    Dim darCdx As SqlClient.SqlDataReader
    Dim dapCnt As New SqlClient.SqlDataAdapter
    Dim cmdCnt As New SqlClient.SqlCommand
    Dim darCnt As SqlClient.SqlDataReader
    Dim dasCnt As New DataSet
    Dim datCnt As New DataTable
    Dim davCnt As New DataView
    Dim strCnt As String
    Dim dapSal As New SqlClient.SqlDataAdapter
    Dim cmdSal As New SqlClient.SqlCommand
    Dim darSal As SqlClient.SqlDataReader
    Dim dasSal As New DataSet
    Dim strSal As String
    Dim cmdIni As New SqlClient.SqlCommand
    Dim strIni As String
    Dim strPrm As String
    Dim cmdDatos As New SqlClient.SqlCommand
    Dim darDatos As SqlClient.SqlDataReader
    Dim strDatos As String
    Dim Respuesta
    Dim ctrlVecMes(12) As CheckBox
    ''' <summary>
    ''' Overwritten with "99" by Carga_FormatoCdx before it is used in a query.
    ''' </summary>
    Dim strClave As String = "0001"
    Dim bolExisteRegistro As Boolean
    Dim bolExisteBan, bolNuevoCdx As Boolean
    Dim intI, intK, intMes, intT, intJ, intA, intB, intC As Integer
    Dim strNum, strMes, strMon As String
    Dim strFechaG As String
    Dim decSalIniLib, decSalIniBan As Decimal
    Private bolErrorNum As Boolean
    ''' <summary>
    ''' While True, cmbRep_SelectedIndexChanged skips filtering, so setting the combo during Load
    ''' does not touch davCdx.
    ''' </summary>
    Dim bLoad As Boolean = True
    ''' <summary>
    ''' Held so the previous bank logo can be disposed before a new file is loaded; Image.FromFile
    ''' keeps its file open until the image is disposed.
    ''' </summary>
    Dim imgLogo As Image
    ''' <summary>
    ''' Program Files root chosen in Load; the logo folder paths are appended to it.
    ''' </summary>
    Dim strPF As String
    Dim intCRI, intMax, intSta, intDias, intBan, intCon As Integer
    Dim dr1, dr2 As DataRow
    Dim strCtaContab, strDoc, strValor, strTem, strDti, strFiltro As String
    ''' <summary>
    ''' Per-month flags for the loaded account, one character per month; a "0" at the operating
    ''' month's position blocks loading and printing.
    ''' </summary>
    Dim strArch, strVecAud As String
    Dim decSalBan, decSalLib, decDepNoAcr, decCheEnTra, decDepNoCoin, decCarNoCoin As Decimal
    Dim decDep, decChe, decTotDep, decTotChe, decTotDif As Decimal
    Dim decSalIni, decSalFin, decImp As Decimal
    Dim decTotLib, decTotBan As Decimal
    Dim decTotDepNoAcr, decTotCheEnTra, decTotDepNoCoi, decTotCarNoCoi As Decimal
    Dim decDif, decSalLibCon As Decimal
    Dim DecDepNoConc, DecCgoNoConc As Decimal
    Dim objValor(2) As Object
    Dim strSelCarp As String
    Dim strTipX, strMesOpe As String
    Dim decDepL, decCheL, decDepB, decCheB As Decimal
    Dim decLib, decBan As Decimal
    Dim datFecL, datFecB, datFec As Date
    Dim strMesL, strCtaL, strDesL, strNomL, strPolL, strRefL, strErpL, strTrfL As String
    Dim strMesB, strCtaB, strDesB, strNomB, strPolB, strRefB, strErpB, strTrfB As String
    Dim strCta, strDes, strNom, strPol, strRef, strErp, strSta, strTip, strRefLib As String
    Dim decSalIniCnt, decSalFinCnt As Decimal
    Dim decI, decDeb, decHab, decF, decIni, decFin As Decimal

    ''' <summary>
    ''' On 64-bit Windows the Program Files (x86) folder is used as the base of the logo path,
    ''' otherwise the plain Program Files folder. The logo list must be filled before any bank is
    ''' read, because Leer_CtaBco looks the logo name up in cmbBan.
    ''' </summary>
    Private Sub frmCba_RepConcBanc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then      'SO de 64 bits
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else                         'SO de 32 bits
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Kept True through Carga_FormatoCdx and the combo reset so no filter runs while the form
        ' is being built.
        bLoad = True
        Proceso_CargarLogos()
        Inicializar_CamposTxt()
        Carga_FormatoCdx()
        lblNomMes.Text = modNomMes
        txtBco.Enabled = True
        txtBco.Text = ""
        cmbRep.SelectedIndex = 0
        bLoad = False
        ' When modBan is "1", the key is preset from modBco, so TextChanged loads that bank at
        ' once if the key has full length, and button 2 (new bank) is disabled so it cannot be
        ' changed.
        If modBan = "1" Then
            txtBco.Text = modBco
            tbaPrincipal.Buttons(2).Enabled = False
        Else
            txtBco.Focus()
        End If
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Uses the month flags of the last bank read. For example, modMesOpe "03" with strVecAud
        ' "110000000000" takes the third character, "0", so every button is refused.
        If Mid(strVecAud, Val(modMesOpe), 1) = "0" Then
            Beep()
            MessageBox.Show("El mes no está conciliado...", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 'Nueva cuenta bancaria
                Proceso_cancelar()
            Case 4
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Each label is parsed back from its "#,##0.00" text; an empty or unparsable label
                ' gives 0 instead of an error.
                Try : modDecSalBan = CDec(lblSalBan.Text) : Catch ex As Exception : modDecSalBan = 0 : End Try
                Try : modDecDepNoAcr = CDec(lblTotDepNoAcr.Text) : Catch ex As Exception : modDecDepNoAcr = 0 : End Try
                Try : modDecCheEnTra = CDec(lblTotCheEnTra.Text) : Catch ex As Exception : modDecCheEnTra = 0 : End Try
                Try : modDecDepNoConc = CDec(lblTotDepNoCoi.Text) : Catch ex As Exception : modDecDepNoConc = 0 : End Try
                Try : modDecCgoNoConc = CDec(lblTotCarNoCoi.Text) : Catch ex As Exception : modDecCgoNoConc = 0 : End Try
                ' modDecSalLib comes from lblSalLib2, the stored book balance, while decSalLibCon
                ' below comes from lblSalLib, the balance computed from the bank balance plus the
                ' pending items.
                Try : modDecSalLib = CDec(lblSalLib2.Text) : Catch ex As Exception : modDecSalLib = 0 : End Try
                modEncabezado = txtBco.Text.Trim & " " & lblNomBco.Text.Trim & _
                               ",  Cta:" & lblCtaBco.Text.Trim & _
                               ",   :: " & _
                               cmbRep.SelectedItem & " ::"
                Try
                    decSalLibCon = CDec(lblSalLib.Text)
                Catch ex As Exception
                    decSalLibCon = 0
                End Try
                ' The report number depends on two things: combo index 0 gives 6 or 8, and any
                ' other index gives 7 or 9, with chkRep choosing the first of each pair.
                Select Case cmbRep.SelectedIndex
                    Case 0 'conciliación
                        If chkRep.Checked Then
                            modRep = 6
                        Else
                            modRep = 8
                        End If
                        If modDecSalLib = decSalLibCon Then
                            modMensaje = "== SALDO EN LIBROS CONCILIADO =="
                        Else
                            ' For example, a stored 11,350.00 against a computed 11,300.00 gives a
                            ' difference of 50.00, and that figure is written into the report
                            ' message.
                            decDif = modDecSalLib - decSalLibCon
                            modMensaje = "NOTA: Verifique el Saldo en Bancos. Hay una diferencia de   " & Format(decDif, "#,##0.00")
                        End If
                    Case Else  'otros reportes
                        If chkRep.Checked Then
                            modRep = 7
                        Else
                            modRep = 9
                        End If
                        modMensaje = ""
                End Select
                ' The print form receives davCdx with whatever filter and sort are active, so the
                ' report lists the same rows as the grid.
                modDataView = davCdx
                frmImp.ShowDialog()
                strTipo = "R" 'Reportes
                strActividad = "Reporte: Conciliación Bancaria " & lblNomMes.Text.Trim & ", " & modEncabezado.Trim
                ' Cut to 200 characters before Registra_seguridad records it.
                strActividad = Mid(strActividad, 1, 200)
                Call Registra_seguridad()
                Cursor.Current = System.Windows.Forms.Cursors.Default

        End Select
    End Sub

    Private Sub txtBco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        ' The account is looked up only once the key reaches MaxLength, so partial keys typed one
        ' character at a time do not query the database.
        If Len(txtBco.Text) = txtBco.MaxLength Then
            Call Leer_CtaBco()
            If bolExisteBan Then
                ' The month check can only run after Leer_CtaBco, because strVecAud is read from
                ' the account row.
                If Mid(strVecAud, Val(modMesOpe), 1) = "0" Then
                    Beep()
                    ErrorProv.SetError(txtBco, "El mes no está conciliado...")
                    Exit Sub
                End If

                Me.tbaPrincipal.Buttons(4).Enabled = True
                ErrorProv.SetError(txtBco, "")
                Call Leer_Libros()
                ' Index 0 shows every pending type; setting it raises SelectedIndexChanged and
                ' re-filters only if the index was different.
                cmbRep.SelectedIndex = 0
                davCdx.Sort = "aTip, aFec, aRef"
                ' Order matters: Exhibe_Totales moves the grid cursor through every row and leaves
                ' it on the last one, and Finalizar_Grid then selects a row from there.
                Call Activa_Imprimir()
                Call Exhibe_Totales()
                Call Finalizar_Grid()
                ' lblSalLib2 holds the stored book balance and lblSalLib the computed one; both
                ' are always formatted numbers by this point, because Leer_SaldoEnBancos and
                ' Exhibir_Totales write them even when nothing was read.
                decDif = CDec(lblSalLib2.Text) - CDec(lblSalLib.Text)
                lblMsg.Visible = True
                If decDif = 0 Then
                    lblMsg.Text = "Conciliado"
                Else
                    Beep()
                    lblMsg.Text = Format(decDif, "#,##0.00")
                End If
                ' Locks the key so a different bank cannot be loaded over this one;
                ' Proceso_cancelar (button 2) enables it again.
                txtBco.Enabled = False
            Else
                Beep()
                ErrorProv.SetError(txtBco, "No existe el banco")
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        ' Left-pads the key with zeros to three characters, so "7" becomes "007". The new text
        ' raises TextChanged, which loads the bank when that length is MaxLength.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBco.Text) Then
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") & txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Enter, Tab and Esc are swallowed so they add no character; digits and other control keys
        ' such as Backspace pass, and everything else is rejected.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If
    End Sub


    Private Sub cmbRep_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRep.SelectedIndexChanged
        If Not bLoad Then Call Filtrar_Cdx()
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' The lookup dialog leaves its choice in modClaveBan; putting it into txtBco triggers the
        ' normal TextChanged load.
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub

    Private Sub Activa_Imprimir()
        If davCdx.Count > 0 Then
            Me.tbaPrincipal.Buttons(4).Enabled = True
        Else
            Me.tbaPrincipal.Buttons(4).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the account row by column position (1, 3, 4, 5, 7, 8, 9, 10, 11), with each read
    ''' guarded so a null or mistyped column falls back to "", "0", 0 or twelve "0"s. It sets
    ''' bolExisteBan only when a row was actually read.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False
            dasBan.Clear()
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = @Bco"
            cmdBan = New SqlClient.SqlCommand(strBan, cnnBDCba)
            cmdBan.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text))
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text))
            darBan = cmdBan.ExecuteReader
            If darBan.HasRows Then    'Se encontro el registro
                If darBan.Read Then
                    Try : lblNomBco.Text = darBan.GetString(1).Trim : Catch ex As Exception : lblNomBco.Text = "" : End Try
                    Try : lblCtaBco.Text = darBan.GetString(3).Trim : Catch ex As Exception : lblCtaBco.Text = "" : End Try
                    Try : strCtaContab = darBan.GetString(4).Trim : Catch ex As Exception : strCtaContab = "0" : End Try
                    Try : strMon = darBan.GetString(5).Trim : Catch ex As Exception : strMon = "0" : End Try
                    ' "0" and "1" change the caption and colour; any other currency code leaves
                    ' the previous caption unchanged.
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
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                        End If
                        strBan = darBan.GetString(7).Trim
                        ' Column 7 holds a logo file name that is matched against the .jpg names
                        ' listed by Proceso_CargarLogos. If there is no match, SelectedItem is
                        ' Nothing, the path ends in "\", FromFile throws, and the bank is shown
                        ' without a logo.
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch ex As Exception
                        imgLogo = Nothing
                    End Try
                    Try : decSalIniLib = darBan.GetDecimal(8) : Catch ex As Exception : decSalIniLib = 0 : End Try
                    Try : decSalIniBan = darBan.GetDecimal(9) : Catch ex As Exception : decSalIniBan = 0 : End Try
                    ' Runs on its own connection while darBan is still open on cnnBDCba.
                    Call Leer_SaldoEnBancos()
                    Try : intBan = CInt(darBan.GetString(10).Trim) : Catch ex As Exception : intBan = 0 : End Try
                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch ex As Exception
                        strVecAud = StrDup(12, "0")
                    End Try
                    ' An empty flags string is treated like a missing one, so Mid in the month
                    ' checks still finds a character.
                    If Len(strVecAud) = 0 Then
                        strVecAud = StrDup(12, "0")
                    End If
                    bolExisteBan = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the stored book and bank balances for the bank and operating month from columns 2 and
    ''' 3. If no row exists or the query fails, both stay 0.
    ''' </summary>
    Private Sub Leer_SaldoEnBancos()
        Try
            decSalLib = 0 : decSalBan = 0
            dasSal.Clear()
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()
            strSal = "SELECT * FROM CbaSal" & _
                    " WHERE CbaSal_Bco = @Bco AND CbaSal_Mes = @Mes"
            cmdSal = New SqlClient.SqlCommand(strSal, cnnBDCbaSal)
            cmdSal.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text))
            cmdSal.Parameters.AddWithValue("@Mes", ValorPrm(modMesOpe))
            dapSal.SelectCommand = New SqlClient.SqlCommand(strSal, cnnBDCbaSal)
            dapSal.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text))
            dapSal.SelectCommand.Parameters.AddWithValue("@Mes", ValorPrm(modMesOpe))
            darSal = cmdSal.ExecuteReader
            If darSal.HasRows Then 'Se encontro el registro
                If darSal.Read Then
                    Try : decSalLib = darSal.GetDecimal(2) : Catch ex As Exception : decSalLib = 0 : End Try
                    Try : decSalBan = darSal.GetDecimal(3) : Catch ex As Exception : decSalBan = 0 : End Try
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
        ' Written after the Finally so the labels always show a number, "0.00" when nothing was
        ' read. lblSalLib2 keeps the stored book balance, because decSalLib is later overwritten
        ' by Exhibir_Totales.
        lblSalLib2.Text = Format(decSalLib, "#,##0.00")
        lblSalban2.Text = Format(decSalBan, "#,##0.00")

        lblSalBan.Text = Format(decSalBan, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Clears every account and total label, disables printing and resets bolNuevoCdx. Clearing
    ''' txtBco raises TextChanged, but an empty key does not trigger a lookup.
    ''' </summary>
    Private Sub Inicializar_CamposTxt()
        Me.tbaPrincipal.Buttons(4).Enabled = False
        PicLogoBanco.Image = Nothing
        lblCta.Text = "Cuenta"
        txtBco.Text = ""
        lblNomBco.Text = ""
        lblCtaBco.Text = ""
        lblSalBan.Text = ""
        lblTotDepNoAcr.Text = ""
        lblTotCheEnTra.Text = ""
        lblTotDepNoCoi.Text = ""
        lblTotCarNoCoi.Text = ""
        lblSalLib.Text = ""
        lblSalLib2.Text = ""
        lblSalban2.Text = ""
        cmbRep.Enabled = True
        lblMsg.Visible = False
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Runs whatever SQL the caller has placed in strDatos on a freshly opened cnnBDCba, and closes
    ''' it afterwards.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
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
    ''' Unlike Actualiza_datos it neither opens nor closes cnnBDCba2, so the caller must have it
    ''' open.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba2)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a quoted SQL literal: blank input gives the text NULL, and otherwise quotes are
    ''' doubled, so O'Brien becomes 'O''Brien'. Trimming happens after escaping.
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
    ''' Blank or spaces-only input becomes DBNull.Value; otherwise the trimmed text is sent as the
    ''' parameter value.
    ''' </summary>
    Private Function ValorPrm(ByVal strValor As String) As Object
        If strValor.Trim = "" Then
            ValorPrm = DBNull.Value
            Exit Function
        End If
        ValorPrm = strValor.Trim
    End Function

    ''' <summary>
    ''' Dir with a pattern returns the first .jpg in the logo folder, and each Dir() without
    ''' arguments returns the next one until "" is returned. Any exception leaves the list with the
    ''' names added so far.
    ''' </summary>
    Private Sub Proceso_CargarLogos()
        Try
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"
            strBan = Dir(strBan, FileAttribute.Normal)
            If Len(strBan) Then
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

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        intCRI = grdCdx.CurrentRowIndex
        ' CurrentRowIndex is -1 when the grid has no rows; otherwise the whole current row is
        ' highlighted.
        If Not Me.grdCdx.CurrentRowIndex = -1 Then 'Que hubiera registros
            grdCdx.CurrentRowIndex = intCRI
            Me.grdCdx.Select(Me.grdCdx.CurrentRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' With Option Strict Off, PreparaStr(2) converts the number to "2", so index 0 filters on aTip
    ''' &gt; '2' and indexes 1 to 4 pick types 3 to 6, the same types Exhibe_Totales adds. An index
    ''' outside 0 to 4 leaves the previous strFiltro in place.
    ''' </summary>
    Private Sub Filtrar_Cdx()
        Select Case cmbRep.SelectedIndex
            Case 0
                strFiltro = "(aTip > " & PreparaStr(2) & ")"
            Case 1
                strFiltro = "(aTip = " & PreparaStr(3) & ")"
            Case 2
                strFiltro = "(aTip = " & PreparaStr(4) & ")"
            Case 3
                strFiltro = "(aTip = " & PreparaStr(5) & ")"
            Case 4
                strFiltro = "(aTip = " & PreparaStr(6) & ")"
        End Select
        ' Unbound while filtering: Mono's grid breaks when a filter refills its empty view.
        grdCdx.DataSource = Nothing
        davCdx.RowFilter = strFiltro
        grdCdx.DataSource = davCdx
        ' Totals are recomputed over the filtered rows only, so the labels follow the selected
        ' report.
        Call Exhibe_Totales()
        Call Finalizar_Grid()
    End Sub

    Private Sub Finalizar_Grid()
        ' With bolNuevoCdx True the last row is selected; otherwise the current row is selected
        ' again. The flag is always reset to True afterwards.
        If bolNuevoCdx Then
            If davCdx.Count > 0 Then    'Si hay registros
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        Else        'Se esta cambiando el registro
            If davCdx.Count > 0 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        End If
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' Visits every row of davCdx, filtered or not, and adds each type to its own total with the
    ''' sign shown. For example, a type "4" row with aLib 0 and aBan 500 adds 500 to decTotCheEnTra,
    ''' and a type "3" row with aLib 1,200 and aBan 0 adds 1,200 to decTotDepNoAcr. Other types are
    ''' ignored.
    ''' </summary>
    Private Sub Exhibe_Totales()
        decTotDep = 0 : decTotChe = 0
        decTotDepNoAcr = 0 : decTotCheEnTra = 0 : decTotDepNoCoi = 0 : decTotCarNoCoi = 0
        For intT = 0 To davCdx.Count - 1
            ' The row is reached by moving the grid cursor, so the grid ends up on the last row.
            grdCdx.CurrentRowIndex = intT 'Si Hay Detalles los Recorre
            Try : strTip = CType(davCdx(grdCdx.CurrentRowIndex)("aTip"), String) : Catch ex As Exception : strTip = "" : End Try
            Try : decLib = CType(davCdx(grdCdx.CurrentRowIndex)("aLib"), Decimal) : Catch ex As Exception : decLib = 0 : End Try
            Try : decBan = CType(davCdx(grdCdx.CurrentRowIndex)("aBan"), Decimal) : Catch ex As Exception : decBan = 0 : End Try
            Select Case strTip
                Case "3"
                    decTotDepNoAcr = decTotDepNoAcr + decLib - decBan
                Case "4"
                    decTotCheEnTra = decTotCheEnTra + decBan - decLib
                Case "5"
                    decTotDepNoCoi = decTotDepNoCoi + decLib - decBan
                Case "6"
                    decTotCarNoCoi = decTotCarNoCoi + decBan - decLib
            End Select
        Next
        Call Exhibir_Totales()
    End Sub

    Private Sub Exhibir_Totales()
        ' The computed book balance is the bank balance plus the four totals. For example, 10,000
        ' + 1,500 + (-200) + 0 + 50 gives 11,350, and txtBco_TextChanged compares that figure with
        ' the stored value in lblSalLib2.
        decSalLib = decSalBan + decTotDepNoAcr + decTotCheEnTra + decTotDepNoCoi + decTotCarNoCoi
        ' Only the sum of the four totals, without the bank balance, is passed on in modDecMov.
        modDecMov = decTotDepNoAcr + decTotCheEnTra + decTotDepNoCoi + decTotCarNoCoi
        If decSalBan < 0 Then lblSalBan.ForeColor = Color.Red Else lblSalBan.ForeColor = Color.Black
        If decTotDepNoAcr < 0 Then lblTotDepNoAcr.ForeColor = Color.Red Else lblTotDepNoAcr.ForeColor = Color.Black
        If decTotCheEnTra < 0 Then lblTotCheEnTra.ForeColor = Color.Red Else lblTotCheEnTra.ForeColor = Color.Black
        If decTotDepNoCoi < 0 Then lblTotDepNoCoi.ForeColor = Color.Red Else lblTotDepNoCoi.ForeColor = Color.Black
        If decTotCarNoCoi < 0 Then lblTotCarNoCoi.ForeColor = Color.Red Else lblTotCarNoCoi.ForeColor = Color.Black
        If decSalLib < 0 Then lblSalLib.ForeColor = Color.Red Else lblSalLib.ForeColor = Color.Black
        lblSalBan.Text = Format(decSalBan, "#,##0.00")
        lblTotDepNoAcr.Text = Format(decTotDepNoAcr, "#,##0.00")
        lblTotCheEnTra.Text = Format(decTotCheEnTra, "#,##0.00")
        lblTotDepNoCoi.Text = Format(decTotDepNoCoi, "#,##0.00")
        lblTotCarNoCoi.Text = Format(decTotCarNoCoi, "#,##0.00")
        lblSalLib.Text = Format(decSalLib, "#,##0.00")
        lblTot.Text = davCdx.Count.ToString
    End Sub

    ''' <summary>
    ''' Used by toolbar button 2. It clears the screen, reloads the empty grid layout and lets a new
    ''' bank key be typed.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_CamposTxt()
        Carga_FormatoCdx()
        txtBco.Enabled = True
        txtBco.Text = ""
        txtBco.Focus()
    End Sub

    ''' <summary>
    ''' Loads every pending item of the bank with aTip above '2', the same set that filter index 0
    ''' shows. Because dasCdx is cleared rather than rebuilt, DefaultView stays the same object and
    ''' keeps any earlier RowFilter until the combo re-filters.
    ''' </summary>
    Private Sub Leer_Libros()
        Try
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwCba WHERE aBco = @Bco" & _
                     " AND aTip > " & PreparaStr(2)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text.Trim))
            ' Unbound while filling: Mono's read-only grid breaks when its empty table gets rows.
            grdCdx.DataSource = Nothing
            dapCdx.Fill(dasCdx, "tabCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tabCdx").DefaultView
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
    ''' Fills davLib and grdLib with the rows of vwLib for this bank whose aMesB equals the
    ''' operating month.
    ''' </summary>
    Private Sub Leer_Libros2()
        Try
            dasLib.Clear()
            cnnBDCbaLib.ConnectionString = modstrcnnBDCba
            cnnBDCbaLib.Open()
            strLib = "SELECT * FROM vwLib WHERE aBco = @Bco" & _
                     " AND aMesB = @Mes"
            dapLib.SelectCommand = New SqlClient.SqlCommand(strLib, cnnBDCbaLib)
            dapLib.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text.Trim))
            dapLib.SelectCommand.Parameters.AddWithValue("@Mes", ValorPrm(modMesOpe))
            dapLib.Fill(dasLib, "tabLib")
            davLib = New DataView
            davLib = dasLib.Tables("tabLib").DefaultView
            grdLib.DataSource = davLib
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapLib.Dispose()
            cnnBDCbaLib.Close()
            cnnBDCbaLib.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills davBan with the rows of vwBan for this bank and the operating month; it does not bind
    ''' them to any grid.
    ''' </summary>
    Private Sub Leer_Bancos()
        Try
            dasBan.Clear()
            cnnBDCbaBan.ConnectionString = modstrcnnBDCba
            cnnBDCbaBan.Open()
            strBan = "SELECT * FROM vwBan WHERE aBco = @Bco" & _
                     " AND aMes = @Mes"
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCbaBan)
            dapBan.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text.Trim))
            dapBan.SelectCommand.Parameters.AddWithValue("@Mes", ValorPrm(modMesOpe))
            dapBan.Fill(dasBan, "tabBan")
            davBan = New DataView
            davBan = dasBan.Tables("tabBan").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapBan.Dispose()
            cnnBDCbaBan.Close()
            cnnBDCbaBan.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to tabCdx using the rows of vwCba with aMesL '99', which gives the grid its
    ''' columns before any bank is chosen. With txtBco blank, the bank parameter is sent as DBNull.
    ''' </summary>
    Private Sub Carga_FormatoCdx()
        strClave = StrDup(2, "9")
        Try
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwCba WHERE aBco = @Bco" & _
                     " AND aMesL  = " & PreparaStr(strClave)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Bco", ValorPrm(txtBco.Text.Trim))
            dapCdx.Fill(dasCdx, "tabCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tabCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try

        davCdxIni = davCdx
        ' During Load, bLoad suppresses the filter; when called from Proceso_cancelar, Filtrar_Cdx
        ' runs if the index changes.
        cmbRep.SelectedIndex = 0
    End Sub

    Private Sub Inicializar_Campos()
        Inicializar_CamposTxt()
    End Sub

    ''' <summary>
    ''' intMax must be set before this is called, because it becomes the bar's Maximum.
    ''' </summary>
    Private Sub Parametros_ProgressBar()
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    Private Sub Nombre_Mes()
        ' Only 1 to 12 set a name; any other value leaves modNomMes as it was.
        Select Case Val(modMesOpe)
            Case 1 : modNomMes = "Enero"
            Case 2 : modNomMes = "Febrero"
            Case 3 : modNomMes = "Marzo"
            Case 4 : modNomMes = "Abril"
            Case 5 : modNomMes = "Mayo"
            Case 6 : modNomMes = "Junio"
            Case 7 : modNomMes = "Julio"
            Case 8 : modNomMes = "Agosto"
            Case 9 : modNomMes = "Septiembre"
            Case 10 : modNomMes = "Octubre"
            Case 11 : modNomMes = "Noviembre"
            Case 12 : modNomMes = "Diciembre"
        End Select
    End Sub

    ''' <summary>
    ''' Stores the month's last day as text. February checks (year − 1900) Mod 4, so modAno "2024"
    ''' gives 124 Mod 4 = 0 and "29", while "2023" gives "28".
    ''' </summary>
    Private Sub Calcular_UltDia()
        Select Case Val(modMesOpe)
            Case 1, 3, 5, 7, 8, 10, 12 : modDia = "31"
            Case 4, 6, 9, 11 : modDia = "30"
            Case 2
                If ((Val(modAno) - 1900) Mod 4) = 0 Then
                    modDia = "29"
                Else
                    modDia = "28"
                End If
        End Select
    End Sub

End Class
