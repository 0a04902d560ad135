' Shows the reconciled movements of one bank account for a single report type, with the totals
' that go to a print dialog. On load it finds the Program Files folder, fills cmbBan with logo
' file names, binds grdCdx to vwCba, and takes the report type from modTip. When txtBco holds a
' full-length key, Leer_CtaBco reads the CbaBco row and, through Leer_SaldoEnBancos, the CbaSal
' balances for modMesOpe. Leer_Libros then fills davCdx from vwCba for that bank and type, and
' Exhibe_Totales sums the rows into labels. Printing copies label values and davCdx into module
' variables, opens frmImp and logs the action; all steps share the form-level fields.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports dllActualizaBDCba
Imports dllActualizaSsKey
Imports dllActualizaSsDat
Imports System.Management

Partial Public Class frmCba_RepMovConc
    Inherits System.Windows.Forms.Form
    '
    Private claExhibeLogo As New claseExhibeLogo
    '
    Dim cnnBDCbaCdx As New SqlConnection
    Dim cnnBDCbaLib As New SqlConnection
    Dim cnnBDCbaBan As New SqlConnection
    Dim cnnBDCbaSal As New SqlConnection
    Dim cnnBDCnt As New SqlConnection
    Dim cnnBDCba As New SqlConnection
    Dim cnnBDCba2 As New SqlConnection
    Dim frmConCatBan As New frmCba_ConsultarBancos
    Dim frmImp As New frmCba_ImpReportes
    Dim dapCba As New SqlDataAdapter
    Dim darCba As SqlDataReader
    Dim cmdCba As New SqlCommand
    '
    Dim davLib As New DataView
    Dim dapLib As New SqlDataAdapter
    Dim dasLib As New DataSet
    Dim datLib As New DataTable
    Dim strLib As String
    Dim cmdLib As New SqlCommand
    Dim darLib As SqlDataReader
    '
    Dim davBan As New DataView
    Dim dapBan As New SqlDataAdapter
    Dim dasBan As New DataSet
    Dim datBan As New DataTable
    Dim strBan As String
    Dim cmdBan As New SqlCommand
    Dim darBan As SqlDataReader
    '
    Dim davCdxIni As New DataView
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    '
    Dim dapCnt As New SqlDataAdapter
    Dim cmdCnt As New SqlCommand
    Dim darCnt As SqlDataReader
    Dim dasCnt As New DataSet
    Dim datCnt As New DataTable
    Dim davCnt As New DataView
    Dim strCnt As String
    Dim dapSal As New SqlDataAdapter
    Dim cmdSal As New SqlCommand
    Dim darSal As SqlDataReader
    Dim dasSal As New DataSet
    Dim strSal As String
    Dim strPrm As String

    Dim cmdDatos As New SqlCommand
    Dim darDatos As SqlDataReader
    Dim strDatos As String
    Dim Respuesta
    Dim ctrlVecMes(12) As CheckBox
    Dim strClave As String = "0001"
    Dim bolExisteRegistro As Boolean
    Dim bolExisteBan As Boolean
    Dim bolNuevoCdx As Boolean
    Dim intI, intK, intMes, intT, intJ, intA, intB, intC As Integer
    Dim strNum, strMes As String
    Dim strMon, strFechaG As String
    Dim decSalIniLib, decSalIniBan As Decimal
    Dim bolErrorNum As Boolean
    Dim bLoad As Boolean = True
    Dim imgLogo As Image
    Dim strPF As String
    Dim intCRI As Integer
    Dim intMax, intSta, intDias As Integer
    Dim intBan, intCon As Integer
    '
    Dim dr1, dr2 As DataRow
    Dim strCtaContab, strDoc, strValor, strTem, strDti As String
    Dim strFiltro As String
    Dim strArch As String
    Dim decSalBan, decSalLib As Decimal
    Dim decDepNoAcr, decCheEnTra As Decimal
    Dim decDepNoCoin, decCarNoCoin As Decimal
    Dim decDep, decChe As Decimal
    Dim decTotDep, decTotChe As Decimal
    Dim decTotDif As Decimal
    Dim decSalIni, decSalFin As Decimal
    Dim decImp As Decimal
    Dim decTotLib, decTotBan As Decimal
    Dim decTotDepNoAcr, decTotCheEnTra As Decimal
    Dim decTotDepNoCoi, decTotCarNoCoi As Decimal
    Dim decDif As Decimal
    Dim decSalLibCon As Decimal
    Dim DecDepNoConc, DecCgoNoConc As Decimal
    Dim objValor(2) As Object
    Dim strSelCarp As String
    Dim strTipX As String
    '
    Dim decDepL, decCheL As Decimal
    Dim decDepB, decCheB As Decimal
    Dim decLib, decBan As Decimal
    Dim datFecL, datFecB, datFec As Date
    Dim strMesL, strCtaL, strDesL, strNomL, strPolL, strRefL As String
    Dim strErpL, strTrfL As String
    Dim strMesB, strCtaB, strDesB, strNomB, strPolB, strRefB As String
    Dim strErpB, strTrfB As String
    Dim strCta, strDes, strNom, strPol, strRef As String
    Dim strErp, strSta As String
    Dim strTip As String
    Dim strRefLib As String
    ''' <summary>
    ''' Holds a string from CbaBco column 11; when that column is missing, NULL or empty it defaults
    ''' to twelve "0" characters.
    ''' </summary>
    Dim strVecAud As String
    '
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order matters: strPF must be set before Proceso_CargarLogos builds logo paths, and
    ''' Carga_FormatoCdx binds the grid before the report type and bank are applied.
    ''' </summary>
    Private Sub frmCba_RepMovConc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        '
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        '
        bLoad = True
        Proceso_CargarLogos()
        Inicializar_CamposTxt()
        ' Binds the grid to the vwCba rows whose aMesL equals "99", which gives it its columns
        ' before a bank is chosen; it also sets cmbRep to index 0, and the Select Case below then
        ' overrides that.
        Carga_FormatoCdx()
        lblNomMes.Text = modNomMes
        txtBco.Enabled = True
        txtBco.Text = ""
        ' modTip 0 selects deposits (strTipX "1") and modTip 1 selects cheques (strTipX "2"). With
        ' any other value cmbRep keeps index 0 and strTipX stays Nothing, so Leer_Libros sends
        ' DBNull for @Tip.
        Select Case modTip
            Case 0
                cmbRep.SelectedIndex = 0
                strTipX = 1
                Me.Text = "Sistema de Conciliación Bancaria  -  Depósitos Conciliados"
            Case 1
                cmbRep.SelectedIndex = 1
                strTipX = 2
                Me.Text = "Sistema de Conciliación Bancaria  -  Cheques Conciliados"
        End Select
        ' Printing stays off until a bank's rows are loaded; Activa_Imprimir enables it once
        ' davCdx has rows.
        tbaPrincipal.Buttons(4).Enabled = False
        cmbRep.Enabled = False
        bLoad = False
        '
        If modBan = "1" Then
            txtBco.Text = modBco
            tbaPrincipal.Buttons(2).Enabled = False
        Else
            txtBco.Focus()
        End If
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Only button index 2 (cancel) and index 4 (print) act; clicks on other buttons fall
        ' through the Select Case.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2 '---->cancelar
                Proceso_cancelar()
            Case 4 '---->imprimir
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' Each label is converted in its own Try, so a blank label (as left by
                ' Inicializar_CamposTxt) or a non-numeric one becomes 0 and does not stop the
                ' print. For example, lblSalBan showing "12,345.67" converts back to 12345.67
                ' under a culture with a comma group separator and a dot decimal.
                Try
                    modDecSalBan = CType(lblSalBan.Text, Decimal)
                Catch ex As Exception
                    modDecSalBan = 0
                End Try
                Try
                    modDecDepNoAcr = lblTotDepNoAcr.Text
                Catch ex As Exception
                    modDecDepNoAcr = 0
                End Try
                Try
                    modDecCheEnTra = lblTotCheEnTra.Text
                Catch ex As Exception
                    modDecCheEnTra = 0
                End Try
                Try
                    modDecDepNoConc = CType(lblTotDepNoCoi.Text, Decimal)
                Catch ex As Exception
                    modDecDepNoConc = 0
                End Try
                Try
                    modDecCgoNoConc = CType(lblTotCarNoCoi.Text, Decimal)
                Catch ex As Exception
                    modDecCgoNoConc = 0
                End Try
                Try
                    modDecSalLib = CType(lblSalLib2.Text, Decimal)
                Catch ex As Exception
                    modDecSalLib = 0
                End Try
                ' Builds the report header from the bank key, name, account and the selected
                ' report item. For example "001", "Norte", "4455" and item "Depósitos" give "001
                ' Norte,  Cta:4455,   :: Depósitos ::".
                modEncabezado = txtBco.Text.Trim & " " & lblNomBco.Text.Trim & _
                    ",  Cta:" & lblCtaBco.Text.Trim & ",   :: " & cmbRep.SelectedItem & " ::"
                Try
                    decSalLibCon = CType(lblSalLib.Text, Decimal)
                Catch ex As Exception
                    decSalLibCon = 0
                End Try
                ' chkRep chooses between report layouts 7 and 9, which reach frmImp through
                ' modRep.
                If chkRep.Checked Then
                    modRep = 7
                Else
                    modRep = 9
                End If
                modMensaje = ""
                ' frmImp receives the same DataView object the grid uses, so it sees the current
                ' aTip, aFec, aRef sort order.
                modDataView = davCdx
                frmImp.ShowDialog()
                ' Runs after the modal dialog closes. The activity text is cut to its first 200
                ' characters (Mid returns shorter strings whole) before Registra_seguridad records
                ' it with type "R".
                strTipo = "R"
                strActividad = "Reporte: Conciliación Bancaria " & lblNomMes.Text.Trim & _
                    ", " & modEncabezado.Trim
                strActividad = Mid(strActividad, 1, 200)
                Registra_seguridad()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Select
    End Sub

    Private Sub txtBco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        ' Acts only when the key reaches MaxLength characters, so partial typing does nothing. The
        ' sort is set before Finalizar_Grid so that the "last row" it selects is last in aTip,
        ' aFec, aRef order.
        If Len(txtBco.Text) = txtBco.MaxLength Then
            Leer_CtaBco()
            If bolExisteBan Then
                ErrorProv.SetError(txtBco, "")
                Leer_Libros()
                davCdx.Sort = "aTip, aFec, aRef"
                Activa_Imprimir()
                Exhibe_Totales()
                Finalizar_Grid()
                ' Locks the key after a successful load, so further edits cannot reload data until
                ' Proceso_cancelar enables the box again.
                txtBco.Enabled = False
            Else
                Beep()
                ' Leer_CtaBco leaves bolExisteBan False both when no CbaBco row matches and when
                ' the query itself fails, so both cases end here.
                ErrorProv.SetError(txtBco, "No existe el banco")
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        ' Enter or Down pads the key with leading zeros to three characters, so "7" becomes "007".
        ' The change fires TextChanged, which loads the bank when three equals MaxLength; an empty
        ' box just keeps the focus.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtBco.Text) <> 0 Then
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") & txtBco.Text
                Exit Sub
            Else
                txtBco.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Enter, Tab and Escape characters are swallowed so they are not inserted into the box.
        ' Otherwise only digits and control characters such as Backspace get through.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' The catalog dialog returns its choice in modClaveBan; an empty value means nothing was
        ' picked. A key, once assigned to txtBco, goes through the TextChanged load.
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
        End If
    End Sub

    ''' <summary>
    ''' Reads the first CbaBco row for the key by column ordinal: 1 name, 3 account, 4 accounting
    ''' account, 5 currency flag, 7 logo file, 8 and 9 initial balances, 10 intBan, 11 strVecAud.
    ''' Each column has its own Try, so a NULL or wrongly typed value falls back to a default
    ''' instead of aborting the read.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False
            dasBan.Clear()
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = @Bco"
            cmdBan = New SqlClient.SqlCommand(strBan, cnnBDCba)
            cmdBan.Parameters.AddWithValue("@Bco", ValorParametro(txtBco.Text))
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
            darBan = cmdBan.ExecuteReader()
            If darBan.HasRows Then
                If darBan.Read Then
                    Try
                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch ex As Exception
                        lblNomBco.Text = ""
                    End Try
                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch ex As Exception
                        lblCtaBco.Text = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch ex As Exception
                        strCtaContab = "0"
                    End Try
                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch ex As Exception
                        strMon = "0"
                    End Try
                    ' Currency flag "0" marks a peso account in blue and "1" a dollar account in
                    ' green; any other value leaves the labels' previous text and colors.
                    Select Case strMon
                        Case "0"
                            lblCta.Text = "Cta Pesos"
                            lblCta.ForeColor = System.Drawing.Color.Blue
                            lblCtaBco.ForeColor = System.Drawing.Color.Blue
                        Case "1"
                            lblCta.Text = "Cta Dólares"
                            lblCta.ForeColor = System.Drawing.Color.Green
                            lblCtaBco.ForeColor = System.Drawing.Color.Green
                    End Select
                    Try
                        ' The previous logo is detached from the picture box and disposed before
                        ' loading another, which releases the file Image.FromFile holds open. If
                        ' the file name from column 7 is not in cmbBan, IndexOf gives -1,
                        ' SelectedItem is Nothing, the path ends in "\" and the Catch leaves no
                        ' logo.
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                        End If
                        strBan = darBan.GetString(7).Trim
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch ex As Exception
                        imgLogo = Nothing
                    End Try
                    Try
                        decSalIniLib = darBan.GetDecimal(8)
                    Catch ex As Exception
                        decSalIniLib = 0
                    End Try
                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch ex As Exception
                        decSalIniBan = 0
                    End Try
                    ' Runs while darBan is still open, so it uses its own connection, cnnBDCbaSal;
                    ' an open reader blocks further commands on cnnBDCba.
                    Leer_SaldoEnBancos()
                    Try
                        ' intBan is filled from a string column; a non-numeric or NULL value
                        ' raises an error and gives 0.
                        intBan = darBan.GetString(10).Trim
                    Catch ex As Exception
                        intBan = 0
                    End Try
                    Try
                        strVecAud = darBan.GetString(11).Trim
                    Catch ex As Exception
                        strVecAud = StrDup(12, "0")
                    End Try
                    ' An empty column 11 is treated like a NULL one and gets the same twelve-zero
                    ' default.
                    If Len(strVecAud) = 0 Then
                        strVecAud = StrDup(12, "0")
                    End If
                    ' Set only after every column has been read; an exception in the outer Try
                    ' skips it, so the caller reports the bank as missing.
                    bolExisteBan = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Connections are closed and disposed on every call, so each reader sets
            ' ConnectionString again just before Open.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the stored balances for the bank and the month in modMesOpe: column 2 is the book
    ''' balance and column 3 the bank balance. With no matching row or a failed query both stay 0,
    ''' and the labels below still show "0.00" because they are set after the Finally block.
    ''' </summary>
    Private Sub Leer_SaldoEnBancos()
        Try
            decSalLib = 0
            decSalBan = 0
            dasSal.Clear()
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()
            strSal = "SELECT * FROM CbaSal WHERE CbaSal_Bco = @Bco AND " & _
                "CbaSal_Mes = @Mes"
            cmdSal = New SqlClient.SqlCommand(strSal, cnnBDCbaSal)
            cmdSal.Parameters.AddWithValue("@Bco", ValorParametro(txtBco.Text))
            cmdSal.Parameters.AddWithValue("@Mes", ValorParametro(modMesOpe))
            dapSal.SelectCommand = New SqlClient.SqlCommand(strSal, cnnBDCbaSal)
            darSal = cmdSal.ExecuteReader()
            If darSal.HasRows Then
                If darSal.Read Then
                    Try
                        decSalLib = darSal.GetDecimal(2)
                    Catch ex As Exception
                        decSalLib = 0
                    End Try
                    Try
                        decSalBan = darSal.GetDecimal(3)
                    Catch ex As Exception
                        decSalBan = 0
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
        ' lblSalLib2 keeps the stored book balance that printing sends as modDecSalLib. decSalLib
        ' itself is later replaced by the figure Exhibir_Totales computes for lblSalLib.
        lblSalLib2.Text = Format(decSalLib, "#,##0.00")
        lblSalban2.Text = Format(decSalBan, "#,##0.00")
        lblSalBan.Text = Format(decSalBan, "#,##0.00")
    End Sub

    ''' <summary>
    ''' Empties every total label, which the print handler then reads as 0. It sets bolNuevoCdx so
    ''' the next Finalizar_Grid selects the last row, and updates the print button for whatever
    ''' davCdx holds now.
    ''' </summary>
    Private Sub Inicializar_CamposTxt()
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
        cmbRep.Enabled = False
        Activa_Imprimir()
        bolNuevoCdx = True
    End Sub

    ''' <summary>
    ''' A blank value becomes the bare SQL word NULL. Any other value has its single quotes doubled,
    ''' is trimmed and wrapped in quotes, so O'Hara becomes 'O''Hara'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' Nothing or whitespace-only text is sent as DBNull; any other text is sent trimmed, so " 7 "
    ''' becomes "7".
    ''' </summary>
    Private Function ValorParametro(ByVal strValor As String) As Object
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            Return DBNull.Value
        End If
        Return strValor.Trim
    End Function

    Private Sub Proceso_CargarLogos()
        Try
            ' Dir with a pattern returns the first matching .jpg name, and each Dir() call with no
            ' argument returns the next one; an empty string ends the list. Any error, such as a
            ' missing folder, is swallowed, and cmbBan keeps whatever names were already added.
            strBan = strPF & modPathDirSie & modPathDirLog & "\" & "*.jpg"
            strBan = Dir(strBan)      ' Recupera la primera entrada.
            If Len(strBan) <> 0 Then
                cmbBan.Items.Add(strBan)
                Do While Len(strBan) <> 0
                    strBan = Dir()       ' Obtiene el nombre siguiente.
                    If strBan = "" Then
                        Exit Do
                    Else
                        cmbBan.Items.Add(strBan)
                    End If
                Loop
            End If
            cmbBan.Text = ""
        Catch eEx As Exception
        End Try
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick, grdCdx.Click
        ' Clicks with no current row (-1) are ignored; otherwise the whole current row is
        ' highlighted.
        intCRI = grdCdx.CurrentRowIndex
        If grdCdx.CurrentRowIndex = -1 Then Exit Sub
        grdCdx.CurrentRowIndex = intCRI
        grdCdx.Select(grdCdx.CurrentRowIndex)
    End Sub

    Private Sub Activa_Imprimir()
        ' Printing needs at least one row in davCdx.
        If davCdx.Count > 0 Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    Private Sub Finalizar_Grid()
        ' A fresh load selects the last row; otherwise the current row is selected again. The flag
        ' is then set back to True, so the next call treats the grid as freshly loaded unless it
        ' is changed first.
        If bolNuevoCdx Then    '---->indica Grid completo con último reg seleccionado
            If davCdx.Count > 0 Then
                grdCdx.CurrentRowIndex = davCdx.Count - 1
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        Else
            If davCdx.Count > 0 Then
                grdCdx.Select(grdCdx.CurrentRowIndex)
            End If
        End If
        bolNuevoCdx = True
    End Sub

    Private Sub Exhibe_Totales()
        decTotDep = 0
        decTotChe = 0
        decTotDepNoAcr = 0
        decTotCheEnTra = 0
        decTotCheEnTra = 0
        decTotCarNoCoi = 0
        ' Walks the rows by moving the grid's current row, so the grid ends up on the last row. A
        ' NULL or missing aTip, aLib or aBan reads as "" or 0.
        For intT = 0 To davCdx.Count - 1
            grdCdx.CurrentRowIndex = intT
            Try
                strTip = davCdx.Item(grdCdx.CurrentRowIndex)("aTip")
            Catch ex As Exception
                strTip = ""
            End Try
            Try
                decLib = davCdx.Item(grdCdx.CurrentRowIndex)("aLib")
            Catch ex As Exception
                decLib = 0
            End Try
            Try
                decBan = davCdx.Item(grdCdx.CurrentRowIndex)("aBan")
            Catch ex As Exception
                decBan = 0
            End Try
            Select Case strTip
                ' Type 3 adds aLib minus aBan, so aLib 500 with aBan 0 adds +500; type 4 adds aBan
                ' minus aLib, so aLib 200 with aBan 0 adds -200; type 6 adds aBan minus aLib.
                ' Other types add nothing to these totals.
                Case "3"   '----->No acreditado
                    decTotDepNoAcr = decTotDepNoAcr + decLib - decBan
                Case "4"   '----->Cheques en tránsito
                    decTotCheEnTra = decTotCheEnTra + decBan - decLib
                Case "5"   '----->Depósitos no conciliados
                    decTotCheEnTra = decTotDepNoCoi + decLib - decBan
                Case "6"   '----->Cargos no conciliados
                    decTotCarNoCoi = decTotCarNoCoi + decBan - decLib
            End Select
        Next
        Exhibir_Totales()
    End Sub

    Private Sub Exhibir_Totales()
        ' The reconciled book balance is the bank balance plus the four adjustments. For example,
        ' a bank balance of 10,000 with +500 not credited and -200 in transit gives 10,300, and
        ' modDecMov holds only the adjustments, 300.
        decSalLib = decSalBan + decTotDepNoAcr + decTotCheEnTra + decTotDepNoCoi + decTotCarNoCoi
        modDecMov = decTotDepNoAcr + decTotCheEnTra + decTotDepNoCoi + decTotCarNoCoi
        ' Negative amounts are shown in red and all others in black.
        If decSalBan < 0 Then
            lblSalBan.ForeColor = System.Drawing.Color.Red
        Else
            lblSalBan.ForeColor = System.Drawing.Color.Black
        End If
        If decTotDepNoAcr < 0 Then
            lblTotDepNoAcr.ForeColor = System.Drawing.Color.Red
        Else
            lblTotDepNoAcr.ForeColor = System.Drawing.Color.Black
        End If
        If decTotCheEnTra < 0 Then
            lblTotCheEnTra.ForeColor = System.Drawing.Color.Red
        Else
            lblTotCheEnTra.ForeColor = System.Drawing.Color.Black
        End If
        If decTotDepNoCoi < 0 Then
            lblTotDepNoCoi.ForeColor = System.Drawing.Color.Red
        Else
            lblTotDepNoCoi.ForeColor = System.Drawing.Color.Black
        End If
        If decTotCarNoCoi < 0 Then
            lblTotCarNoCoi.ForeColor = System.Drawing.Color.Red
        Else
            lblTotCarNoCoi.ForeColor = System.Drawing.Color.Black
        End If
        If decSalLib < 0 Then
            lblSalLib.ForeColor = System.Drawing.Color.Red
        Else
            lblSalLib.ForeColor = System.Drawing.Color.Black
        End If
        lblSalBan.Text = Format(decSalBan, "#,##0.00")
        lblTotDepNoAcr.Text = Format(decTotDepNoAcr, "#,##0.00")
        lblTotCheEnTra.Text = Format(decTotCheEnTra, "#,##0.00")
        lblTotDepNoCoi.Text = Format(decTotDepNoCoi, "#,##0.00")
        lblTotCarNoCoi.Text = Format(decTotCarNoCoi, "#,##0.00")
        lblSalLib.Text = Format(decSalLib, "#,##0.00")
        ' lblTot shows the number of rows in davCdx.
        lblTot.Text = davCdx.Count.ToString
    End Sub

    Private Sub Proceso_cancelar()
        ' Rebinds the grid as on load and unlocks the key. Clearing the text fires TextChanged
        ' with length 0, so nothing is loaded until a new key is entered.
        Inicializar_CamposTxt()
        Carga_FormatoCdx()
        txtBco.Enabled = True
        txtBco.Text = ""
        txtBco.Focus()
    End Sub

    Private Sub Leer_Libros()
        Try
            ' Clearing the DataSet before Fill keeps rows of a previous bank or type from piling
            ' up in tabCdx. The query keeps only rows whose aBco matches the key and whose aTip
            ' equals strTipX.
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwCba " & _
                    " WHERE aBco = @Bco AND aTip = @Tip"
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Bco", ValorParametro(txtBco.Text))
            dapCdx.SelectCommand.Parameters.AddWithValue("@Tip", ValorParametro(strTipX))
            ' Unbound while filling: Mono's read-only grid breaks when its empty table gets rows.
            grdCdx.DataSource = Nothing
            dapCdx.Fill(dasCdx, "tabCdx")
            davCdx = New DataView
            ' The grid shows the table's DefaultView, and the sort set in txtBco_TextChanged
            ' applies to this view. If Fill fails, the message is shown, the grid stays unbound
            ' and davCdx keeps its earlier view.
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

    Private Sub Carga_FormatoCdx()
        ' strClave becomes "99", the aMesL value used to load the starting grid contents.
        strClave = StrDup(2, "9")
        Try
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            strCdx = "SELECT * FROM vwCba" & _
                " WHERE aMesL  = @Mes"
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.SelectCommand.Parameters.AddWithValue("@Mes", ValorParametro(strClave))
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
        ' Resets the report selector to its first item every time the grid is rebound.
        cmbRep.SelectedIndex = 0
    End Sub

    Private Sub Parametros_ProgressBar()
        ' Sets up PBar1 to count from 0 to intMax in steps of 1, so intMax must be set before this
        ' call.
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub

    Private Sub Nombre_Mes()
        ' Val turns "03" into 3, which gives "Marzo"; values outside 1 to 12 leave modNomMes
        ' unchanged.
        Select Case Val(modMesOpe)
            Case 1
                modNomMes = "Enero"
            Case 2
                modNomMes = "Febrero"
            Case 3
                modNomMes = "Marzo"
            Case 4
                modNomMes = "Abril"
            Case 5
                modNomMes = "Mayo"
            Case 6
                modNomMes = "Junio"
            Case 7
                modNomMes = "Julio"
            Case 8
                modNomMes = "Agosto"
            Case 9
                modNomMes = "Septiembre"
            Case 10
                modNomMes = "Octubre"
            Case 11
                modNomMes = "Noviembre"
            Case 12
                modNomMes = "Diciembre"
        End Select
    End Sub

    Private Sub Calcular_UltDia()
        ' Gives the last day of modMesOpe. February gets 29 when modAno minus 1900 divides by 4
        ' and 28 otherwise; months outside 1 to 12 leave modDia unchanged.
        Select Case Val(modMesOpe)
            Case 1, 3, 5, 7, 8, 10, 12
                modDia = 31
            Case 4, 6, 9, 11
                modDia = 30
            Case 2
                'checa si es bisiesto
                If ((Val(modAno) - 1900) Mod 4) = 0 Then
                    modDia = 29
                Else
                    modDia = 28
                End If
        End Select
    End Sub

End Class
