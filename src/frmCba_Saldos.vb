' Maintains a bank account's twelve monthly figures: book balance, bank balance and exchange rate.
' Entering or picking a bank code loads the account from CbaBco and recomputes the operating
' month's bank and book balances from the CbaBan and CbaLib movements. It then reads the twelve
' CbaSal rows into the decLib, decBan and decTc arrays and shows them in the L, B and T text
' boxes. Edits flow back through the LostFocus handlers and Cargar_Saldos. The toolbar either
' saves them with one UPDATE per month, or saves and then prints a report built from the vwSal
' view. Each routine sets a form-level connection's ConnectionString, opens it, and closes and
' disposes it again, and every value goes into the SQL text as a literal built by PreparaStr.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Public Class frmCba_Saldos
    Dim claExhibeLogo As New AlviRel.claseExhibeLogo
    Dim frmConCatBan As New frmCba_ConsultarBancos
    ''' <summary>
    ''' Shared by Leer_CtaBco, Leer_Saldos, Grabar_Saldos, Leer_Ban and the Actualiza_datos
    ''' routines. Each user closes and disposes it when done, so each one sets ConnectionString
    ''' again before calling Open.
    ''' </summary>
    Dim cnnBDCbaSal As New SqlConnection
    Dim cnnBDSum As New SqlConnection
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim frmImp As New frmCba_ImpReportes
    Dim dapSal As New SqlDataAdapter
    Dim cmdSal As New SqlCommand
    Dim darSal As SqlDataReader
    Dim dasSal As New DataSet
    Dim strSal As String
    Dim cnnBDCba As New SqlConnection
    Dim cnnBDCbaCdx As New SqlConnection
    Dim dapCba As New SqlDataAdapter
    Dim darCba As SqlDataReader
    Dim cmdCba As New SqlCommand
    Dim davCdx As New DataView
    Dim dapCdx As New SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    Dim dapBan As New SqlDataAdapter
    Dim cmdBan As New SqlCommand
    Dim darBan As SqlDataReader
    Dim dasBan As New DataSet
    Dim strBan As String
    Dim strPrm As String
    Dim cmdDatos As New SqlCommand
    Dim darDatos As SqlDataReader
    Dim strDatos As String
    Dim ctrlVecMes(12) As CheckBox
    Dim strClave As String = "0001"
    Dim bolExisteRegistro As Boolean
    Dim bolExisteBan As Boolean
    Dim intI As Integer
    Dim intK As Integer
    Dim intMes As Integer
    Dim strNum As String
    Dim strMes As String
    Dim strMon As String
    ''' <summary>
    ''' Month-indexed arrays: slot n holds month n, for 1 to 12, and slot 0 is never read. decLib
    ''' holds book balances, decBan holds bank balances and decTc holds exchange rates.
    ''' </summary>
    Dim decLib(12) As Decimal
    Dim decBan(12) As Decimal
    Dim decTc(12) As Decimal
    Dim decSalIni As Decimal
    Dim decSalIniBan As Decimal
    ''' <summary>
    ''' Filled by Carga_Controles so that loops can reach a month's box by number; for example,
    ''' txtLib(3) is L03, txtBan(3) is B03 and txtTc(3) is T03.
    ''' </summary>
    Dim txtLib(12) As TextBox
    Dim txtBan(12) As TextBox
    Dim txtTc(12) As TextBox
    Dim bolErrorNum As Boolean
    ''' <summary>
    ''' Holds the logo now on display so that Leer_CtaBco can dispose it before loading the next
    ''' one. Image.FromFile keeps its file open until the image is disposed.
    ''' </summary>
    Dim imgLogo As Image
    Dim strPF As String
    Dim strMesOpe As String
    ''' <summary>
    ''' Reused by Actualizar_saldos, first for the bank closing balance and then for the book
    ''' closing balance.
    ''' </summary>
    Dim decSalFinEcb As Decimal
    Dim decDep As Decimal
    Dim decChe As Decimal
    Dim decTot As Decimal
    Dim decSalIniLib As Decimal

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub frmCba_Saldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A 64-bit process reports AMD64 and is sent to the x86 program files folder. Otherwise
        ' the plain program files variable is used, so logo paths are built from the 32-bit
        ' install folder in both cases.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        ' ***** logotipo
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' Carga_Controles must run before Inicializar_CamposTxt, which loops over txtLib, txtBan
        ' and txtTc and needs them filled. Proceso_CargarLogos fills cmbBan before any bank lookup
        ' tries to find its logo name there.
        Carga_Controles()
        Proceso_CargarLogos()
        Inicializar_CamposTxt()
        ActivarInactivar(False)
        txtBco.Enabled = True
        txtBco.Text = ""
        ' The save button (toolbar index 4) is enabled when the first or second character of
        ' modVecCba is "1".
        If Mid(modVecCba, 1, 1) = "1" Then
            tbaPrincipal.Buttons(4).Enabled = True
        ElseIf Mid(modVecCba, 2, 1) = "1" Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
        ' When modBan is "1", all three grids stay disabled.
        If modBan = "1" Then
            grdLib.Enabled = False
            grdBan.Enabled = False
            grdTc.Enabled = False
        End If
        If Mid(modVecCba, 1, 1) = "1" Then
            grdLib.Enabled = False
        End If
        If Mid(modVecCba, 1, 1) = "1" Then
            grdBan.Enabled = False
        End If
        txtBco.Focus()
    End Sub

    ''' <summary>
    ''' Toolbar actions are chosen by button position: index 2 clears the form for a new bank, index
    ''' 4 saves, and index 6 saves and prints.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                Inicializar_CamposTxt()
                ActivarInactivar(False)
                txtBco.Enabled = True
                txtBco.Text = ""
                txtBco.Focus()
            Case 4
                ' Any exception in saving or logging is shown, and the form is cleared only when
                ' the save and the log went through.
                Try
                    Grabar_Saldos()
                    ' strTipo and strActividad are assigned just before Registra_seguridad is
                    ' called. The text names the bank code, the bank name and the account.
                    strTipo = "M"
                    strActividad = "Modificación: Saldos. " _
                                    & "Banco " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & " " & lblCtaBco.Text.Trim & " " & lblCtaBco.Text.Trim
                    Registra_seguridad()
                    Inicializar_CamposTxt()
                    ActivarInactivar(False)
                    txtBco.Enabled = True
                    txtBco.Text = ""
                    txtBco.Focus()
                Catch oExcep As Exception
                    MessageBox.Show(oExcep.Message.ToString)
                End Try
            Case 6
                Cursor.Current = Cursors.WaitCursor
                Try
                    ' The report's inputs travel through module fields (modRep, modBco and
                    ' modDataView), which are all set before frmImp opens as a modal dialog.
                    modRep = 4
                    ' Saving first writes any on-screen edits to CbaSal before the report data is
                    ' loaded.
                    Grabar_Saldos()
                    Carga_FormatoCdx()
                    modBco = "Banco: " & txtBco.Text.Trim & " " & lblNomBco.Text.Trim
                    modBco = modBco & ",  Cuenta: " & lblCtaBco.Text.Trim & " " & lblCta.Text.Trim
                    ' davCdx is the default view of the table that Carga_FormatoCdx just filled.
                    modDataView = davCdx
                    frmImp.ShowDialog()
                    strTipo = "R"
                    strActividad = "Reporte: Saldos " & modNomMes.Trim & ". Bco:" & txtBco.Text.Trim & " " & lblNomBco.Text.Trim & " " & lblCtaBco.Text.Trim
                    Registra_seguridad()
                Catch oExcep As Exception
                    MessageBox.Show(oExcep.Message.ToString)
                End Try
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    Private Sub txtBco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBco.TextChanged
        ' The lookup runs only once the code is as long as the box's MaxLength. Shorter text,
        ' including the empty string written by Inicializar_CamposTxt, does nothing.
        If Len(txtBco.Text) = txtBco.MaxLength Then
            Leer_CtaBco()
            If bolExisteBan Then
                ' Actualizar_saldos rewrites the operating month's CbaSal row before Leer_Saldos
                ' reads all twelve rows, so the grid shows the recomputed values.
                Actualizar_saldos()
                ErrorProv.SetError(txtBco, "")
                ' Defaults are set before the read, so a month with no CbaSal row shows 0.00 for
                ' both balances and 1.0000 for the rate.
                Inicializar_Saldos()
                ActivarInactivar(True)
                Leer_Saldos()
                Exhibe_Saldos()
                ' The book grid stays enabled only when the first character of modVecCba is "1",
                ' and the bank grid only when the second is "1".
                If Mid(modVecCba, 1, 1) <> "1" Then
                    grdLib.Enabled = False
                End If
                If Mid(modVecCba, 2, 1) <> "1" Then
                    grdBan.Enabled = False
                End If
                txtBco.Enabled = False
                ' When modBan is "1" the form is read-only: every grid is disabled and only
                ' printing is offered.
                If modBan = "1" Then
                    ActivarInactivar(False)
                    tbaPrincipal.Buttons(4).Enabled = False
                    tbaPrincipal.Buttons(6).Enabled = True
                Else
                    If modBan = 1 Then
                        tbaPrincipal.Buttons(4).Enabled = False
                    Else
                        tbaPrincipal.Buttons(4).Enabled = True
                    End If
                    tbaPrincipal.Buttons(6).Enabled = True
                End If
                ' This check runs last, so the modVecCba flags decide the save button's final
                ' state, whatever the modBan branch set before it.
                If Mid(modVecCba, 1, 1) = "1" Then
                    tbaPrincipal.Buttons(4).Enabled = True
                ElseIf Mid(modVecCba, 2, 1) = "1" Then
                    tbaPrincipal.Buttons(4).Enabled = True
                Else
                    tbaPrincipal.Buttons(4).Enabled = False
                End If
                L01.Focus()
            Else
                ' For an unknown code, the error provider marks the box and the focus stays there
                ' for another try.
                Beep()
                ErrorProv.SetError(txtBco, "No existe el banco")
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBco.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Len returns a number, and any nonzero length counts as True.
            If Len(txtBco.Text) Then
                ' Left-pads the code with zeros to three characters, so 7 becomes 007. The change
                ' raises TextChanged, which does the lookup if three is the box's MaxLength.
                txtBco.Text = StrDup(3 - Len(txtBco.Text), "0") & txtBco.Text
            Else
                txtBco.Focus()
            End If
        End If
    End Sub

    Private Sub txtBco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBco.KeyPress
        ' Enter, Tab and Escape are swallowed. Digits and the other control keys, such as
        ' Backspace, are let through, and any other key is discarded.
        If e.KeyChar = Chr(13) Or e.KeyChar = vbTab Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        frmConCatBan.ShowDialog()
        ' modClaveBan holds the code picked in the catalog dialog. Assigning it to txtBco raises
        ' TextChanged, which does the lookup.
        If modClaveBan = "" Then
            txtBco.Focus()
        Else
            txtBco.Text = modClaveBan
            L01.Focus()
        End If
    End Sub

    Private Sub L01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L01.LostFocus
        ' This pattern repeats in L01 to L12: the text is parsed with the current culture,
        ' anything that does not parse becomes 0, and the box is rewritten with group separators
        ' and two decimals. Under a culture with a comma group separator and a point decimal,
        ' 1234.5 shows as 1,234.50 and "abc" shows as 0.00.
        Try
            decLib(1) = CType(L01.Text, Decimal)
        Catch exc As Exception
            decLib(1) = 0.0
        End Try
        L01.Text = Format(decLib(1), "#,##0.00")
    End Sub

    Private Sub L02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L02.LostFocus
        Try
            decLib(2) = CType(L02.Text, Decimal)
        Catch exc As Exception
            decLib(2) = 0.0
        End Try
        L02.Text = Format(decLib(2), "#,##0.00")
    End Sub

    Private Sub L03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L03.LostFocus
        Try
            decLib(3) = CType(L03.Text, Decimal)
        Catch exc As Exception
            decLib(3) = 0.0
        End Try
        L03.Text = Format(decLib(3), "#,##0.00")
    End Sub

    Private Sub L04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L04.LostFocus
        Try
            decLib(4) = CType(L04.Text, Decimal)
        Catch exc As Exception
            decLib(4) = 0.0
        End Try
        L04.Text = Format(decLib(4), "#,##0.00")
    End Sub

    Private Sub L05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L05.LostFocus
        Try
            decLib(5) = CType(L05.Text, Decimal)
        Catch exc As Exception
            decLib(5) = 0.0
        End Try
        L05.Text = Format(decLib(5), "#,##0.00")
    End Sub

    Private Sub L06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L06.LostFocus
        Try
            decLib(6) = CType(L06.Text, Decimal)
        Catch exc As Exception
            decLib(6) = 0.0
        End Try
        L06.Text = Format(decLib(6), "#,##0.00")
    End Sub

    Private Sub L07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L07.LostFocus
        Try
            decLib(7) = CType(L07.Text, Decimal)
        Catch exc As Exception
            decLib(7) = 0.0
        End Try
        L07.Text = Format(decLib(7), "#,##0.00")
    End Sub

    Private Sub L08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L08.LostFocus
        Try
            decLib(8) = CType(L08.Text, Decimal)
        Catch exc As Exception
            decLib(8) = 0.0
        End Try
        L08.Text = Format(decLib(8), "#,##0.00")
    End Sub

    Private Sub L09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L09.LostFocus
        Try
            decLib(9) = CType(L09.Text, Decimal)
        Catch exc As Exception
            decLib(9) = 0.0
        End Try
        L09.Text = Format(decLib(9), "#,##0.00")
    End Sub

    Private Sub L10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L10.LostFocus
        Try
            decLib(10) = CType(L10.Text, Decimal)
        Catch exc As Exception
            decLib(10) = 0.0
        End Try
        L10.Text = Format(decLib(10), "#,##0.00")
    End Sub

    Private Sub L11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L11.LostFocus
        Try
            decLib(11) = CType(L11.Text, Decimal)
        Catch exc As Exception
            decLib(11) = 0.0
        End Try
        L11.Text = Format(decLib(11), "#,##0.00")
    End Sub

    Private Sub L12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles L12.LostFocus
        Try
            decLib(12) = CType(L12.Text, Decimal)
        Catch exc As Exception
            decLib(12) = 0.0
        End Try
        L12.Text = Format(decLib(12), "#,##0.00")
    End Sub

    Private Sub B01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B01.LostFocus
        ' B01 to B12 work like the L boxes but store into decBan for the same month.
        Try
            decBan(1) = CType(B01.Text, Decimal)
        Catch exc As Exception
            decBan(1) = 0.0
        End Try
        B01.Text = Format(decBan(1), "#,##0.00")
    End Sub

    Private Sub B02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B02.LostFocus
        Try
            decBan(2) = CType(B02.Text, Decimal)
        Catch exc As Exception
            decBan(2) = 0.0
        End Try
        B02.Text = Format(decBan(2), "#,##0.00")
    End Sub

    Private Sub B03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B03.LostFocus
        Try
            decBan(3) = CType(B03.Text, Decimal)
        Catch exc As Exception
            decBan(3) = 0.0
        End Try
        B03.Text = Format(decBan(3), "#,##0.00")
    End Sub

    Private Sub B04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B04.LostFocus
        Try
            decBan(4) = CType(B04.Text, Decimal)
        Catch exc As Exception
            decBan(4) = 0.0
        End Try
        B04.Text = Format(decBan(4), "#,##0.00")
    End Sub

    Private Sub B05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B05.LostFocus
        Try
            decBan(5) = CType(B05.Text, Decimal)
        Catch exc As Exception
            decBan(5) = 0.0
        End Try
        B05.Text = Format(decBan(5), "#,##0.00")
    End Sub

    Private Sub B06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B06.LostFocus
        Try
            decBan(6) = CType(B06.Text, Decimal)
        Catch exc As Exception
            decBan(6) = 0.0
        End Try
        B06.Text = Format(decBan(6), "#,##0.00")
    End Sub

    Private Sub B07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B07.LostFocus
        Try
            decBan(7) = CType(B07.Text, Decimal)
        Catch exc As Exception
            decBan(7) = 0.0
        End Try
        B07.Text = Format(decBan(7), "#,##0.00")
    End Sub

    Private Sub B08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B08.LostFocus
        Try
            decBan(8) = CType(B08.Text, Decimal)
        Catch exc As Exception
            decBan(8) = 0.0
        End Try
        B08.Text = Format(decBan(8), "#,##0.00")
    End Sub

    Private Sub B09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B09.LostFocus
        Try
            decBan(9) = CType(B09.Text, Decimal)
        Catch exc As Exception
            decBan(9) = 0.0
        End Try
        B09.Text = Format(decBan(9), "#,##0.00")
    End Sub

    Private Sub B10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B10.LostFocus
        Try
            decBan(10) = CType(B10.Text, Decimal)
        Catch exc As Exception
            decBan(10) = 0.0
        End Try
        B10.Text = Format(decBan(10), "#,##0.00")
    End Sub

    Private Sub B11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B11.LostFocus
        Try
            decBan(11) = CType(B11.Text, Decimal)
        Catch exc As Exception
            decBan(11) = 0.0
        End Try
        B11.Text = Format(decBan(11), "#,##0.00")
    End Sub

    Private Sub B12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B12.LostFocus
        Try
            decBan(12) = CType(B12.Text, Decimal)
        Catch exc As Exception
            decBan(12) = 0.0
        End Try
        B12.Text = Format(decBan(12), "#,##0.00")
    End Sub

    Private Sub T01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T01.LostFocus
        ' T01 to T12 store exchange rates into decTc and show four decimals, so 17.5 becomes
        ' 17.5000.
        Try
            decTc(1) = CType(T01.Text, Decimal)
        Catch exc As Exception
            decTc(1) = 0.0
        End Try
        T01.Text = Format(decTc(1), "#,##0.0000")
    End Sub

    Private Sub T02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T02.LostFocus
        Try
            decTc(2) = CType(T02.Text, Decimal)
        Catch exc As Exception
            decTc(2) = 0.0
        End Try
        T02.Text = Format(decTc(2), "#,##0.0000")
    End Sub

    Private Sub T03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T03.LostFocus
        Try
            decTc(3) = CType(T03.Text, Decimal)
        Catch exc As Exception
            decTc(3) = 0.0
        End Try
        T03.Text = Format(decTc(3), "#,##0.0000")
    End Sub

    Private Sub T04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T04.LostFocus
        Try
            decTc(4) = CType(T04.Text, Decimal)
        Catch exc As Exception
            decTc(4) = 0.0
        End Try
        T04.Text = Format(decTc(4), "#,##0.0000")
    End Sub

    Private Sub T05_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T05.LostFocus
        Try
            decTc(5) = CType(T05.Text, Decimal)
        Catch exc As Exception
            decTc(5) = 0.0
        End Try
        T05.Text = Format(decTc(5), "#,##0.0000")
    End Sub

    Private Sub T06_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T06.LostFocus
        Try
            decTc(6) = CType(T06.Text, Decimal)
        Catch exc As Exception
            decTc(6) = 0.0
        End Try
        T06.Text = Format(decTc(6), "#,##0.0000")
    End Sub

    Private Sub T07_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T07.LostFocus
        Try
            decTc(7) = CType(T07.Text, Decimal)
        Catch exc As Exception
            decTc(7) = 0.0
        End Try
        T07.Text = Format(decTc(7), "#,##0.0000")
    End Sub

    Private Sub T08_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T08.LostFocus
        Try
            decTc(8) = CType(T08.Text, Decimal)
        Catch exc As Exception
            decTc(8) = 0.0
        End Try
        T08.Text = Format(decTc(8), "#,##0.0000")
    End Sub

    Private Sub T09_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T09.LostFocus
        Try
            decTc(9) = CType(T09.Text, Decimal)
        Catch exc As Exception
            decTc(9) = 0.0
        End Try
        T09.Text = Format(decTc(9), "#,##0.0000")
    End Sub

    Private Sub T10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T10.LostFocus
        Try
            decTc(10) = CType(T10.Text, Decimal)
        Catch exc As Exception
            decTc(10) = 0.0
        End Try
        T10.Text = Format(decTc(10), "#,##0.0000")
    End Sub

    Private Sub T11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T11.LostFocus
        Try
            decTc(11) = CType(T11.Text, Decimal)
        Catch exc As Exception
            decTc(11) = 0.0
        End Try
        T11.Text = Format(decTc(11), "#,##0.0000")
    End Sub

    Private Sub T12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T12.LostFocus
        Try
            decTc(12) = CType(T12.Text, Decimal)
        Catch exc As Exception
            decTc(12) = 0.0
        End Try
        T12.Text = Format(decTc(12), "#,##0.0000")
    End Sub

    ''' <summary>
    ''' Looks up the bank whose code is in txtBco and fills the header labels, the currency, the
    ''' logo and the two opening balances. bolExisteBan becomes True only after the row has been
    ''' read through to the end. Any exception is shown in a message box and leaves the flag False.
    ''' </summary>
    Private Sub Leer_CtaBco()
        Try
            bolExisteBan = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            strBan = "SELECT * FROM CbaBco " _
                   & "WHERE CbaBco_Bco = " & PreparaStr(txtBco.Text)
            cmdBan = New SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCba)
            ' Reads CbaBco columns by position: 1 is the bank name, 3 the account, 5 the currency
            ' code, 7 the logo file name, 8 the book opening balance and 9 the bank opening
            ' balance.
            darBan = cmdBan.ExecuteReader()
            If darBan.HasRows Then
                If darBan.Read Then
                    Try
                        lblNomBco.Text = darBan.GetString(1).Trim
                    Catch exc As Exception
                        lblNomBco.Text = ""
                    End Try
                    Try
                        lblCtaBco.Text = darBan.GetString(3).Trim
                    Catch exc As Exception
                        lblCtaBco.Text = ""
                    End Try
                    Try
                        ' A missing or non-text currency column falls back to "0", which is
                        ' treated as pesos.
                        strMon = darBan.GetString(5).Trim
                    Catch exc As Exception
                        strMon = "0"
                    End Try
                    ' "0" gives blue peso labels and sets modMon to 0, and "1" gives green dollar
                    ' labels and sets modMon to 1. Any other code leaves the labels and modMon as
                    ' they were.
                    Select Case strMon
                        Case "0"
                            lblCta.Text = "Cta Pesos"
                            lblCta.ForeColor = Color.Blue
                            lblCtaBco.ForeColor = Color.Blue
                            modMon = 0
                        Case "1"
                            lblCta.Text = "Cta Dólares"
                            lblCta.ForeColor = Color.Green
                            lblCtaBco.ForeColor = Color.Green
                            modMon = 1
                    End Select
                    Try
                        strBan = darBan.GetString(7).Trim
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        ' The picture box lets go of the old image before it is disposed, so it
                        ' never paints a disposed image.
                        If imgLogo IsNot Nothing Then
                            PicLogoBanco.Image = Nothing
                            imgLogo.Dispose()
                        End If
                        ' The stored file name must be one of the names loaded into cmbBan. If it
                        ' is not, SelectedItem is Nothing, the path ends at the folder, FromFile
                        ' throws, and no logo is shown.
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        PicLogoBanco.Image = imgLogo
                    Catch exc As Exception
                        imgLogo = Nothing
                    End Try
                    Try
                        ' The two opening balances are kept in decSalIniLib and decSalIniBan.
                        ' Actualizar_saldos uses them when the operating month is "01".
                        decSalIniLib = darBan.GetDecimal(8)
                    Catch exc As Exception
                        decSalIniLib = 0
                    End Try
                    lblSalIni.Text = Format(Me.decSalIniLib, "#,##0.00")
                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch exc As Exception
                        decSalIniBan = 0
                    End Try
                    lblSalIniBan.Text = Format(Me.decSalIniBan, "#,##0.00")
                    bolExisteBan = True
                End If
            End If
        Catch oExcep As Exception
            MessageBox.Show(oExcep.Message.ToString)
        Finally
            ' Runs whether or not the lookup succeeded. The reader is closed and the shared
            ' connection is closed and disposed, so the next user has to set its ConnectionString
            ' again.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the labels, the logo and all 36 month boxes, and disables the save and print buttons
    ''' until a bank is loaded.
    ''' </summary>
    Private Sub Inicializar_CamposTxt()
        lblSalIni.Text = ""
        lblSalIniBan.Text = ""
        PicLogoBanco.Image = Nothing
        lblCta.Text = "Cuenta"
        txtBco.Text = ""
        lblNomBco.Text = ""
        lblCtaBco.Text = ""
        For intMes = 1 To 12
            txtLib(intMes).Text = ""
            txtBan(intMes).Text = ""
            txtTc(intMes).Text = ""
        Next
        tbaPrincipal.Buttons(4).Enabled = False
        tbaPrincipal.Buttons(6).Enabled = False
    End Sub

    ''' <summary>
    ''' Enables or disables the three grids together. The save button always follows the modVecCba
    ''' flags, whatever bolValor is.
    ''' </summary>
    Private Sub ActivarInactivar(ByVal bolValor As Boolean)
        grdLib.Enabled = bolValor
        grdBan.Enabled = bolValor
        grdTc.Enabled = bolValor
        If Mid(modVecCba, 1, 1) = "1" Then
            tbaPrincipal.Buttons(4).Enabled = True
        ElseIf Mid(modVecCba, 2, 1) = "1" Then
            tbaPrincipal.Buttons(4).Enabled = True
        Else
            tbaPrincipal.Buttons(4).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads one CbaSal row per month for the current bank into the arrays. Columns 2, 3 and 4 hold
    ''' the book balance, the bank balance and the rate. A month with no row keeps the defaults set
    ''' by Inicializar_Saldos.
    ''' </summary>
    Private Sub Leer_Saldos()
        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()
        Try
        For intMes = 1 To 12
            ' Pads the month to two digits for the key, so 3 becomes "03" and 11 stays "11".
            strMes = StrDup(2 - Len(intMes.ToString), "0") & intMes.ToString
            strPrm = "SELECT * FROM CbaSal " _
                    & "WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text.Trim) & " AND " _
                     & "CbaSal_Mes = " & PreparaStr(strMes)
            cmdCba = New SqlCommand(strPrm, cnnBDCba)
            dapCba.SelectCommand = New SqlCommand(strPrm, cnnBDCba)
            darCba = cmdCba.ExecuteReader()
            If darCba.HasRows Then
                If darCba.Read Then
                    Try
                        decLib(intMes) = darCba.GetDecimal(2)
                        decBan(intMes) = darCba.GetDecimal(3)
                        decTc(intMes) = darCba.GetDecimal(4)
                    Catch exc As Exception
                        ' A row whose columns cannot be read as decimals shows an error message,
                        ' and the loop goes on to the next month.
                        MessageBox.Show(exc.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
            cmdCba.Dispose()
            dapCba.Dispose()
            ' The reader is closed inside the loop because the connection can have only one open
            ' reader, and the next month's ExecuteReader needs it free.
            darCba.Close()
        Next
        Finally
            If darCba IsNot Nothing Then darCba.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Resets every month to book 0, bank 0 and rate 1 before a new bank's rows are read.
    ''' </summary>
    Private Sub Inicializar_Saldos()
        For intMes = 1 To 12
            decLib(intMes) = 0
            decBan(intMes) = 0
            decTc(intMes) = 1
        Next
    End Sub

    ''' <summary>
    ''' Copies the arrays into the month boxes, with two decimals for balances and four for rates.
    ''' </summary>
    Private Sub Exhibe_Saldos()
        For intMes = 1 To 12
            txtLib(intMes).Text = Format(decLib(intMes), "#,##0.00")
            txtBan(intMes).Text = Format(decBan(intMes), "#,##0.00")
            txtTc(intMes).Text = Format(decTc(intMes), "#,##0.0000")
        Next
    End Sub

    ''' <summary>
    ''' Reads all 36 boxes back into the arrays, so edits are picked up even if a box still has the
    ''' focus and its LostFocus has not run yet. Unlike Inicializar_Saldos, a rate that does not
    ''' parse becomes 0 here, not 1.
    ''' </summary>
    Private Sub Cargar_Saldos()
        For intMes = 1 To 12
            Try
                decLib(intMes) = CType(Me.txtLib(intMes).Text, Decimal)
            Catch exc As Exception
                decLib(intMes) = 0.0
            End Try
            Try
                decBan(intMes) = CType(Me.txtBan(intMes).Text, Decimal)
            Catch exc As Exception
                decBan(intMes) = 0.0
            End Try
            Try
                decTc(intMes) = CType(Me.txtTc(intMes).Text, Decimal)
            Catch exc As Exception
                decTc(intMes) = 0.0
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs the SQL in strDatos on its own connection, then closes and disposes that connection.
    ''' Failures are shown in a message box and are not thrown again.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Like Actualiza_datos, but it runs on cnnBDCba, which the caller must already have opened;
    ''' the connection is left open for the caller to close.
    ''' </summary>
    Private Sub Actualiza_datos2()
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes all twelve months back to CbaSal on one connection that is opened once, using
    ''' Actualiza_datos2 for each UPDATE. A month with no existing row is left out, because an
    ''' UPDATE does not add rows.
    ''' </summary>
    Private Sub Grabar_Saldos()
        Cargar_Saldos()
        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()
        For intMes = 1 To 12
            strMes = StrDup(2 - Len(intMes.ToString), "0") & intMes.ToString
            Try
                ' Amounts are written as invariant-culture text, so the decimal point is always
                ' "." whatever the user's culture; for example, 1234.5 goes in as '1234.5'. A
                ' decimal's text is never blank, so PreparaStr never turns it into NULL here.
                strPrm = "UPDATE CbaSal SET " _
                        & "CbaSal_Lib = " & PreparaStr(decLib(intMes).ToString(InvariantCulture)) & ", " _
                        & "CbaSal_Ban = " & PreparaStr(decBan(intMes).ToString(InvariantCulture)) & ", " _
                        & "CbaSal_Tc = " & PreparaStr(decTc(intMes).ToString(InvariantCulture)) & " " _
                        & "WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text.Trim) & " AND " _
                        & "CbaSal_Mes = " & PreparaStr(strMes)
                dapCba.UpdateCommand = New SqlCommand(strPrm, cnnBDCba)
                strDatos = strPrm
                Actualiza_datos2()
            Catch oExcepcion As Exception
            Finally
                dapCba.Dispose()
            End Try
        Next
        ' The beep follows the last month's update.
        Beep()
        cnnBDCba.Close()
        cnnBDCba.Dispose()
    End Sub

    ''' <summary>
    ''' Turns a value into an SQL literal: blank or whitespace gives unquoted NULL; anything else is
    ''' trimmed and quoted with single quotes doubled, so O'Neil becomes 'O''Neil'. Callers pass
    ''' amounts as invariant-culture text.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''", 1, -1, CompareMethod.Binary)
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    ''' <summary>
    ''' Connects the designer's month text boxes to the arrays, so the rest of the form can work
    ''' with month numbers instead of control names.
    ''' </summary>
    Private Sub Carga_Controles()
        txtLib(1) = L01
        txtLib(2) = L02
        txtLib(3) = L03
        txtLib(4) = L04
        txtLib(5) = L05
        txtLib(6) = L06
        txtLib(7) = L07
        txtLib(8) = L08
        txtLib(9) = L09
        txtLib(10) = L10
        txtLib(11) = L11
        txtLib(12) = L12
        txtBan(1) = B01
        txtBan(2) = B02
        txtBan(3) = B03
        txtBan(4) = B04
        txtBan(5) = B05
        txtBan(6) = B06
        txtBan(7) = B07
        txtBan(8) = B08
        txtBan(9) = B09
        txtBan(10) = B10
        txtBan(11) = B11
        txtBan(12) = B12
        txtTc(1) = T01
        txtTc(2) = T02
        txtTc(3) = T03
        txtTc(4) = T04
        txtTc(5) = T05
        txtTc(6) = T06
        txtTc(7) = T07
        txtTc(8) = T08
        txtTc(9) = T09
        txtTc(10) = T10
        txtTc(11) = T11
        txtTc(12) = T12
    End Sub

    ''' <summary>
    ''' Fills cmbBan with the names of the .jpg files in the logo folder. Leer_CtaBco finds a bank's
    ''' logo by that name. If anything fails, the exception is dropped and the list stays as far as
    ''' it got.
    ''' </summary>
    Private Sub Proceso_CargarLogos()
        Try
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"
            ' Dir with a pattern returns the first matching name, or "" if there is none. Each
            ' later call to Dir() with no argument returns the next match, and "" when no matches
            ' are left.
            strBan = Dir(strBan)
            If Len(strBan) Then
                cmbBan.Items.Add(strBan)
                Do
                    strBan = Dir()
                    If strBan = "" Then Exit Do
                    cmbBan.Items.Add(strBan)
                Loop While strBan <> ""
            End If
            ' Leaves the combo with no visible selection after filling.
            cmbBan.Text = ""
        Catch oExcep As Exception
        End Try
    End Sub

    Private Sub Carga_FormatoCdx()
        Try
            ' The DataSet is emptied before Fill so that rows from an earlier report for another
            ' bank do not pile up in tblCdx.
            dasCdx.Clear()
            cnnBDCbaCdx.ConnectionString = modstrcnnBDCba
            cnnBDCbaCdx.Open()
            ' Selects the vwSal rows whose aBco column matches the current bank code.
            strCdx = "SELECT * " & "FROM vwSal WHERE aBco  = " & PreparaStr(txtBco.Text)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCbaCdx)
            dapCdx.Fill(dasCdx, "tblCdx")
            davCdx = New DataView
            davCdx = dasCdx.Tables("tblCdx").DefaultView
            grdCdx.DataSource = davCdx
        Catch oExcep As Exception
            MessageBox.Show(oExcep.Message.ToString)
        Finally
            dapCdx.Dispose()
            cnnBDCbaCdx.Close()
            cnnBDCbaCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the operating month's (modMesOpe) closing balances for the current bank and
    ''' writes them into that month's CbaSal row. Bank balance = opening bank balance + CbaBan
    ''' deposits − CbaBan checks for that month. Book balance = opening book balance + CbaLib
    ''' deposits − CbaLib checks dated in that month. The other eleven rows are not touched.
    ''' </summary>
    Private Sub Actualizar_saldos()
        ' ---- saldo en bancos
        If modMesOpe = "01" Then
            ' In month "01", the opening balance is the one Leer_CtaBco read from the bank record.
            decSalIniBan = Me.decSalIniBan
        Else
            ' In any other month, the previous month's CbaSal row supplies both opening balances.
            Leer_SaldoInicialBan()
        End If
        cnnBDSum.ConnectionString = modstrcnnBDCba
        cnnBDSum.Open()
        ' ---- ingresos del mes
        strSum = "SELECT SUM(CbaBan_Dep) FROM CbaBan " _
                & "WHERE CbaBan_Bco = " & PreparaStr(txtBco.Text) & " AND " _
                & "CbaBan_Mes = " & PreparaStr(modMesOpe)
        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            ' SUM over no rows returns DBNull, and converting it to Decimal throws, so a month
            ' with no movements counts as 0.
            decDep = cmdSum.ExecuteScalar
        Catch exc As Exception
            decDep = 0
        End Try
        ' ---- egresos del mes
        strSum = "SELECT SUM(CbaBan_Che) FROM CbaBan " _
                & "WHERE CbaBan_Bco = " & PreparaStr(txtBco.Text) & " AND " _
                & "CbaBan_Mes = " & PreparaStr(modMesOpe)
        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decChe = cmdSum.ExecuteScalar
        Catch exc As Exception
            decChe = 0
        End Try
        ' For example, an opening balance of 1,000.00 plus deposits of 500.00 minus checks of
        ' 200.00 gives 1,300.00.
        decSalFinEcb = (decSalIniBan + decDep) - decChe
        strMesOpe = Val(modMesOpe)
        ' Val drops any leading zero and the padding adds one back, so "3" and "03" both become
        ' "03".
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
        strBan = "UPDATE CbaSal SET CbaSal_Ban = " & PreparaStr(decSalFinEcb.ToString(InvariantCulture)) & " WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)
        dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
        strDatos = strBan
        ' Actualiza_datos opens cnnBDCba by itself, so it can run while cnnBDSum is still open.
        Actualiza_datos()
        ' ---- saldo en libros
        If modMesOpe = "01" Then
            ' In month "01", the book opening balance is left as Leer_CtaBco set it.
            decSalIniLib = decSalIniLib
        Else
            Leer_SaldoInicialBan()
        End If
        ' ---- depositos en libros del mes
        strSum = "SELECT SUM(CbaLib_DepL) FROM CbaLib " _
                & "WHERE CbaLib_Bco = " & PreparaStr(txtBco.Text) & " AND MONTH(CbaLib_FecL) = " & PreparaStr(modMesOpe)
        ' The book side chooses its month from the date in CbaLib_FecL, while the bank side uses
        ' the CbaBan_Mes column.
        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decDep = cmdSum.ExecuteScalar
        Catch exc As Exception
            decDep = 0
        End Try
        ' ---- cheques en libros del mes
        strSum = "SELECT SUM(CbaLib_CheL) FROM CbaLib " _
                & "WHERE CbaLib_Bco = " & PreparaStr(txtBco.Text) & " AND MONTH(CbaLib_FecL) = " & PreparaStr(modMesOpe)
        cmdSum = New SqlCommand(strSum, cnnBDSum)
        Try
            decChe = cmdSum.ExecuteScalar
        Catch exc As Exception
            decChe = 0
        End Try
        cnnBDSum.Close()
        cnnBDSum.Dispose()
        ' decSalIniLib is the bank record's value in month "01", or the previous month's book
        ' balance loaded by Leer_SaldoInicialBan.
        decSalFinEcb = (decSalIniLib + decDep) - decChe
        strMesOpe = Val(modMesOpe)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
        strBan = "UPDATE CbaSal SET CbaSal_Lib = " & PreparaStr(decSalFinEcb.ToString(InvariantCulture)) & " WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & " AND CbaSal_Mes = " & PreparaStr(strMesOpe)
        dapBan.UpdateCommand = New SqlCommand(strBan, cnnBDCba)
        strDatos = strBan
        Actualiza_datos()
    End Sub

    ''' <summary>
    ''' Runs whatever SELECT the caller put in strBan, and sets bolExisteBan to True only if it
    ''' returns at least one row.
    ''' </summary>
    Private Sub Leer_Ban()
        Try
            bolExisteBan = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdBan = New SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand = New SqlCommand(strBan, cnnBDCba)
            darBan = cmdBan.ExecuteReader()
            If darBan.HasRows Then
                If darBan.Read Then
                    bolExisteBan = True
                End If
            End If
        Catch oExcep As Exception
            MessageBox.Show(oExcep.Message.ToString)
        Finally
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the previous month's CbaSal row for the current bank into decSalIniLib and
    ''' decSalIniBan. For example, an operating month of "05" reads the "04" row. If that row is
    ''' missing, both fields keep the values they already held, which after Leer_CtaBco are the bank
    ''' record's opening balances.
    ''' </summary>
    Private Sub Leer_SaldoInicialBan()
        ' modMesOpe is converted to a number for the subtraction, then padded back to two digits,
        ' so "10" gives "09".
        strMesOpe = Val(modMesOpe - 1)
        strMesOpe = StrDup(2 - Len(strMesOpe.Trim), "0") & strMesOpe.Trim
        Try
            decSalIni = 0
            cnnBDCbaSal.ConnectionString = modstrcnnBDCba
            cnnBDCbaSal.Open()
            strSal = "SELECT * FROM CbaSal " _
                    & "WHERE CbaSal_Bco = " & PreparaStr(txtBco.Text) & " AND " _
                    & "CbaSal_Mes = " & PreparaStr(strMesOpe)
            cmdSal = New SqlCommand(strSal, cnnBDCbaSal)
            dapSal.SelectCommand = New SqlCommand(strSal, cnnBDCbaSal)
            darSal = cmdSal.ExecuteReader()
            If darSal.HasRows Then
                If darSal.Read Then
                    Try
                        ' Columns 2 and 3 are the stored book and bank balances, the same
                        ' positions Leer_Saldos reads.
                        decSalIniLib = darSal.GetDecimal(2)
                    Catch exc As Exception
                        decSalIniLib = 0
                    End Try
                    Try
                        decSalIniBan = darSal.GetDecimal(3)
                    Catch exc As Exception
                        decSalIniBan = 0
                    End Try
                End If
            End If
        Catch oExcep As Exception
            MessageBox.Show(oExcep.Message.ToString)
        Finally
            cmdSal.Dispose()
            dapSal.Dispose()
            ' The reader is closed before the connection, and the connection is disposed, so the
            ' next use must set its ConnectionString again.
            If darSal IsNot Nothing Then darSal.Close()
            cnnBDCbaSal.Close()
            cnnBDCbaSal.Dispose()
        End Try
    End Sub

End Class
