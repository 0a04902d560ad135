' Maintains bank records in the CbaBco table through one Windows form. Typing or picking a bank
' key loads the stored row through Leer_CtaBco, or leaves the form blank for a new bank. Saving
' builds an UPDATE or an INSERT, and a new bank also gets twelve monthly CbaSal rows; deleting
' removes the bank and its CbaSal rows. Each accounting key is typed into four 4-digit boxes and
' checked against the CntCat catalogue and the sp_Nom* procedures as each box fills. Lookup
' helpers return results through shared fields such as strCtaContab, strCtaM123, strDesc,
' bolExisteCnt and bolExisteNivInf, so callers set inputs just before a call and read outputs
' right after it, before the next helper overwrites them.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Public Class frmCba_AltaBancos

    ''' <summary>
    ''' Built once with the form; Load asks it for the image shown in PicLogo.
    ''' </summary>
    Private claExhibeLogo As New claseExhibeLogo
    'DECLARACION DE VARIABLES GLOBALES A FORMA
    'PARA LA CONEXION A BASES DE DATOS
    Private cnnBDCnt As New SqlConnection
    ''' <summary>
    ''' Each lookup helper has its own connection field: cnnBDCnt for Leer_CtaContab, cnnBDCnt2 for
    ''' Leer_NivelInf, cnnBDCntNomCta for Leer_NomCta, and cnnBDCba for the bank tables. Each helper
    ''' closes and disposes its connection in Finally, so every user sets ConnectionString again
    ''' before Open.
    ''' </summary>
    Private cnnBDCnt2 As New SqlConnection
    Private cnnBDCba As New SqlConnection
    Private cnnBDCntTrans As New SqlConnection
    Private cnnBDCntNomCta As New SqlConnection

    Private dapCba As New SqlDataAdapter
    Private cmdCba As New SqlCommand
    Private darCba As SqlDataReader
    Private dasCba As New DataSet
    Private strCba As String

    Private dapBan As New SqlDataAdapter
    Private cmdBan As New SqlCommand
    Private darBan As SqlDataReader
    Private dasBan As New DataSet
    ''' <summary>
    ''' strBan is reused for several things: SQL text for CbaBco and CbaSal, file names returned by
    ''' Dir while logos load, and the stored logo name read in Leer_CtaBco. Each user sets it before
    ''' reading it.
    ''' </summary>
    Private strBan As String
    Private cmdNomCta As New SqlCommand
    ''' <summary>
    ''' strNomCta holds the EXEC text that a caller builds for Leer_NomCta.
    ''' </summary>
    Private strNomCta As String
    ''' <summary>
    ''' Receives the scalar result of Leer_NomCta. It is reset to Nothing before each call, so a
    ''' missing row or a failed query both read as "not found".
    ''' </summary>
    Private strCtaM123 As String
    Private dapCuenta As New SqlDataAdapter
    Private cmdCuenta As New SqlCommand
    Private darCuenta As SqlDataReader
    Private strCuenta As String
    Private dapNivInf As New SqlDataAdapter
    Private cmdNivInf As New SqlCommand
    Private darNivInf As SqlDataReader
    ''' <summary>
    ''' Query text that Verifica_Cc or Verifica_Ccx build before Leer_NivelInf runs it.
    ''' </summary>
    Private strNivInf As String
    ''' <summary>
    ''' The statement that Actualiza_datos or Actualiza_datos2 execute. Callers assign it
    ''' immediately before the call.
    ''' </summary>
    Private strDatos As String
    Private cmdDatos As New SqlCommand
    ''' <summary>
    ''' Both dialogs are created once with this form and reused on each ShowDialog. After a dialog
    ''' closes, this form reads the chosen key from modClaveBan or modClaveCnt.
    ''' </summary>
    Private frmConCatBan As New frmCba_ConsultarBancos   'CATALOGO DE BANCOS
    Private frmConCatCta As New frmCba_ConsultarCatCtaDesMay  'CATALOGO DE CUENTAS 

    Private imgLogo As Image
    ''' <summary>
    ''' Decides between UPDATE and INSERT in Proceso_grabar. Leer_CtaBco sets it True only after
    ''' reading a stored row; Proceso_grabar also sets it True just before issuing an INSERT.
    ''' </summary>
    Private bolExisteBan As Boolean
    ''' <summary>
    ''' Shared scratch for the account key currently being checked, in spaced form such as "1102
    ''' 0001". Nearly every lookup, and every TextChanged handler of the account boxes, overwrites
    ''' it, so values that must survive are copied to strCtaContabX or strCtaContabAnt first.
    ''' </summary>
    Private strCtaContab As String
    Private strCtaComp As String
    ''' <summary>
    ''' strCtaContabAnt saves the full key inside Verifica_Cc/Ccx while a shorter prefix is looked
    ''' up. strCtaContabX saves a key across calls that overwrite strCtaContab.
    ''' </summary>
    Private strCtaContabAnt As String
    Private strCtaContabX As String
    Private strMes As String
    Private intMensaje As Integer
    Private intDig As Integer
    Private intMes As Integer
    ''' <summary>
    ''' Holds the boxed result of the Yes/No prompt in Exhibe_mensaje. Proceso_borrar compares it
    ''' with MsgBoxResult.Yes, which has the same value as DialogResult.Yes.
    ''' </summary>
    Private Respuesta As Object
    ''' <summary>
    ''' Set by Actualiza_datos: True when its statement threw, False otherwise.
    ''' </summary>
    Private bolError As Boolean
    Private strTemporal As String
    ''' <summary>
    ''' Currency option flag: "0" when rad1 is checked, "1" when rad2 is checked. It is stored in
    ''' CbaBco_Mon.
    ''' </summary>
    Private strMon As String
    ''' <summary>
    ''' Holds 11 slots, indices 0 to 10. Msg_Error fills 0 to 7, and ValidaNom reads slot 0.
    ''' </summary>
    Private MsgErr(10) As String
    Private intI As Integer
    Private intJ As Integer
    Private strDesc As String
    Private strClave As String
    Private strLogo As String
    ''' <summary>
    ''' Text form of cmbTipBan.SelectedIndex, stored in CbaBco_Ban. When nothing is selected it is
    ''' "-1", and Leer_CtaBco maps that back to 0.
    ''' </summary>
    Private strTipBan As String
    ''' <summary>
    ''' Results of the catalogue checks. bolExisteNivInf is True when the checked key has child
    ''' accounts; bolExisteCnt is True when the exact key exists in CntCat.
    ''' </summary>
    Private bolExisteNivInf As Boolean
    Private bolExisteCnt As Boolean
    Private intFolio As Integer = 8
    Private strCheque As String

    ''' <summary>
    ''' Program Files folder that is prefixed to the logo directory path.
    ''' </summary>
    Dim strPF As String
    ''' <summary>
    ''' Parsed opening balances, kept so LostFocus can reformat the text and Proceso_grabar can
    ''' store them.
    ''' </summary>
    Private decSalIni As Decimal
    Private decSalIniBan As Decimal
    'FORMATOS DE CHEQUE
    Dim strDirSie As String = "\Sistemas Ejemplo"
    Dim strDirChp As String = "\Cheques Póliza\Reps"
    Dim strDirLog As String = "\Cheques Póliza\Logos"

    Private claRegSeg As New claseRegistraSeguridad


    Private Sub frmCba_AltaBancos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a 64-bit processor the x86 Program Files folder is used, so logos are looked up in
        ' the same folder as on 32-bit Windows.
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        'Cargo logo
        claExhibeLogo.clase_ExhibeLogo()
        ' Shows the logo that claExhibeLogo prepared in the line above.
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        'LIMPIA VARIABLES CLAVES
        modClaveCnt = ""
        strBan = ""

        'ESTABLECE MENSAJES DE VALIDACION DE CAMPOS
        Call Msg_Error()
        'LOGOS DE BANCOS
        Call Proceso_CargarLogos()
        'HACE INACTIVOS LOS CONTROLES PARA MOVIMIENTO
        Call Inicializar_camposTxt()
        ' Until a bank key is entered, only txtBan and the catalogue button can be used.
        ' Proceso_claveBan enables the rest.
        Call ActivarInactivar_campos(False)
        'INICIALIZA VARIABLES
        strCtaContab = ""
        strCtaComp = ""
        ' Focus starts on the bank key, since that key drives everything else.
        txtBan.Focus()
    End Sub


    Private Sub frmCba_AltaBancos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the entry fields whenever the form closes.
        Call Inicializar_camposTxt()
        txtBan.Focus()
    End Sub


    '######################################################
    '###################  Seccion botones  ################
    '######################################################
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' The buttons are identified by their position in the toolbar. Adding or reordering
        ' toolbar buttons shifts these numbers, and the same positions are used in
        ' ActivarInactivar_campos and rad2_CheckedChanged.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  'Catálogo Cuenta Bancaria
                Try
                    ' If a key was chosen, assigning it to txtBan fires txtBan_TextChanged, which
                    ' loads the bank when the key has full length.
                    frmConCatBan.ShowDialog()
                    If modClaveBan = "" Then
                        txtBan.Focus()
                    Else
                        txtBan.Text = modClaveBan
                        txtNom.Focus()
                    End If
                Catch excReg As Exception
                End Try
            Case 8  'grabar
                Try
                    ' Any exception that escapes the save is swallowed here, after modForCheque is
                    ' cleared.
                    Proceso_grabar()
                Catch excReg As Exception
                    modForCheque = ""
                End Try
            Case 10 'cancelar
                Try
                    Proceso_cancelar()
                Catch excReg As Exception
                End Try
            Case 12 'borrar
                ' Proceso_borrar asks for confirmation itself and catches its own errors.
                Call Proceso_borrar()
            Case 18 ' borrar cuenta contable de bancos
                ' Clears the main account boxes and labels. Nothing is looked up, because the
                ' TextChanged handlers only act when a box reaches full length.
                txtCc1.Text = ""
                txtCc2.Text = ""
                txtCc3.Text = ""
                txtCc4.Text = ""
                Inicializa_MensajeCuenta()
            Case 20 ' borrar complementaria
                ' Same as button 18, for the complementary account boxes. This button is enabled
                ' only while rad2 is checked.
                txtCc1x.Text = ""
                txtcc2x.Text = ""
                txtcc3x.Text = ""
                txtcc4x.Text = ""
                Inicializa_MensajeCuentax()
            Case 22
                ' Drops the logo image and the selection, so an empty logo name is saved.
                Asigna_Logo(Nothing)
                cmbBan.SelectedItem = Nothing
                cmbBan.Text = ""
        End Select
    End Sub


    '######################################################
    '############# Eventos banco ##########################
    '######################################################

    Private Sub txtBan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBan.TextChanged
        ' The bank is loaded only when the key reaches its full width, whether it was typed,
        ' padded by KeyDown or set from the catalogue.
        If Len(txtBan.Text) = txtBan.MaxLength Then
            Proceso_claveBan()
            ' Locks the key while its record is edited; Proceso_cancelar unlocks it.
            txtBan.Enabled = False
            txtNom.Focus()
        End If
    End Sub

    Private Sub txtBan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBan.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter on an empty key leaves focus in the box.
            If Len(txtBan.Text) = 0 Then
                txtBan.Focus()
                Exit Sub
            End If
            ' Pads on the left to three digits: "7" becomes "007". The Text change fires
            ' TextChanged, which loads the bank if three is the box's MaxLength.
            txtBan.Text = StrDup(3 - Len(txtBan.Text), "0") & txtBan.Text
        End If
    End Sub

    Private Sub txtBan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBan.KeyPress
        ' Swallows Enter, Tab and Escape so they neither beep nor get typed. Digits and control
        ' keys such as Backspace pass; every other character is rejected.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    '######################################################
    '############# Eventos Saldos iniciales ###############
    '######################################################
    Private Sub txtSalIni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalIni.LostFocus
        Try
            ' The implicit String-to-Decimal conversion follows the current culture. Empty or
            ' unparsable text throws, and the balance falls back to 0.
            decSalIni = txtSalIni.Text
        Catch excCta As Exception
            decSalIni = 0.00
        End Try
        ' In a culture that groups thousands with commas, 1234.5 is shown as "1,234.50".
        Me.txtSalIni.Text = Format(decSalIni, "#,##0.00")
    End Sub

    Private Sub txtSalIni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalIni.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            ' Enter or Down moves to the bank balance box.
            TxtSalIniBan.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSalIni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSalIni.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            ' Same filter as the key box, but also allows the decimal point and the minus sign for
            ' balances.
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TxtSalIniBan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSalIniBan.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            ' From the bank balance, Enter or Down moves to the name.
            txtNom.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub TxtSalIniBan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSalIniBan.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = "-"c Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtSalIniBan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalIniBan.LostFocus
        Try
            ' Same parse and fallback to 0 as txtSalIni_LostFocus, for the bank-side opening
            ' balance.
            decSalIniBan = TxtSalIniBan.Text
        Catch excCta As Exception
            decSalIniBan = 0.00
        End Try
        Me.TxtSalIniBan.Text = Format(decSalIniBan, "#,##0.00")
    End Sub

    '######################################################
    '############# Eventos Radio buttons ##################
    '######################################################
    Private Sub rad1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad1.CheckedChanged
        ' Both radio handlers call Cta_comp, so one toggle runs it twice; the result is the same
        ' either way.
        Call Cta_comp()
    End Sub

    Private Sub rad2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad2.CheckedChanged
        Call Cta_comp()
        ' The button that clears the complementary account is usable only when a complementary
        ' account applies.
        If rad2.Checked = True Then
            tbaPrincipal.Buttons(20).Enabled = True
        Else
            tbaPrincipal.Buttons(20).Enabled = False
        End If
    End Sub

    Private Sub cmbBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBan.SelectedIndexChanged
        Try
            ' The logo path is the Program Files folder, then the module's directory parts, then
            ' the selected file name. A missing file or an empty selection throws and leaves the
            ' current picture as it is.
            imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
            Asigna_Logo(imgLogo)
        Catch excBan As Exception 'No exhibe logo
            imgLogo = Nothing
        End Try
    End Sub

    Private Sub Asigna_Logo(ByVal imgNueva As Image)
        Dim imgAnt As Image = PicLogoBanco.Image
        PicLogoBanco.Image = imgNueva
        ' Disposing the old image releases the file that Image.FromFile kept open. The identity
        ' check avoids disposing an image that is being reassigned to itself.
        If imgAnt IsNot Nothing AndAlso imgAnt IsNot imgNueva Then imgAnt.Dispose()
    End Sub

    Private Sub cmnuConCatCen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuConCatCen.Click
        ' Context-menu version of toolbar button 2, without the surrounding Try.
        frmConCatBan.ShowDialog()
        If modClaveBan = "" Then
            txtBan.Focus()
        Else
            txtBan.Text = modClaveBan
            txtNom.Focus()
        End If
    End Sub

    Private Sub mniConCatCta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatCta.Click
        Try
            ' The account catalogue dialog returns a spaced key in modClaveCnt; this form treats
            ' an empty key as "nothing chosen".
            frmConCatCta.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
            Else
                ' Splits a spaced key into 4-character segments that start at positions 1, 6, 11
                ' and 16. Each assignment fires that box's TextChanged lookup. For "1102 0001"
                ' only the first two boxes get text.
                txtCc1.Text = Mid(modClaveCnt, 1, 4)
                txtCc2.Text = Mid(modClaveCnt, 6, 4)
                txtCc3.Text = Mid(modClaveCnt, 11, 4)
                txtCc4.Text = Mid(modClaveCnt, 16, 4)
                Call Inicializa_MensajeCuenta()
                strCtaContab = modClaveCnt
                ' Verifica_Cc overwrites strCtaContab, so the chosen key is saved here and
                ' restored afterwards to pick the levels to show.
                strCtaContabX = strCtaContab
                Verifica_Cc()
                strCtaContab = strCtaContabX
                ' Spaced key lengths 4, 9, 14 and 19 correspond to one to four segments.
                ' Verifica_Cc cleared the labels, and each Exhibe_* call refills one label from
                ' the name procedures.
                Select Case Len(strCtaContab)
                    'Nivel mayor
                    Case 4
                        Call Exhibe_Mayor()
                    Case 9
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                    Case 14
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                    Case 19
                        Call Exhibe_Mayor()
                        Call Exhibe_Sub1()
                        Call Exhibe_Sub2()
                        Call Exhibe_Sub3()
                End Select
            End If
        Catch excCta As Exception
        End Try
    End Sub

    Private Sub mniConCatComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniConCatComp.Click
        Try
            ' Mirror of mniConCatCta_Click for the complementary boxes and the lbl*x labels.
            frmConCatCta.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1x.Focus()
            Else
                txtCc1x.Text = Mid(modClaveCnt, 1, 4)
                txtcc2x.Text = Mid(modClaveCnt, 6, 4)
                txtcc3x.Text = Mid(modClaveCnt, 11, 4)
                txtcc4x.Text = Mid(modClaveCnt, 16, 4)
                Call Inicializa_MensajeCuentax()
                strCtaContab = modClaveCnt
                strCtaContabX = strCtaContab
                Verifica_Ccx()
                strCtaContab = strCtaContabX
                Select Case Len(strCtaContab)
                    'Nivel mayor
                    Case 4
                        Call Exhibe_Mayorx()
                    Case 9
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                    Case 14
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                        Call Exhibe_Sub2x()
                    Case 19
                        Call Exhibe_Mayorx()
                        Call Exhibe_Sub1x()
                        Call Exhibe_Sub2x()
                        Call Exhibe_Sub3x()
                End Select
            End If
        Catch excCta As Exception
        End Try
    End Sub

    '******************************************************
    '***** Inicializar estado campos y activar ************
    '******************************************************
    Private Sub Inicializar_camposTxt()
        ' Resets every input for a new bank. Clearing the boxes does not fire any lookups, because
        ' the TextChanged handlers only act at full length.
        decSalIni = 0.00
        decSalIniBan = 0.00
        txtSalIni.Text = ""
        TxtSalIniBan.Text = ""
        txtBan.Text = ""
        txtNom.Text = ""
        txtSuc.Text = ""
        txtCtaBan.Text = ""
        ' Setting index 0 and then clearing the selection leaves SelectedIndex at -1, so a save
        ' without a choice stores "-1".
        cmbTipBan.SelectedIndex = 0
        cmbTipBan.SelectedItem = Nothing
        Asigna_Logo(Nothing)
        cmbBan.SelectedItem = Nothing
        cmbBan.Text = ""
        ' Checking rad1 fires Cta_comp, which sets strMon to "0" and disables the complementary
        ' frames.
        rad1.Checked = True
        rad2.Checked = False
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""
        lblMayor.Text = ""
        lblSub1.Text = ""
        lblSub2.Text = ""
        lblSub3.Text = ""
        lblMayorx.Text = ""
        lblSub1x.Text = ""
        lblSub2x.Text = ""
        lblSub3x.Text = ""
        ErrorProv.SetError(txtNom, "")
    End Sub

    ''' <summary>
    ''' Enables or disables all editing controls together. It also covers the toolbar buttons by
    ''' position: 8 save, 10 cancel, 12 delete, 18 and 20 clear the accounts, 22 clear the logo.
    ''' </summary>
    Private Sub ActivarInactivar_campos(ByVal bolValor As Boolean)
        txtSalIni.Enabled = bolValor
        TxtSalIniBan.Enabled = bolValor
        txtNom.Enabled = bolValor
        txtSuc.Enabled = bolValor
        txtCtaBan.Enabled = bolValor
        cmbBan.Enabled = bolValor
        fraMon.Enabled = bolValor
        fraCta.Enabled = bolValor
        fraCta2.Enabled = bolValor
        fraCom.Enabled = bolValor
        fraCom2.Enabled = bolValor
        cmbTipBan.Enabled = bolValor
        tbaPrincipal.Buttons(4).Enabled = bolValor
        tbaPrincipal.Buttons(8).Enabled = bolValor
        tbaPrincipal.Buttons(10).Enabled = bolValor
        tbaPrincipal.Buttons(12).Enabled = bolValor
        tbaPrincipal.Buttons(18).Enabled = bolValor
        tbaPrincipal.Buttons(20).Enabled = bolValor
        tbaPrincipal.Buttons(22).Enabled = bolValor
    End Sub

    '#################################################
    '############## Mantenimiento ####################
    '#################################################
    Private Sub Proceso_claveBan()
        ' Controls are enabled before loading. Cta_comp runs after Leer_CtaBco so the
        ' complementary frames match the radio state, including when no row was found and the
        ' radios were left unchanged.
        Call ActivarInactivar_campos(True)
        Call Leer_CtaBco()
        Call Cta_comp()
        txtNom.Focus()
    End Sub

    Private Sub Cta_comp()
        ' Converts the radio choice into strMon and enables the complementary frames only when
        ' rad2 is checked.
        If rad1.Checked = True Then
            strMon = "0"
        Else
            strMon = "1"
        End If
        If rad1.Checked = True Then
            fraCom.Enabled = False
            fraCom2.Enabled = False
        Else
            fraCom.Enabled = True
            fraCom2.Enabled = True
        End If
    End Sub

    Private Sub Leer_CtaBco()
        'LEER TABLA CONTROL BANCOS
        Try
            ' Reset first, so an empty result or an error leaves the form in "new bank" mode and a
            ' later save becomes an INSERT.
            bolExisteBan = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            ' cnnBDCba was disposed at the end of its previous use, so the connection string is
            ' set again before Open.
            cnnBDCba.Open()
            '---
            strBan = "SELECT * FROM CbaBco WHERE CbaBco_Bco = " & PreparaStr(txtBan.Text)
            '---
            cmdBan = New SqlClient.SqlCommand(strBan, cnnBDCba)
            dapBan.SelectCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
            ' Reads the bank's row; only the first row is used.
            darBan = cmdBan.ExecuteReader
            'EXHIBE DATOS
            If Not darBan.HasRows Then
                cmbTipBan.SelectedIndex = 0
                Exit Sub
            Else
                If darBan.Read Then
                    Try
                        ' Each column is read by ordinal position inside its own Try. A NULL or a
                        ' non-string value throws, and that field falls back to a blank or default
                        ' without affecting the others.
                        txtNom.Text = darBan.GetString(1).Trim
                    Catch excBan As Exception
                        txtNom.Text = ""
                    End Try
                    Try
                        txtSuc.Text = darBan.GetString(2).Trim
                    Catch excBan As Exception
                        txtSuc.Text = ""
                    End Try
                    Try
                        txtCtaBan.Text = darBan.GetString(3).Trim
                    Catch excBan As Exception
                        txtCtaBan.Text = ""
                    End Try
                    Try
                        strCtaContab = darBan.GetString(4).Trim
                    Catch excBan As Exception
                        strCtaContab = ""
                    End Try
                    ' Exhibe_CtaContab fills the account boxes. Their TextChanged handlers look up
                    ' each level's name and move focus as they go.
                    Call Exhibe_CtaContab()
                    Try
                        strMon = darBan.GetString(5).Trim
                    Catch excBan As Exception
                        strMon = "0"
                    End Try
                    ' Any stored value other than "0" selects rad2. Each assignment fires Cta_comp
                    ' through the radio events.
                    If strMon = "0" Then
                        rad1.Checked = True
                        rad2.Checked = False
                    Else
                        rad1.Checked = False
                        rad2.Checked = True
                    End If
                    If rad2.Checked = True Then
                        tbaPrincipal.Buttons(20).Enabled = True
                    Else
                        tbaPrincipal.Buttons(20).Enabled = False
                    End If
                    ' The complementary key is read and shown only when rad2 is checked; otherwise
                    ' strCtaComp is cleared.
                    If rad2.Checked = True Then
                        Try
                            strCtaComp = darBan.GetString(6).Trim
                            Call Exhibe_CtaComp()
                        Catch excBan As Exception
                            strCtaComp = ""
                        End Try
                    Else
                        strCtaComp = ""
                    End If
                    Try
                        strBan = darBan.GetString(7).Trim
                        ' IndexOf returns -1 for a name that is not in the list, which clears the
                        ' selection. The FromFile call then gets a directory path and throws, so
                        ' the picture stays blank. For a name that is listed, SelectedIndexChanged
                        ' has already loaded the image once, and Asigna_Logo disposes that copy.
                        cmbBan.SelectedIndex = cmbBan.Items.IndexOf(strBan)
                        imgLogo = Image.FromFile(strPF & modPathDirSie & modPathDirLog & "\" & cmbBan.SelectedItem)
                        Asigna_Logo(imgLogo)
                    Catch excBan As Exception
                        imgLogo = Nothing
                    End Try
                    Try
                        ' GetDecimal requires a decimal column; NULL falls back to 0.
                        decSalIni = darBan.GetDecimal(8)
                    Catch excBan As Exception
                        decSalIni = 0.00
                    End Try
                    Me.txtSalIni.Text = Format(decSalIni, "#,##0.00")
                    Try
                        decSalIniBan = darBan.GetDecimal(9)
                    Catch excBan As Exception
                        decSalIniBan = 0.00
                    End Try
                    Me.TxtSalIniBan.Text = Format(decSalIniBan, "#,##0.00")


                    Try
                        strTipBan = darBan.GetString(10).Trim
                    Catch excBan As Exception
                        strTipBan = "0"
                    End Try
                    ' A "-1" stored from an unselected combo is shown as the first item. Any other
                    ' text must be a valid index, or CInt or SelectedIndex throws to the outer
                    ' handler before bolExisteBan is set.
                    If strTipBan = "-1" Then
                        strTipBan = "0"
                    End If
                    cmbTipBan.SelectedIndex = CInt(strTipBan)
                    ' Marks the record as existing only after every column has been shown, so the
                    ' next save becomes an UPDATE.
                    bolExisteBan = True
                Else
                    cmbTipBan.SelectedIndex = 0
                End If
            End If
        Catch excBan As Exception
            ' Shows the error message only; the form stays in whatever state it was partly filled
            ' to.
            MessageBox.Show(excBan.Message.ToString)
        Finally
            ' Runs on every path, including the early Exit Sub when no row was found.
            cmdBan.Dispose()
            dapBan.Dispose()
            If darBan IsNot Nothing Then darBan.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    Private Sub Exhibe_CtaContab()
        ' Works on a trimmed copy, because the TextChanged lookups fired below overwrite
        ' strCtaContab.
        strCtaContabX = strCtaContab.Trim
        txtCc1.Text = ""
        txtCc2.Text = ""
        txtCc3.Text = ""
        txtCc4.Text = ""
        Inicializa_MensajeCuenta()
        ' Only the spaced lengths 4, 9, 14 and 19 fill boxes. For example, "1102 0001 0002" has
        ' length 14 and fills three boxes. Any other length leaves all boxes blank.
        Select Case Len(strCtaContabX)
            Case 4
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
                txtCc3.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                txtCc1.Text = Mid(strCtaContabX, 1, 4)
                txtCc2.Text = Mid(strCtaContabX, 6, 4)
                txtCc3.Text = Mid(strCtaContabX, 11, 4)
                txtCc4.Text = Mid(strCtaContabX, 16, 4)
        End Select
        ' Restores the stored key that the lookups overwrote.
        strCtaContab = strCtaContabX
    End Sub

    Private Sub Exhibe_CtaComp()
        ' Same splitting as Exhibe_CtaContab, for the complementary key and boxes. The result is
        ' written back to strCtaComp.
        strCtaContabX = strCtaComp.Trim
        txtCc1x.Text = ""
        txtcc2x.Text = ""
        txtcc3x.Text = ""
        txtcc4x.Text = ""
        Inicializa_MensajeCuentax()
        Select Case Len(strCtaContabX)
            Case 4
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
            Case 9
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
            Case 14
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                txtcc3x.Text = Mid(strCtaContabX, 11, 4)
            Case 19
                txtCc1x.Text = Mid(strCtaContabX, 1, 4)
                txtcc2x.Text = Mid(strCtaContabX, 6, 4)
                txtcc3x.Text = Mid(strCtaContabX, 11, 4)
                txtcc4x.Text = Mid(strCtaContabX, 16, 4)
        End Select
        strCtaComp = strCtaContabX
    End Sub

    Private Sub Proceso_grabar()
        ' Nothing is written unless the name is filled and does not start with a space.
        If Not ValidaNom() Then
            txtNom.Focus()
            Exit Sub
        End If
        'VALIDA DATOS Y HACIENDO INSERT O UPDATE
        'obtengo saldos inicial
        Try
            ' Parses the boxes again rather than relying on LostFocus, in case save is clicked
            ' while a balance box still has focus.
            decSalIni = txtSalIni.Text
        Catch excCta As Exception
            decSalIni = 0.00
        End Try
        Try
            decSalIniBan = TxtSalIniBan.Text
        Catch excCta As Exception
            decSalIniBan = 0.00
        End Try


        If rad1.Checked = True Then strMon = "0" Else strMon = "1"
        ' Joins the segments with spaces and trims, so that "1102", "0001", "" and "" become "1102
        ' 0001". All-empty boxes give "", which PreparaStr stores as NULL.
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strCtaContab = strCtaContab.Trim
        strCtaComp = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
        strCtaComp = strCtaComp.Trim
        If Not cmbBan.SelectedItem = Nothing Then
            strLogo = cmbBan.SelectedItem
        Else
            strLogo = ""
        End If
        Try
            ' A combo with no selection gives "-1", which is stored as it is.
            strTipBan = cmbTipBan.SelectedIndex.ToString
        Catch excCta As Exception
            strTipBan = "0"
        End Try
        Try
            ' bolExisteBan was set when Leer_CtaBco found the row; False means the key was not
            ' found, so an INSERT is built.
            If bolExisteBan = True Then
                'VERIFICAR SI EL BANCO YA EXISTE
                strBan = "UPDATE CbaBco " & _
                    "SET CbaBco_Nom = " & PreparaStr(txtNom.Text.Trim) & _
                    " ,CbaBco_Suc = " & PreparaStr(txtSuc.Text.Trim) & _
                    " ,CbaBco_CtaBco = " & PreparaStr(txtCtaBan.Text.Trim) & _
                    " ,CbaBco_CtaCnt = " & PreparaStr(strCtaContab) & _
                    " ,CbaBco_Mon = " & PreparaStr(strMon) & _
                    " ,CbaBco_CtaCom = " & PreparaStr(strCtaComp) & _
                    " ,CbaBco_Logo = " & PreparaStr(strLogo) & _
                    " ,CbaBco_SalIniLib = " & PreparaStr(decSalIni.ToString(InvariantCulture)) & _
                    " ,CbaBco_SalIniBan = " & PreparaStr(decSalIniBan.ToString(InvariantCulture)) & _
                    " ,CbaBco_Ban = " & PreparaStr(strTipBan) & _
                    " WHERE CbaBco_Bco = " & PreparaStr(txtBan.Text)
                '---
                dapBan.UpdateCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
                ' Actualiza_datos opens cnnBDCba itself and executes strDatos.
                strDatos = strBan
                ' Actualiza_datos shows its own errors; when the UPDATE fails, the audit entry is
                ' skipped.
                Call Actualiza_datos()
                If bolError Then Exit Try
                ' strTipo and strActividad are the inputs for Registra_seguridad, which records
                ' the change.
                strTipo = "M"
                strActividad = "Modificación: Banco. " & txtBan.Text & ", " & txtNom.Text & " " & txtCtaBan.Text.Trim
                Call Registra_seguridad()
                Beep()
            Else
                ' Set before the INSERT runs, so the form treats the bank as existing from here
                ' on, even if the INSERT then fails.
                bolExisteBan = True
                ' The VALUES list is positional, so it must match the CbaBco column order: key,
                ' name, branch, account, accounting key, currency, complementary key, logo, two
                ' balances, type, and a twelfth value of twelve zero characters. Balances use
                ' InvariantCulture, so 1234.5 is written as '1234.5'.
                strBan = "INSERT INTO CbaBco VALUES (" & _
                        PreparaStr(txtBan.Text.Trim) & "," & _
                        PreparaStr(txtNom.Text.Trim) & "," & _
                        PreparaStr(txtSuc.Text.Trim) & "," & _
                        PreparaStr(txtCtaBan.Text.Trim) & "," & _
                        PreparaStr(strCtaContab) & "," & _
                        PreparaStr(strMon.Trim) & "," & _
                        PreparaStr(strCtaComp.Trim) & "," & _
                        PreparaStr(strLogo.Trim) & "," & _
                        PreparaStr(decSalIni.ToString(InvariantCulture)) & "," & _
                        PreparaStr(decSalIniBan.ToString(InvariantCulture)) & "," & _
                        PreparaStr(strTipBan.Trim) & "," & _
                        PreparaStr(StrDup(12, "0")) & ")"
                '---
                dapBan.InsertCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
                strDatos = strBan
                ' Actualiza_datos shows its own errors; when the INSERT fails, the audit entry and
                ' the monthly rows are skipped.
                Call Actualiza_datos()
                If bolError Then Exit Try
                strTipo = "A"
                strActividad = "Alta: Banco. " & txtBan.Text & ", " & txtNom.Text & " " & txtCtaBan.Text.Trim
                Call Registra_seguridad()
                ' The twelve monthly balance rows are created only after the bank row was
                ' inserted.
                Call Crear_Saldos()
                Beep()
            End If
        Catch excBan As Exception
            ' Reports errors raised outside Actualiza_datos, which shows its own errors.
            MessageBox.Show("Error al grabar banco: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapBan.Dispose()
        End Try
        ' The form is reset after every save attempt, whether it succeeded or failed.
        Call Proceso_cancelar()
    End Sub

    Private Sub Crear_Saldos()
        ' Opens the connection once for all twelve inserts; Actualiza_datos2 expects it to be
        ' already open.
        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()
        For intMes = 1 To 12
            ' Pads the month to two digits: 1 becomes "01", and 12 stays "12".
            strMes = StrDup(2 - Len(intMes.ToString), "0") & intMes.ToString
            Try
                ' Builds one CbaSal row per month: bank key, month, two zero amounts and a 1.
                ' PreparaStr converts the numbers to quoted text, such as '0'.
                strCba = "INSERT INTO CbaSal VALUES (" & _
                        PreparaStr(txtBan.Text) & "," & _
                        PreparaStr(strMes) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(0) & "," & _
                        PreparaStr(1) & ")"
                '---
                dapCba.UpdateCommand = New SqlClient.SqlCommand(strCba, cnnBDCba)
                strDatos = strCba
                ' A failure is reported by Actualiza_datos2, and the loop goes on to the next
                ' month.
                Call Actualiza_datos2()

            Catch excBan As Exception

            Finally
                dapCba.Dispose()
            End Try
        Next
        cnnBDCba.Close()
        cnnBDCba.Dispose()
    End Sub

    Private Sub Actualiza_datos2()
        'ACTUALIZA TABLA
        Try
            ' Runs strDatos on the connection that Crear_Saldos opened. Unlike Actualiza_datos, it
            ' neither opens nor closes the connection.
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch excBan As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    Private Sub Proceso_cancelar()
        ' Returns the form to the state it has after Load: empty fields, editing disabled, and
        ' only the key box usable.
        Call Inicializar_camposTxt()
        Call ActivarInactivar_campos(False)
        txtBan.Enabled = True
        txtBan.Focus()
    End Sub

    Private Sub Proceso_borrar()
        'VERIFICAR SI EL BANCO YA EXISTE
        intMensaje = 1
        Call Exhibe_mensaje()
        ' Any answer other than Yes skips the deletes, but the form is still reset below.
        If Respuesta = MsgBoxResult.Yes Then
            Try
                'ELIMINA EL BANCO DE LA TABLA
                strBan = "DELETE CbaBco" & _
                    " WHERE CbaBco_Bco = " & PreparaStr(txtBan.Text)
                dapBan.DeleteCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
                strDatos = strBan
                ' Deletes the bank row first and then, with the next statement, its monthly CbaSal
                ' rows. Each Actualiza_datos call opens and closes its own connection.
                Call Actualiza_datos()
                strBan = "DELETE CbaSal" & _
                   " WHERE CbaSal_Bco = " & PreparaStr(txtBan.Text)
                dapBan.DeleteCommand = New SqlClient.SqlCommand(strBan, cnnBDCba)
                strDatos = strBan
                Call Actualiza_datos()
                ' Records the deletion for Registra_seguridad.
                strTipo = "B"
                strActividad = "Baja: Banco. " & txtBan.Text & ", " & txtNom.Text & " " & txtCtaBan.Text.Trim
                Call Registra_seguridad()
                Beep()
            Catch excBan As Exception
                MessageBox.Show(excBan.Message.ToString)
            Finally
                dapBan.Dispose()
            End Try
        End If
        ' Resets the form whether or not anything was deleted.
        Proceso_cancelar()
    End Sub

    Private Sub Actualiza_datos()
        'ACTUALIZA TABLA
        Try
            ' Cleared first, so bolError reflects only this statement.
            bolError = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch excBan As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            ' Runs even when Open fails. Callers check bolError instead of catching an exception.
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    Private Sub txtCc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        ' Looks up the major account only once the first box is full, so typing the first digits
        ' causes no queries.
        If Len(txtCc1.Text) <> txtCc1.MaxLength Then Exit Sub
        strCtaContab = txtCc1.Text
        'NOMBRE DE LA CUENTA
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        ' Leer_NomCta runs the EXEC text in strNomCta and returns the name in strCtaM123.
        Call Leer_NomCta()

        ' In VB, comparing a String with Nothing treats Nothing as "", so an empty name also
        ' counts as "not found" here.
        If strCtaM123 <> Nothing Then
            lblMayor.Text = strCtaM123.Trim
            txtCc2.Focus()
        Else
            MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCc1.SelectAll()
            txtCc1.Focus()
        End If
    End Sub

    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Enter or Down moves on only when the first box has four digits.
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress
        ' Accepts digits and control keys only; Enter, Tab and Escape are swallowed so that
        ' KeyDown handles navigation.
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.TextChanged
        ' A full second box triggers the sub-account name lookup. If it fails, the box is cleared
        ' so the segment can be retyped.
        If Len(txtCc2.Text) = txtCc2.MaxLength Then
            'cuenta-sub completa
            strCtaContab = txtCc1.Text & " " & txtCc2.Text
            'NOMBRE DE LA CUENTA
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub1.Text = strCtaM123.Trim
                txtCc3.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc2.Text = ""
                txtCc2.SelectAll()
                txtCc2.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyUp
        ' Up or Escape returns to the previous segment.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc2.Text)
                Case 0
                    ' Enter with the second box empty means the key stops at the major account.
                    ' That is always rejected; Leer_CtaContab is called only to fetch strDesc for
                    ' the message.
                    strCtaContab = txtCc1.Text
                    'VERIFICA SI ES DE NIVEL INFERIOR (SIN) SUBCUENTA INFERIOR
                    Call Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & _
                                      "La cuenta " & txtCc1.Text & " " & strDesc & Chr(13) & _
                                      "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCc2.Focus()
                ' Short entries are padded on the left, so "7" becomes "0007". The new text fires
                ' TextChanged, which runs the lookup at full length.
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtCc2.Text = StrDup(4 - Len(txtCc2.Text), "0") & txtCc2.Text
                ' A full box is already validated by TextChanged, so Enter only moves on.
                Case txtCc2.MaxLength
                    txtCc3.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc2.GotFocus
        ' Keeps the segments filled in order: the second box cannot be entered while the first is
        ' empty.
        If Len(txtCc1.Text) = 0 Then
            txtCc1.Focus()
        End If
    End Sub

    Private Sub txtCc3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.TextChanged
        ' Same full-length lookup as txtCc2_TextChanged, one level deeper, using sp_NomSubSub.
        If Len(txtCc3.Text) = txtCc3.MaxLength Then
            'cuenta-subSub completa
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
            'NOMBRE DE LA CUENTA
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub2.Text = strCtaM123.Trim
                txtCc4.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc3.Text = ""
                txtCc3.SelectAll()
                txtCc3.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc2.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc3.Text)
                Case 0
                    ' Enter on an empty third box means the key is meant to end at two segments.
                    ' Verifica_Cc then sets bolExisteNivInf (children exist) and bolExisteCnt (the
                    ' key exists).
                    Call Verifica_Cc()
                    If bolExisteNivInf = False Then  'si es último nivel
                        ' A key with no children that exists is accepted, and focus stays where it
                        ' is.
                        If bolExisteCnt = True Then Exit Sub
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' A two-segment key that does not exist is rejected by clearing the second
                        ' box.
                        txtCc2.Text = ""
                        txtCc2.Focus()
                    Else
                        ' A key that has child accounts is rejected, because only last-level
                        ' accounts may be used.
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc3.Focus()
                    End If
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtCc3.Text = StrDup(4 - Len(txtCc3.Text), "0") & txtCc3.Text
                Case txtCc3.MaxLength
                    txtCc4.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc3.GotFocus
        ' Sends focus back to the earliest segment that is missing or incomplete, and clears the
        ' second box when the first box is not four digits long.
        If Len(txtCc2.Text) = 0 Then
            If Len(txtCc1.Text) = 0 Then
                txtCc1.Focus()
            ElseIf Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        Else
            If Len(txtCc1.Text) = 4 Then
                txtCc3.Focus()
            Else
                txtCc2.Text = ""
                txtCc2.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.TextChanged
        ' The last segment completes the key. Its name is shown and also kept in strDesc.
        If Len(txtCc4.Text) = txtCc4.MaxLength Then
            'cuenta COMPLETA
            strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text

            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub3.Text = strCtaM123.Trim
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc4.Text = ""
                txtCc4.SelectAll()
                txtCc4.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc3.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc4.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtCc4.Text)
                Case 0
                    ' Enter on an empty fourth box means a three-segment key. Verifica_Cc checks
                    ' it for children of length 19, and the same accept and reject rules as in the
                    ' third box apply.
                    Call Verifica_Cc()
                    If bolExisteNivInf = False Then  'si es último nivel
                        If bolExisteCnt = True Then Exit Sub
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Text = ""
                        txtCc4.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtCc4.Focus()
                    End If
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtCc4.Text = StrDup(4 - Len(txtCc4.Text), "0") & txtCc4.Text
                Case txtCc4.MaxLength
                    ' A full four-segment key has no deeper level, so this call only refreshes the
                    ' level labels and bolExisteCnt.
                    Call Verifica_Cc()
            End Select
        End If
    End Sub

    Private Sub txtCc4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            ' Accepted keys are also passed to the form's own OnKeyPress; e.Handled stays False,
            ' so the character is typed.
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtCc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc4.GotFocus
        ' Redirects focus to the first empty segment among the three before it.
        If Len(txtCc3.Text) = 0 Then
            If Len(txtCc2.Text) = 0 Then
                If Len(txtCc1.Text) = 0 Then
                    txtCc1.Focus()
                Else
                    txtCc2.Focus()
                End If
            Else
                txtCc3.Focus()
            End If
        End If
    End Sub

    '######################################################
    '############# Eventos Cta complentaria logo ##########
    '######################################################
    Private Sub txtCc1x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1x.TextChanged
        ' The complementary account boxes mirror the main ones. They use the same name procedures
        ' but write to the lbl*x labels and check with Verifica_Ccx.
        If Len(txtCc1x.Text) <> txtCc1x.MaxLength Then Exit Sub
        strCtaContab = txtCc1x.Text
        'NOMBRE DE LA CUENTA
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()

        If strCtaM123 <> Nothing Then
            lblMayorx.Text = strCtaM123.Trim
            txtcc2x.Focus()
        Else
            MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCc1x.SelectAll()
            txtCc1x.Focus()
        End If
    End Sub

    Private Sub txtCc1x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtCc1x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc1x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1x.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc2x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.TextChanged
        If Len(txtcc2x.Text) = txtcc2x.MaxLength Then
            'cuenta-sub completa
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
            'NOMBRE DE LA CUENTA
            strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
            ' Same sub-account lookup as txtCc2_TextChanged, for the complementary key.
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub1x.Text = strCtaM123.Trim
                txtcc3x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc2x.Text = ""
                txtcc2x.SelectAll()
                txtcc2x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc2x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtCc1x.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc2x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc2x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc2x.Text)
                Case 0
                    ' A complementary key that stops at the major account is always rejected, as
                    ' in the main boxes.
                    strCtaContab = txtCc1x.Text
                    'VERIFICA SI ES DE NIVEL INFERIOR (SIN) SUBCUENTA INFERIOR
                    Call Leer_CtaContab()
                    MessageBox.Show("No se permiten movimientos a nivel cuenta de mayor. " & Chr(13) & _
                                      "La cuenta " & txtCc1x.Text & " " & strDesc & Chr(13) & _
                                      "es una cuenta de mayor. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcc2x.Focus()
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtcc2x.Text = StrDup(4 - Len(txtcc2x.Text), "0") & txtcc2x.Text
                Case txtcc2x.MaxLength
                    txtcc3x.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc2x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc2x.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc2x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc2x.GotFocus
        If Len(txtCc1x.Text) = 0 Then
            txtCc1x.Focus()
        End If
    End Sub

    Private Sub txtCc3x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.TextChanged
        If Len(txtcc3x.Text) = txtcc3x.MaxLength Then
            'cuenta-subSub completa
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
            'NOMBRE DE LA CUENTA
            strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
            ' Same lookup as txtCc3_TextChanged, for the complementary key.
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub2x.Text = strCtaM123.Trim
                txtcc4x.Focus()
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc3x.Text = ""
                txtcc3x.SelectAll()
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc3x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc2x.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc3x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc3x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc3x.Text)
                Case 0
                    ' Same two-segment rules as txtCc3_KeyDown, checked with Verifica_Ccx.
                    Call Verifica_Ccx()
                    If bolExisteNivInf = False Then  'si es último nivel
                        If bolExisteCnt = True Then Exit Sub
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc2x.Text = ""
                        txtcc2x.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc3x.Focus()
                    End If
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtcc3x.Text = StrDup(4 - Len(txtcc3x.Text), "0") & txtcc3x.Text
                Case txtcc3x.MaxLength
                    txtcc4x.Focus()
            End Select
        End If
    End Sub

    Private Sub txtCc3x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc3x.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtCc3x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc3x.GotFocus
        If Len(txtcc2x.Text) = 0 Then
            If Len(txtCc1x.Text) = 0 Then
                txtCc1x.Focus()
            ElseIf Len(txtCc1x.Text) = 4 Then
                txtcc2x.Focus()
            Else
                txtcc2x.Text = ""
                txtcc2x.Focus()
            End If
        Else
            If Len(txtCc1x.Text) = 4 Then
                txtcc3x.Focus()
            Else
                txtcc2x.Text = ""
                txtcc2x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4x_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.TextChanged
        If Len(txtcc4x.Text) = txtcc4x.MaxLength Then
            'cuenta COMPLETA
            strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text

            strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
            ' Same final-level lookup as txtCc4_TextChanged; the name is also kept in strDesc.
            Call Leer_NomCta()

            If strCtaM123 <> Nothing Then
                lblSub3x.Text = strCtaM123.Trim
                strDesc = strCtaM123.Trim
            Else
                MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcc4x.Text = ""
                txtcc4x.SelectAll()
                txtcc4x.Focus()
            End If
        End If
    End Sub

    Private Sub txtCc4x_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            txtcc3x.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtCc4x_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcc4x.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Select Case Len(txtcc4x.Text)
                Case 0
                    ' Same three-segment rules as txtCc4_KeyDown, checked with Verifica_Ccx.
                    Call Verifica_Ccx()
                    If bolExisteNivInf = False Then  'si es último nivel
                        If bolExisteCnt = True Then Exit Sub
                        MessageBox.Show("No existe la cuenta contable " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Text = ""
                        txtcc4x.Focus()
                    Else
                        MessageBox.Show("Sólo se permiten movimientos a último nivel." & Chr(13) & _
                                        "La cuenta " & Chr(13) & strCtaContab & " " & strDesc & Chr(13) & _
                                        "tiene subcuentas. ", "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtcc4x.Focus()
                    End If
                Case 1, 2, 3
                    'Agrandar a 4 para que lleve ceros
                    txtcc4x.Text = StrDup(4 - Len(txtcc4x.Text), "0") & txtcc4x.Text
                Case txtcc4x.MaxLength
                    ' A full complementary key only refreshes its labels and bolExisteCnt.
                    Call Verifica_Ccx()
            End Select
        End If
    End Sub

    Private Sub txtCc4x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcc4x.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Or e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
            MyBase.OnKeyPress(e)
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same focus redirection as txtCc4_GotFocus, for the complementary boxes.
    ''' </summary>
    Private Sub txtCc4x_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcc4x.GotFocus
        If Len(txtcc3x.Text) = 0 Then
            If Len(txtcc2x.Text) = 0 Then
                If Len(txtCc1x.Text) = 0 Then
                    txtCc1x.Focus()
                Else
                    txtcc2x.Focus()
                End If
            Else
                txtcc3x.Focus()
            End If
        End If
    End Sub

    Private Sub Leer_NomCta()
        'LEER TABLA catalogo de cuentas 
        strCtaM123 = Nothing
        ' strCtaM123 was cleared above, so an exception leaves it as Nothing, which callers read
        ' as "not found".
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlClient.SqlCommand(strNomCta, cnnBDCntNomCta)
            ' ExecuteScalar returns the first column of the first row, or Nothing when the
            ' procedure returns no rows.
            strCtaM123 = cmdNomCta.ExecuteScalar

        Catch excCta As Exception
            MessageBox.Show(excCta.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub

    Private Sub Leer_CtaContab()
        ' Outputs are cleared before the query, so a miss or an error reads as "no such account"
        ' with an empty description.
        strDesc = ""
        'LEER TABLA CATALOGO DE CUENTAS
        Try
            bolExisteCnt = False
            cnnBDCnt.ConnectionString = modstrcnnBDCnt
            cnnBDCnt.Open()
            '---
            strCuenta = "SELECT * FROM CntCat WHERE CntCat_Clave = " & PreparaStr(strCtaContab)
            '---
            cmdCuenta = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            dapCuenta.SelectCommand = New SqlClient.SqlCommand(strCuenta, cnnBDCnt)
            darCuenta = cmdCuenta.ExecuteReader
            ' Looks for an exact match on the spaced key. Column 1 of the row is taken as the
            ' account description.
            If darCuenta.HasRows Then
                If darCuenta.Read Then
                    strDesc = darCuenta.GetString(1).Trim
                    bolExisteCnt = True
                End If
            End If
        Catch excCta As Exception
            MessageBox.Show(excCta.Message.ToString)
        Finally
            cmdCuenta.Dispose()
            dapCuenta.Dispose()
            If darCuenta IsNot Nothing Then darCuenta.Close()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
    End Sub

    Private Sub Verifica_Cc()
        ' Joins the box texts without spaces, so full boxes give 4, 8, 12 or 16 digits.
        strClave = (txtCc1.Text.Trim & txtCc2.Text.Trim & txtCc3.Text.Trim & txtCc4.Text.Trim).Trim
        ' If all boxes are empty, focus goes back to the first one and no flags are changed.
        If Len(strClave) = 0 Then
            txtCc1.Focus()
            Exit Sub
        End If
        ' Agregar_espacios rebuilds the spaced key in strCtaContab from strClave.
        Call Agregar_espacios()
        Call Inicializa_MensajeCuenta()
        ' Defaults to "has children". A key with only the first segment, or any length not handled
        ' below, therefore keeps being rejected as not last-level.
        bolExisteNivInf = True 'si existe
        Select Case Len(strClave)
            ' With two segments, such as "1102 0001", the major name is shown, and the key has
            ' children if any 14-character key begins with its 9 characters.
            Case 8
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayor.Text = strDesc
                strCtaContab = strCtaContabAnt
                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & _
                       PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                Call Leer_NivelInf()
            ' With three segments, the major and sub-account names are shown, and the key has
            ' children if any 19-character key begins with its 14 characters.
            Case 12
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayor.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                lblSub1.Text = strDesc
                strCtaContab = strCtaContabAnt
                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & _
                    PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                Call Leer_NivelInf()
            ' Four segments are the deepest level, so the three upper labels are filled and no
            ' child query is needed.
            Case 16
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayor.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                lblSub1.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                Call Leer_CtaContab()
                lblSub2.Text = strDesc
                strCtaContab = strCtaContabAnt
                bolExisteNivInf = False  'no hay más subcuentas
        End Select
        ' Runs for every length, so bolExisteCnt and strDesc always describe the full key that was
        ' entered.
        Call Leer_CtaContab()
    End Sub

    Private Sub Verifica_Ccx()
        ' Mirror of Verifica_Cc for the complementary boxes; it writes to the lbl*x labels.
        strClave = (txtCc1x.Text.Trim & txtcc2x.Text.Trim & txtcc3x.Text.Trim & txtcc4x.Text.Trim).Trim
        If Len(strClave) = 0 Then
            txtCc1x.Focus()
            Exit Sub
        End If
        Call Agregar_espacios()
        Call Inicializa_MensajeCuentax()
        bolExisteNivInf = True 'si existe
        Select Case Len(strClave)
            Case 8
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt
                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,9) = " & _
                       PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("14") & ""
                Call Leer_NivelInf()
            Case 12
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt
                strNivInf = "SELECT * FROM CntCat WHERE LEFT(CntCat_Clave,14) = " & _
                    PreparaStr(strCtaContab) & " AND LEN(CntCat_Clave)= " & PreparaStr("19") & ""
                Call Leer_NivelInf()
            Case 16
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)
                Call Leer_CtaContab()
                lblSub2x.Text = strDesc
                strCtaContab = strCtaContabAnt
                bolExisteNivInf = False  'no hay más subcuentas
            Case 19
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4)
                Call Leer_CtaContab()
                lblMayorx.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4)
                Call Leer_CtaContab()
                lblSub1x.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4)

                Call Leer_CtaContab()
                lblSub2x.Text = strDesc
                strCtaContab = strCtaContabAnt
                strCtaContabAnt = strCtaContab
                strCtaContab = Mid(strCtaContab, 1, 4) & " " & Mid(strCtaContab, 6, 4) & " " & Mid(strCtaContab, 11, 4) & " " & Mid(strCtaContab, 16, 4)

                Call Leer_CtaContab()
                lblSub3x.Text = strDesc
                strCtaContab = strCtaContabAnt
                bolExisteNivInf = False  'no hay más subcuentas
        End Select
        ' As in Verifica_Cc, the final lookup sets bolExisteCnt and strDesc for the full
        ' complementary key.
        Call Leer_CtaContab()
    End Sub


    ''' <summary>
    ''' Rebuilds the spaced key from the digits the caller left in strClave (peso boxes in
    ''' Verifica_Cc, dollar boxes in Verifica_Ccx): "1102000100020003" becomes "1102 0001 0002 0003".
    ''' Lengths not listed leave strCtaContab empty.
    ''' </summary>
    Private Sub Agregar_espacios()
        strCtaContab = ""
        Select Case Len(strClave)
            ' Lengths 1 and 2 are copied unchanged, so a short first box gives a short key rather
            ' than a padded one.
            Case 1, 2, 4
                strCtaContab = Mid(strClave, 1, 4)
            Case 8
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4)
            Case 12
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4)
            Case 16
                strCtaContab = Mid(strClave, 1, 4) & " " & Mid(strClave, 5, 4) & " " & Mid(strClave, 9, 4) & " " & Mid(strClave, 13, 4)
        End Select
    End Sub

    ''' <summary>
    ''' Clears the level names of the main account. The TextChanged handlers and the Exhibe_*
    ''' routines fill them again.
    ''' </summary>
    Private Sub Inicializa_MensajeCuenta()
        lblMayor.Text = ""
        lblSub1.Text = ""
        lblSub2.Text = ""
        lblSub3.Text = ""
    End Sub

    Private Sub Inicializa_MensajeCuentax()
        lblMayorx.Text = ""
        lblSub1x.Text = ""
        lblSub2x.Text = ""
        lblSub3x.Text = ""
    End Sub

    Private Sub Leer_NivelInf()
        'LEER TABLA CATALOGO DE CUENTAS
        Try
            ' Starts as False, so a failed query reads as "no children".
            bolExisteNivInf = False
            cnnBDCnt2.ConnectionString = modstrcnnBDCnt
            cnnBDCnt2.Open()
            cmdNivInf = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            dapNivInf.SelectCommand = New SqlClient.SqlCommand(strNivInf, cnnBDCnt2)
            darNivInf = cmdNivInf.ExecuteReader
            ' Any row at all means the key has at least one child account.
            If darNivInf.HasRows Then bolExisteNivInf = True
        Catch excCta As Exception
            MessageBox.Show(excCta.Message.ToString)
        Finally
            cmdNivInf.Dispose()
            dapNivInf.Dispose()
            If darNivInf IsNot Nothing Then darNivInf.Close()
            cnnBDCnt2.Close()
            cnnBDCnt2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Exhibe_Mayor, Exhibe_Sub1, Exhibe_Sub2 and Exhibe_Sub3 each rebuild the key prefix for their
    ''' level from the boxes and show the procedure's name. Unlike the TextChanged handlers, they
    ''' blank the label on a miss and do not move focus or show a message.
    ''' </summary>
    Private Sub Exhibe_Mayor()
        strCtaContab = txtCc1.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblMayor.Text = strCtaM123.Trim
        Else
            lblMayor.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub1()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub1.Text = strCtaM123.Trim
        Else
            lblSub1.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub2()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub2.Text = strCtaM123.Trim
        Else
            lblSub2.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub3()
        strCtaContab = txtCc1.Text & " " & txtCc2.Text & " " & txtCc3.Text & " " & txtCc4.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub3.Text = strCtaM123.Trim
        Else
            lblSub3.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The x versions do the same for the complementary boxes and labels.
    ''' </summary>
    Private Sub Exhibe_Mayorx()
        strCtaContab = txtCc1x.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblMayorx.Text = strCtaM123.Trim
        Else
            lblMayorx.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub1x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text
        strNomCta = "EXEC sp_NomSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub1x.Text = strCtaM123.Trim
        Else
            lblSub1x.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub2x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text
        strNomCta = "EXEC sp_NomSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub2x.Text = strCtaM123.Trim
        Else
            lblSub2x.Text = ""
        End If
    End Sub

    Private Sub Exhibe_Sub3x()
        strCtaContab = txtCc1x.Text & " " & txtcc2x.Text & " " & txtcc3x.Text & " " & txtcc4x.Text
        strNomCta = "EXEC sp_NomSubSubSub " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        If strCtaM123 <> Nothing Then
            lblSub3x.Text = strCtaM123.Trim
        Else
            lblSub3x.Text = ""
        End If
    End Sub

    Private Sub Proceso_CargarLogos()
        'CARGAR LOGOS EXISTENTES EN EL DIRECTORIO
        Try
            ' Lists the .jpg files in the logo directory under Program Files.
            strBan = strPF & modPathDirSie & modPathDirLog & "\*.jpg"
            ' Dir returns the first matching file name only, or "" when none match. Later calls to
            ' Dir() with no argument return the next match.
            strBan = Dir(strBan, FileAttribute.Normal)
            If Len(strBan) Then
                cmbBan.Items.Add(strBan)
                Do While True
                    ' The loop ends when Dir returns "", after every match has been added.
                    strBan = Dir()
                    If strBan = "" Then Exit Do
                    cmbBan.Items.Add(strBan)
                Loop
            End If
            cmbBan.Text = ""
        Catch excBan As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills indices 0 to 7 of MsgErr; in this form only entry 0 is read, by ValidaNom.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe el formato de cheque"
    End Sub

    Private Function ValidaNom() As Boolean
        ' Rejects an empty name or one that starts with a space, and shows message 0 next to the
        ' box.
        If txtNom.Text = "" Or Len(txtNom.Text) = 0 Or Mid(txtNom.Text, 1, 1) = " " Then
            Beep()
            ErrorProv.SetError(txtNom, MsgErr(0))
            ' Exit Function returns the default value, False.
            Exit Function
        End If
        ErrorProv.SetError(txtNom, "")
        Return True
    End Function


    Private Function PreparaStr(ByVal strValor As String) As String
        'VALIDA CAMPOS QUE ACEPTAN NULOS
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            'VALIDA COMILLAS
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function

    Private Sub Exhibe_mensaje()
        '        intMensaje = 2 mensaje cuando no se pueda borrar un registro o se pida una clave
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub
End Class
