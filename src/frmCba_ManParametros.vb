' Edits a single parameter row: on/off flags packed into a character vector, two whole-number VAT
' rates, nine VAT-option check boxes and an accounting ledger key. On load it fills module-level
' variables from the CbaPrm row and shows them; Save writes those variables back to CbaPrm and
' both rates to CbaIva, then logs which flags changed. The form's methods pass values to each
' other through shared fields (strDatos, strNomCta, decIva, intI) rather than parameters. Each
' database step reuses the cnnBDCba connection, setting its connection string again and opening it
' before use.
Imports System.Globalization.CultureInfo
Public Class frmCba_ManParametros

    Dim claExhibeLogo As New claseExhibeLogo

    Dim cnnBDCnt As New SqlClient.SqlConnection

    ''' <summary>
    ''' Shared by Leer_Parametros, Actualiza_datos and Exhibe_Lab; each one sets the connection
    ''' string, opens the connection, then closes and disposes it, so none of them can run while
    ''' another holds it open.
    ''' </summary>
    Dim cnnBDCba As New SqlClient.SqlConnection

    ''' <summary>
    ''' Kept separate from cnnBDCba so Leer_NomCta can run while Leer_Parametros still has a reader
    ''' open on cnnBDCba.
    ''' </summary>
    Dim cnnBDCntNomCta As New SqlClient.SqlConnection

    Dim frmConCatCta As New frmCba_ConsultarCatCtaDesMay

    Dim dapCnt As New SqlClient.SqlDataAdapter
    Dim darCnt As SqlClient.SqlDataReader
    Dim cmdCnt As New SqlClient.SqlCommand

    Dim cmdNomCta As New SqlClient.SqlCommand
    Dim strNomCta As String

    Dim strCtaM123 As String


    Dim dapCba As New SqlClient.SqlDataAdapter
    Dim dasCba As New DataSet
    Dim darCba As SqlClient.SqlDataReader
    Dim cmdCba As New SqlClient.SqlCommand
    Dim davCba As New DataView
    Dim strCba As String

    Dim strPrm As String


    Dim cmdDatos As New SqlClient.SqlCommand
    Dim darDatos As SqlClient.SqlDataReader
    Dim strDatos As String

    ''' <summary>
    ''' Key of the one CbaPrm row that is read and updated.
    ''' </summary>
    Dim strClave As String = "0001"
    Dim bolExisteRegistro As Boolean


    Dim strEmp As String
    Dim strDom As String
    Dim strCol As String
    Dim strCiu As String
    Dim strRfc As String
    Dim strImp As String

    Dim strMsg As String
    ''' <summary>
    ''' Copy of modVecCba as it was read, compared with the new vector on Save to list the changed
    ''' flags.
    ''' </summary>
    Dim strVecSeg As String

    Dim MsgErr(10) As String
    Dim bolError As Boolean
    Dim strTemporal As String
    Dim strDes As String
    ''' <summary>
    ''' Shared loop counter; Grabar_Iva reads it as the CbaIva key, so it must hold 1 or 2 while
    ''' that method runs.
    ''' </summary>
    Dim intI As Integer

    ''' <summary>
    ''' Slots 1 to 9 hold Label1..Label9 and CheckBox1..CheckBox9; slot 0 is never filled.
    ''' </summary>
    Dim ctrlLab(9) As Label
    Dim ctrlChk(9) As CheckBox
    Dim decIva As Decimal

    Private Sub frmCba_ManParametros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ' The control arrays must be filled before Exhibe_Parametros uses them. The connection
        ' test runs before Leer_Parametros, so its manual-off check sees modVecCba as it stood
        ' before this form read it.
        Msg_Error()
        Cargar_Chk()
        Cargar_Lab()
        Conexion_a_Contabilidad()
        Leer_Parametros()
        Exhibe_Parametros()
        If modStaCnx = "1" Then
            fraCta.Enabled = True
        Else
            fraCta.Enabled = False
        End If
        chkIntCnt.Focus()

    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)

            ' Button index 2 is the only one handled.
            Case 2 'Grabar
                Try
                    Grabar_parametros()
                    ' A failed UPDATE leaves bolError set, so nothing is logged and the form stays
                    ' open for another try.
                    If bolError Then Exit Try
                    strMsg = ""
                    ' Each flag that differs from the snapshot adds its name and new value, e.g.
                    ' position 1 going from "0" to "1" adds ", ModSalLib1". Positions 5 to 9 are
                    ' not compared.
                    If Mid(modVecCba, 1, 1) <> Mid(strVecSeg, 1, 1) Then strMsg = strMsg & ", ModSalLib" & Mid(modVecCba, 1, 1)
                    If Mid(modVecCba, 2, 1) <> Mid(strVecSeg, 2, 1) Then strMsg = strMsg & ", ModSalBan" & Mid(modVecCba, 2, 1)
                    If Mid(modVecCba, 3, 1) <> Mid(strVecSeg, 3, 1) Then strMsg = strMsg & ", CopDes" & Mid(modVecCba, 3, 1)
                    If Mid(modVecCba, 4, 1) <> Mid(strVecSeg, 4, 1) Then strMsg = strMsg & ", NomCom" & Mid(modVecCba, 4, 1)



                    If Mid(modVecCba, 10, 1) <> Mid(strVecSeg, 10, 1) Then strMsg = strMsg & ", CnxCnt" & Mid(modVecCba, 10, 1)
                    If Mid(modVecCba, 11, 1) <> Mid(strVecSeg, 11, 1) Then strMsg = strMsg & ", NoParConc" & Mid(modVecCba, 11, 1)

                    strTipo = "M"
                    strActividad = "Modificación: Parámetros. " & strMsg
                    ' The activity text is cut to 200 characters before Registra_seguridad records
                    ' it.
                    strActividad = Mid(strActividad, 1, 200).Trim
                    Registra_seguridad()
                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try


        End Select


    End Sub
    Private Sub Leer_Parametros()
        Try

            bolExisteRegistro = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()

            ' PreparaStr quotes the key, so the WHERE clause compares against '0001'.
            strPrm = "SELECT * FROM CbaPrm WHERE CbaPrm_Cve = " & PreparaStr(strClave)
            cmdCba = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            dapCba.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            darCba = cmdCba.ExecuteReader

            ' Columns are read by ordinal position. Each one has its own Try, so a NULL or wrongly
            ' typed column falls back to a default without stopping the others.
            If darCba.HasRows Then
                If darCba.Read Then
                    Try
                        modMesOpe = darCba.GetString(1)
                        ' Left-pads to two digits: "3" becomes "03". A trimmed value longer than
                        ' two characters gives StrDup a negative count, which throws, so the catch
                        ' sets "01".
                        modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim
                    Catch ex As Exception
                        modMesOpe = "01"
                    End Try
                    Try
                        modDom = darCba.GetString(3)
                    Catch ex As Exception
                        modDom = ""
                    End Try
                    Try
                        modCol = darCba.GetString(4)
                    Catch ex As Exception
                        modCol = ""
                    End Try
                    Try
                        modCiu = darCba.GetString(5)
                    Catch ex As Exception
                        modCiu = ""
                    End Try
                    Try
                        modRfc = darCba.GetString(6)
                    Catch ex As Exception
                        modRfc = ""
                    End Try
                    Try
                        modUrl = darCba.GetString(9)
                    Catch ex As Exception
                        modUrl = ""
                    End Try

                    Try
                        modVecCba = darCba.GetString(10)
                        ' The snapshot is taken only when the vector is read; the fallback of 100
                        ' zeros leaves strVecSeg untouched.
                        strVecSeg = modVecCba
                    Catch ex As Exception
                        modVecCba = StrDup(100, "0")
                    End Try

                    Try
                        ' CInt uses banker's rounding, so 16.5 becomes 16 and 17.5 becomes 18.
                        mIvaZf = CInt(darCba.GetDecimal(11))
                    Catch ex As Exception
                        mIvaZf = 0
                    End Try
                    Try
                        mIvaInt = CInt(darCba.GetDecimal(12))
                    Catch ex As Exception
                        mIvaInt = 0
                    End Try
                    Try
                        mVecIva = darCba.GetString(13)
                    Catch ex As Exception
                        mVecIva = ""
                    End Try
                    Try
                        mCtaIvaAcr = darCba.GetString(15).Trim
                    Catch ex As Exception
                        mCtaIvaAcr = ""
                    End Try
                    If mCtaIvaAcr <> "" Then
                        ' The lookup puts the ledger name in strCtaM123. This path sets lblMayor
                        ' only when the key is empty.
                        strNomCta = "EXEC sp_NomMayor " & PreparaStr(mCtaIvaAcr)
                        Leer_NomCta()
                    Else
                        lblMayor.Text = ""
                    End If

                    ' Set only when a row was found and read.
                    bolExisteRegistro = True

                End If
            Else

            End If

        Catch E As Exception
            MessageBox.Show(E.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCba.Dispose()
            dapCba.Dispose()
            ' The reader is closed before its connection is closed.
            If darCba IsNot Nothing Then darCba.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try

    End Sub
    Private Sub Exhibe_Parametros()

        ' Positions 1 to 4, 10 and 11 of the vector drive the six flag check boxes; any other
        ' character, or a vector too short to reach a position, shows the box unchecked.
        If Mid(modVecCba, 1, 1) = "1" Then chkSalLib.Checked = True Else chkSalLib.Checked = False
        If Mid(modVecCba, 2, 1) = "1" Then chkSalBan.Checked = True Else chkSalBan.Checked = False
        If Mid(modVecCba, 3, 1) = "1" Then chkCop.Checked = True Else chkCop.Checked = False
        If Mid(modVecCba, 4, 1) = "1" Then chkNomCom.Checked = True Else chkNomCom.Checked = False

        If Mid(modVecCba, 10, 1) = "1" Then chkIntCnt.Checked = True Else chkIntCnt.Checked = False
        If Mid(modVecCba, 11, 1) = "1" Then chkNoParCon.Checked = True Else chkNoParCon.Checked = False


        txtCc1.Text = mCtaIvaAcr
        Exhibe_Chk()
        Exhibe_Lab()

        ' A rate of 16 is shown as 16.00, using the current culture's decimal separator.
        txtIvaZf.Text = Format(CDec(mIvaZf), "#0.00")
        txtIvaInt.Text = Format(CDec(mIvaInt), "#0.00")


    End Sub
    Private Sub Actualiza_datos()

        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            ' Runs whatever SQL was last put in strDatos.
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()

        Catch ex As Exception
            ' Errors are shown here and not rethrown; bolError tells the callers that the update
            ' failed.
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try

    End Sub
    Private Sub Grabar_parametros()


        bolError = False
        ' The vector must already reach position 11. Mid assignments replace characters in place,
        ' and the 100-zero fallback from Leer_Parametros is long enough.
        If chkSalLib.Checked = True Then Mid(modVecCba, 1, 1) = "1" Else Mid(modVecCba, 1, 1) = "0"
        If chkSalBan.Checked = True Then Mid(modVecCba, 2, 1) = "1" Else Mid(modVecCba, 2, 1) = "0"
        If chkCop.Checked = True Then Mid(modVecCba, 3, 1) = "1" Else Mid(modVecCba, 3, 1) = "0"
        If chkNomCom.Checked = True Then Mid(modVecCba, 4, 1) = "1" Else Mid(modVecCba, 4, 1) = "0"

        If chkIntCnt.Checked = True Then Mid(modVecCba, 10, 1) = "1" Else Mid(modVecCba, 10, 1) = "0"


        ' This uses the same whole-number rounding as on load, so "15.7" is saved as 16. Empty or
        ' non-numeric text makes CDec throw, and the caller's Try reports it before the database
        ' is touched.
        mIvaZf = CInt(CDec(txtIvaZf.Text))
        mIvaInt = CInt(CDec(txtIvaInt.Text))

        If Len(mVecIva) < 9 Then mVecIva = Mid(mVecIva & StrDup(9, "0"), 1, 9)
        For intI = 1 To 9
            ' The Mid statement overwrites characters in place and never lengthens the string, so
            ' mVecIva is padded to nine characters before the loop. Position n matches CheckBoxn.
            If ctrlChk(intI).Checked = True Then Mid(mVecIva, intI, 1) = "1" Else Mid(mVecIva, intI, 1) = "0"
        Next

        ' An empty account box is written as NULL, because PreparaStr turns blank text into NULL.
        mCtaIvaAcr = txtCc1.Text

        ' Position 11 is set after the other values, but before the UPDATE text is built, so it is
        ' still saved.
        If chkNoParCon.Checked = True Then Mid(modVecCba, 11, 1) = "1" Else Mid(modVecCba, 11, 1) = "0"


        Try

            ' Every value goes through PreparaStr, so quotes are doubled and blanks become NULL.
            ' For example, a rate of 16 becomes '16'.
            strPrm = "UPDATE CbaPrm SET CbaPrm_VecCba = " & PreparaStr(modVecCba) & " ,CbaPrm_IvaZf = " & PreparaStr(CStr(mIvaZf)) & " ,CbaPrm_IvaInt = " & PreparaStr(CStr(mIvaInt)) & " ,CbaPrm_VecIva = " & PreparaStr(mVecIva) & " ,CbaPrm_CtaIvaAcr = " & PreparaStr(mCtaIvaAcr) & " WHERE CbaPrm_Cve = " & PreparaStr(strClave)
            dapCba.UpdateCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            strDatos = strPrm
            ' The statement is executed by Actualiza_datos, which receives it through strDatos.
            Call Actualiza_datos()
            ' A failure skips both CbaIva updates, although Finally still runs.
            If bolError Then Exit Sub
            Beep()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCba.Dispose()
        End Try

        ' Key 1 receives the first rate (mIvaZf) and key 2 the second (mIvaInt). Grabar_Iva takes
        ' the key from this loop's intI and the value from decIva.
        For intI = 1 To 2

            Select Case intI
                Case 1
                    decIva = mIvaZf
                    Grabar_Iva()
                Case 2
                    decIva = mIvaInt
                    Grabar_Iva()
            End Select
        Next intI

    End Sub
    Private Sub Grabar_Iva()
        Try
            ' The invariant culture keeps a period as the decimal separator whatever the user's
            ' locale. bolError is not checked here, so the second update still runs after the
            ' first fails, and the flag stays set for the caller.
            strPrm = "UPDATE CbaIva SET CbaIva_Por = " & PreparaStr(decIva.ToString(InvariantCulture)) & " WHERE CbaIva_Cve = " & PreparaStr(CStr(intI))
            dapCba.UpdateCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            strDatos = strPrm
            Call Actualiza_datos()
            Beep()

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCba.Dispose()
        End Try
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Returns the bare word NULL for blank input. Otherwise it doubles single quotes, trims
        ' and wraps the value, so "O'Neil " becomes 'O''Neil'. A Nothing argument throws on Trim.
        If strValor.Trim = "" Then Return "NULL"
        strValor = Replace(strValor, "'", "''")
        PreparaStr = "'" & strValor.Trim & "'"

    End Function
    Private Sub Msg_Error()
        ' Slots 0 to 7 are filled; in this form only slot 2 is shown, by the rate boxes' LostFocus
        ' handlers.
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"

    End Sub

    Private Sub Conexion_a_Contabilidad()

        ' An empty return means the test open succeeded; any other text is the exception message.
        If PruebaConexion_BDCnt() <> "" Then
            ' Conexión no Activada.
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada.  " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "Sin conexión a la Base de Datos.")
            staCnx = "0"
            modIntCnx = 0
        Else
            ' Conexión si Activada.
            lblMsgBD.ForeColor = Color.Blue
            lblMsgBD.Text = "Interfase a Contabilidad Activada.  " & modstrBDCnt & " con conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Activada." & Chr(13) & "Con conexión a la Base de Datos.")
            staCnx = "1"

        End If

        ' Position 10 of the vector turned off by hand overrides a working connection. The label
        ' and staCnx then show it as inactive.
        If Mid(modVecCba, 10, 1) = "0" Then
            ' Conexión no Activada manualmente.
            lblMsgBD.ForeColor = Color.Red
            lblMsgBD.Text = "Interfase a Contabilidad Inactivada. m " & modstrBDCnt & " sin conexión."
            ToolTip1.SetToolTip(lblMsgBD, "Interfase a Contabilidad Inactivada." & Chr(13) & "La conexión a la Base de Datos está " & Chr(13) & "inactivada en forma manual." & Chr(13) & "Opción en parámetros.")
            staCnx = "0"
        End If

        ' Load reads modStaCnx to enable or disable the account frame.
        modStaCnx = staCnx

    End Sub
    Public Function PruebaConexion_BDCnt(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String

        ' The connection is opened only to prove it can be, then closed and disposed straight
        ' away. If it is already open, success is returned without a new test.
        If cnnBDCnt.State <> ConnectionState.Open Then
            Try
                cnnBDCnt.ConnectionString = modstrcnnBDCnt
                cnnBDCnt.Open()
                PruebaConexion_BDCnt = ""
            Catch ex As Exception
                PruebaConexion_BDCnt = ex.Message
            Finally
                cnnBDCnt.Close()
                cnnBDCnt.Dispose()
            End Try
        Else
            Return ""
        End If
    End Function
    Private Sub Exhibe_Chk()
        For intI = 1 To 9
            ' Position n of the VAT vector drives CheckBoxn; positions past the end of the string
            ' read as empty and leave the box unchecked.
            If Mid(mVecIva, intI, 1) = "1" Then ctrlChk(intI).Checked = True Else ctrlChk(intI).Checked = False
        Next

    End Sub
    Private Sub Exhibe_Lab()

        ' This runs without a Try, so a database error here goes to the Load handler.
        cnnBDCba.ConnectionString = modstrcnnBDCba
        cnnBDCba.Open()

        For intI = 0 To 8
            strDes = ""
            ' Status keys 0 to 8 fill Label1 to Label9, one slot above the key. A missing row or a
            ' NULL description leaves the label blank.
            strPrm = "SELECT * FROM CbaSta WHERE CbaSta_Cve = " & PreparaStr(CStr(intI))
            cmdCba = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            dapCba.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            darCba = cmdCba.ExecuteReader
            If darCba.HasRows Then
                If darCba.Read Then
                    Try
                        strDes = darCba.GetString(1).Trim
                    Catch ex As Exception
                        strDes = ""
                    End Try
                End If
            Else
            End If

            ctrlLab(intI + 1).Text = strDes.Trim
            cmdCba.Dispose()
            dapCba.Dispose()
            darCba.Close()
        Next

        cnnBDCba.Close()
        cnnBDCba.Dispose()
    End Sub
    Private Sub Cargar_Chk()
        ctrlChk(1) = CheckBox1
        ctrlChk(2) = CheckBox2
        ctrlChk(3) = CheckBox3
        ctrlChk(4) = CheckBox4
        ctrlChk(5) = CheckBox5
        ctrlChk(6) = CheckBox6
        ctrlChk(7) = CheckBox7
        ctrlChk(8) = CheckBox8
        ctrlChk(9) = CheckBox9

    End Sub
    Private Sub Cargar_Lab()

        ctrlLab(1) = Label1
        ctrlLab(2) = Label2
        ctrlLab(3) = Label3
        ctrlLab(4) = Label4
        ctrlLab(5) = Label5
        ctrlLab(6) = Label6
        ctrlLab(7) = Label7
        ctrlLab(8) = Label8
        ctrlLab(9) = Label9


    End Sub

    Private Sub txtIvaZf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIvaZf.LostFocus
        Try
            mIvaZf = CInt(CDec(txtIvaZf.Text))
            ' Rounds and reformats what was typed: "7.5" becomes 8.00, while "8.5" becomes 8.00
            ' because CInt rounds halves to even. Text that is not numeric keeps its value and
            ' shows the "numbers only" message.
            txtIvaZf.Text = Format(mIvaZf, "#0.00")
        Catch ex As Exception
            MessageBox.Show(MsgErr(2), "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtIvaInt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIvaInt.LostFocus
        Try
            mIvaInt = CInt(CDec(txtIvaInt.Text))
            txtIvaInt.Text = Format(mIvaInt, "#0.00")
        Catch ex As Exception
            MessageBox.Show(MsgErr(2), "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmsConCtaContab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsConCtaContab.Click
        Try
            ' modClaveCnt is read after the modal lookup closes. Empty means nothing was picked,
            ' and otherwise its first four characters become the ledger key.
            frmConCatCta.ShowDialog()
            If modClaveCnt = "" Then
                txtCc1.Focus()
            Else
                ' Setting the text also raises TextChanged, which can run the same lookup before
                ' Exhibe_Mayor does.
                txtCc1.Text = Mid(modClaveCnt, 1, 4)
                Call Exhibe_Mayor()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Exhibe_Mayor()
        strCtaContab = txtCc1.Text
        strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
        Call Leer_NomCta()
        ' A string compared with Nothing is compared with the empty string, so both Nothing and ""
        ' clear the label.
        If strCtaM123 <> Nothing Then
            lblMayor.Text = strCtaM123.Trim
        Else
            lblMayor.Text = ""
        End If
    End Sub
    Private Sub Leer_NomCta()
        Try
            cnnBDCntNomCta.ConnectionString = modstrcnnBDCnt
            cnnBDCntNomCta.Open()
            cmdNomCta = New SqlClient.SqlCommand(strNomCta, cnnBDCntNomCta)
            ' When the procedure returns no row, ExecuteScalar gives Nothing, and the callers
            ' treat that as "account not found".
            strCtaM123 = CStr(cmdNomCta.ExecuteScalar)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdNomCta.Dispose()
            cnnBDCntNomCta.Close()
            cnnBDCntNomCta.Dispose()
        End Try
    End Sub
    Private Sub txtCc1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCc1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' Moves on only when exactly four characters have been typed; otherwise focus stays in
            ' the box.
            If Len(txtCc1.Text) = 4 Then
                txtCc2.Focus()
            Else
                txtCc1.Focus()
            End If

        End If
    End Sub

    Private Sub txtCc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCc1.KeyPress

        ' Enter, Tab and Escape are swallowed; digits and other control keys such as Backspace
        ' pass; every other character is blocked.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtCc1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCc1.TextChanged
        ' The lookup runs only once the text reaches MaxLength. A key that is not found shows an
        ' error and selects the text so it can be typed over.
        If Len(txtCc1.Text) = txtCc1.MaxLength Then
            strCtaContab = txtCc1.Text
            strNomCta = "EXEC sp_NomMayor " & PreparaStr(strCtaContab)
            Leer_NomCta()
            If strCtaM123 <> Nothing Then
                lblMayor.Text = strCtaM123.Trim
                txtCc2.Focus()
            Else
                MessageBox.Show("No existe la cuenta de mayor " & strCtaContab, "Cuenta contable no autorizada", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCc1.SelectAll()
                txtCc1.Focus()
            End If
        End If
    End Sub
End Class
