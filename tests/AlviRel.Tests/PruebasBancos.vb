Imports System.Data.SqlClient
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Cuentas bancarias (frmCba_AltaBancos y sus consultas), saldos (frmCba_Saldos), parámetros
''' (frmCba_ManParametros), meses auditados (frmCba_MesAud) y tipos de cambio (frmCba_AltTc).
''' </summary>
<TestFixture>
Public Class PruebasBancos

    ''' <summary>Tipo y actividad del último registro de seguridad, como "A Alta: Banco. …".</summary>
    Private Function UltimaAuditoria() As String
        ' Sorting by CbaSeguridad_Con descending puts the newest audit entry first. The helper
        ' joins that entry's type letter and activity text with one space, so an empty table fails
        ' with an index error.
        Dim tabla As DataTable = Entorno.Cba("SELECT CbaSeguridad_Tip, CbaSeguridad_Act FROM CbaSeguridad ORDER BY CbaSeguridad_Con DESC")
        Return tabla.Rows(0)(0).ToString & " " & tabla.Rows(0)(1).ToString
    End Function

    ''' <summary>
    ''' Each AltaBancos test loads or starts a bank by typing the key and sending Enter to
    ''' txtBan_KeyDown. The form pads the key to three digits, so "2" becomes "002".
    ''' </summary>
    Private Sub Clave(ByVal frm As frmCba_AltaBancos, ByVal strBan As String)
        frm.txtBan.Text = strBan
        Entorno.Tecla(frm, "txtBan_KeyDown", "txtBan", Keys.Enter)
    End Sub

#Region " frmCba_AltaBancos "

    <Test>
    Public Sub AltaBancos_EnterRellenaLaClaveYExhibeLaCuentaConLosNombresDeCadaNivel()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "2")
        Assert.That(frm.txtBan.Text, [Is].EqualTo("002"))
        Assert.That(frm.txtNom.Text, [Is].EqualTo("BANCOMER DOLARES"))
        Assert.That(frm.rad2.Checked, [Is].True)
        ' The three labels name the levels of bank 002's CbaBco_CtaCnt. lblSub3x names the deepest
        ' level of its complementary account.
        Assert.That({frm.lblMayor.Text, frm.lblSub1.Text, frm.lblSub2.Text}, [Is].EqualTo({"Bancos", "Bancos moneda extranjera", "Bancomer dólares cuenta 0987654321"}))
        Assert.That(frm.lblSub3x.Text, [Is].EqualTo("Complementaria Bancomer dólares 0987654321"))
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_AltaGrabaLaCuentaSusDoceSaldosYLaAuditoria()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        ' Bank 004 is not in CbaBco, so after Clave the fields describe a new record, and toolbar
        ' index 8 saves it.
        Clave(frm, "4")
        frm.txtNom.Text = "HSBC"
        frm.txtCtaBan.Text = "7777"
        frm.txtSalIni.Text = "1,500.00"
        frm.rad2.Checked = True
        frm.txtCc1.Text = "1102" : frm.txtCc2.Text = "0002" : frm.txtCc3.Text = "0001"
        frm.txtCc1x.Text = "1103" : frm.txtcc2x.Text = "0001" : frm.txtcc3x.Text = "0001" : frm.txtcc4x.Text = "0001"
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Dim bco As DataRow = Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = @p0", "004").Rows(0)
        ' The saved row shows how the fields are stored. The account boxes are joined with single
        ' spaces, so 1102, 0002 and 0001 give "1102 0002 0001". rad2 becomes currency "1".
        ' CbaBco_Aud is twelve zeros, the same width as the twelve-month CbaPrm_VecAud.
        Assert.That({bco("CbaBco_Nom"), bco("CbaBco_CtaCnt"), bco("CbaBco_Mon"), bco("CbaBco_CtaCom"), bco("CbaBco_Aud")}, [Is].EqualTo({"HSBC", "1102 0002 0001", "1", "1103 0001 0001 0001", "000000000000"}))
        ' The text "1,500.00", thousands separator included, is stored as the decimal 1500.
        Assert.That(bco("CbaBco_SalIniLib"), [Is].EqualTo(1500D))
        ' A new bank gets one CbaSal row per month, twelve in all.
        Assert.That(Entorno.Cba("SELECT * FROM CbaSal WHERE CbaSal_Bco = @p0", "004").Rows.Count, [Is].EqualTo(12))
        Assert.That(UltimaAuditoria(), [Is].EqualTo("A Alta: Banco. 004, HSBC 7777"))
        ' After a successful save the form is ready for the next key, with txtBan enabled and
        ' empty.
        Assert.That(frm.txtBan.Enabled And frm.txtBan.Text = "", [Is].True)
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_CambioGrabaLaCuentaYLaAuditoria()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "3")
        frm.txtNom.Text = "SANTANDER SERFIN"
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(Entorno.Cba("SELECT CbaBco_Nom, CbaBco_CtaCnt FROM CbaBco WHERE CbaBco_Bco = @p0", "003").Rows(0).ItemArray, [Is].EqualTo({"SANTANDER SERFIN", "1102 0001 0002"}))
        ' The audit text is built from the saved values: the key, the new name and the bank
        ' account number 5551234, which was not edited.
        Assert.That(UltimaAuditoria(), [Is].EqualTo("M Modificación: Banco. 003, SANTANDER SERFIN 5551234"))
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_BorrarPideConfirmacionYBorraLaCuentaYSusSaldos()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "3")
        ' Answering No to the confirmation must leave bank 003 in CbaBco. The key is loaded again
        ' before the second attempt, which is answered Yes.
        Respuestas.Encolar(DialogResult.No)
        Entorno.Boton(frm, "tbaPrincipal", 12)
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("Desea borrar el registro?"))
        Assert.That(Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = @p0", "003").Rows.Count, [Is].EqualTo(1))
        Clave(frm, "3")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 12)
        Assert.That(Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = @p0", "003").Rows.Count, [Is].EqualTo(0))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSal WHERE CbaSal_Bco = @p0", "003").Rows.Count, [Is].EqualTo(0))
        ' Deleting also removes the bank's CbaSal rows. The audit entry carries the name and
        ' account number the bank had when it was loaded.
        Assert.That(UltimaAuditoria(), [Is].EqualTo("B Baja: Banco. 003, SANTANDER 5551234"))
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_MenusDeConsultaCarganLaCuentaYLlenanLasCajasContables()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        ' This handler runs when the bank lookup opens. It selects grid row index 2, the third
        ' bank, and presses Aceptar, which returns key 003 to the bank form.
        Respuestas.CuandoSeAbra("frmCba_ConsultarBancos", Sub(f)
                                                                Dim con As frmCba_ConsultarBancos = CType(f, frmCba_ConsultarBancos)
                                                                con.grdBco.CurrentRowIndex = 2
                                                                con.btnAceptar.PerformClick()
                                                            End Sub)
        frm.cmnuConCatCen.PerformClick()
        Assert.That(frm.txtBan.Text, [Is].EqualTo("003"))
        Assert.That(frm.txtNom.Text, [Is].EqualTo("SANTANDER"))
        ' Elegir_Cuenta picks the lookup row by its account key, so the test does not depend on
        ' grid order. The catalog menu fills the first account boxes and the complement menu fills
        ' the "x" boxes.
        Respuestas.CuandoSeAbra("frmCba_ConsultarCatCtaDesMay", Sub(f) Elegir_Cuenta(f, "1102 0002 0001"))
        frm.mniConCatCta.PerformClick()
        ' A three-level account leaves the fourth box empty.
        Assert.That({frm.txtCc1.Text, frm.txtCc2.Text, frm.txtCc3.Text, frm.txtCc4.Text}, [Is].EqualTo({"1102", "0002", "0001", ""}))
        Assert.That({frm.lblMayor.Text, frm.lblSub1.Text, frm.lblSub2.Text}, [Is].EqualTo({"Bancos", "Bancos moneda extranjera", "Bancomer dólares cuenta 0987654321"}))
        Respuestas.CuandoSeAbra("frmCba_ConsultarCatCtaDesMay", Sub(f) Elegir_Cuenta(f, "1103 0001 0001 0001"))
        frm.mniConCatComp.PerformClick()
        Assert.That(frm.txtcc4x.Text, [Is].EqualTo("0001"))
        Assert.That(frm.lblSub3x.Text, [Is].EqualTo("Complementaria Bancomer dólares 0987654321"))
        frm.Close()
    End Sub

    ''' <summary>
    ''' Scans the lookup's DataView and makes the row whose CntCat_Clave matches the current row.
    ''' With duplicate keys the last match wins. With no match, the current row stays as it was
    ''' before Aceptar is pressed.
    ''' </summary>
    Private Sub Elegir_Cuenta(ByVal f As Form, ByVal strCta As String)
        Dim con As frmCba_ConsultarCatCtaDesMay = CType(f, frmCba_ConsultarCatCtaDesMay)
        Dim dav As DataView = CType(con.grdCat.DataSource, DataView)
        For i As Integer = 0 To dav.Count - 1
            If dav(i)("CntCat_Clave").ToString = strCta Then con.grdCat.CurrentRowIndex = i
        Next
        con.btnAceptar.PerformClick()
    End Sub

    <Test>
    Public Sub AltaBancos_CuentaContableInexistenteDiceNoExiste()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "1")
        Entorno.Boton(frm, "tbaPrincipal", 18)
        ' Setting the text is enough to run the check, with no key sent. 9999 is not a ledger
        ' account, so the message quotes only the first level.
        frm.txtCc1.Text = "9999"
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("No existe la cuenta de mayor 9999"))
        frm.txtCc1.Text = "1102"
        frm.txtCc2.Text = "0009"
        ' With a valid ledger account 1102, the error moves to the second level: the message
        ' quotes both levels and the rejected box is cleared.
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("No existe la cuenta contable 1102 0009"))
        Assert.That(frm.txtCc2.Text, [Is].EqualTo(""))
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_NombreQueEmpiezaConEspacioNoSeGraba()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "5")
        ' A name with a leading space counts as empty: the error provider marks txtNom and no row
        ' is written for 005.
        frm.txtNom.Text = " HSBC"
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(frm.ErrorProv.GetError(frm.txtNom), [Is].EqualTo("Este campo requiere información"))
        Assert.That(Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = @p0", "005").Rows.Count, [Is].EqualTo(0))
        frm.Close()
    End Sub

    <Test>
    Public Sub AltaBancos_LaComplementariaSeVerificaConLasCajasDeDolares()
        ' La cuenta de pesos 1102 0001 tiene subcuentas; la de dólares 1102 0002 0001 es de último
        ' nivel: Enter en la cuarta caja vacía de dólares la acepta sin mensaje.
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        Clave(frm, "2")
        Entorno.Boton(frm, "tbaPrincipal", 18)
        frm.txtCc1.Text = "1102" : frm.txtCc2.Text = "0001"
        Entorno.Boton(frm, "tbaPrincipal", 20)
        frm.txtCc1x.Text = "1102" : frm.txtcc2x.Text = "0002" : frm.txtcc3x.Text = "0001"
        ' Messages from the steps above are cleared, so the empty check below covers only the
        ' Enter on the fourth dollar box.
        Respuestas.Mensajes.Clear()
        Entorno.Tecla(frm, "txtCc4x_KeyDown", "txtcc4x", Keys.Enter)
        Assert.That(Respuestas.Mensajes, [Is].Empty)
        ' The dollar labels show the levels of 1102 0002, the same names lblMayor and lblSub1 show
        ' for bank 002.
        Assert.That({frm.lblMayorx.Text, frm.lblSub1x.Text}, [Is].EqualTo({"Bancos", "Bancos moneda extranjera"}))
        frm.Close()
    End Sub

#End Region

#Region " Consultas "

    <Test>
    Public Sub Consultas_CancelarDejaLaClaveVacia()
        Entorno.Iniciar()
        Dim frm As frmCba_AltaBancos = Entorno.Abrir(Of frmCba_AltaBancos)()
        ' The global key is given a value first, so the asserts show that Cancelar empties it
        ' instead of leaving a previous choice. The target box stays empty too, and the same
        ' pattern repeats for modClaveCnt.
        modClaveBan = "001"
        Respuestas.CuandoSeAbra("frmCba_ConsultarBancos", Sub(f) CType(f, frmCba_ConsultarBancos).btnCancelar.PerformClick())
        Entorno.Boton(frm, "tbaPrincipal", 2)
        Assert.That(modClaveBan, [Is].EqualTo(""))
        Assert.That(frm.txtBan.Text, [Is].EqualTo(""))
        modClaveCnt = "1102"
        Respuestas.CuandoSeAbra("frmCba_ConsultarCatCtaDesMay", Sub(f) CType(f, frmCba_ConsultarCatCtaDesMay).btnCancelar.PerformClick())
        frm.mniConCatCta.PerformClick()
        Assert.That(modClaveCnt, [Is].EqualTo(""))
        Assert.That(frm.txtCc1.Text, [Is].EqualTo(""))
        frm.Close()
    End Sub

#End Region

#Region " frmCba_Saldos "

    <Test>
    Public Sub Saldos_CargarRecalculaElMesDeTrabajoYExhibeLosDoceMeses()
        Entorno.Iniciar()
        ' Zeroing March for bank 001 shows that opening the form writes the recalculated balances
        ' back to CbaSal instead of just displaying the stored ones.
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Lib = 0, CbaSal_Ban = 0 WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", "001", "03")
        Dim frm As frmCba_Saldos = Entorno.AbrirBanco(Of frmCba_Saldos)("1")
        ' Febrero 194,000.00 / 196,500.00 más los depósitos y menos los cheques de marzo.
        Assert.That(Entorno.Cba("SELECT CbaSal_Lib, CbaSal_Ban FROM CbaSal WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", "001", "03").Rows(0).ItemArray, [Is].EqualTo({225800D, 227350D}))
        ' Books reach 225,800, which is 31,800 above February's 194,000. The bank reaches 227,350,
        ' which is 30,850 above 196,500. Amounts are shown with two decimals and exchange rates
        ' with four, as T12 "1.0000".
        Assert.That({frm.L03.Text, frm.B03.Text, frm.L02.Text, frm.T12.Text}, [Is].EqualTo({"225,800.00", "227,350.00", "194,000.00", "1.0000"}))
        Assert.That(frm.lblNomBco.Text, [Is].EqualTo("BANAMEX"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Saldos_GrabarGuardaLosMesesYLaAuditoria()
        Entorno.Iniciar()
        Dim frm As frmCba_Saldos = Entorno.AbrirBanco(Of frmCba_Saldos)("2")
        ' The month boxes are parsed when saved: "1,234.50" becomes 1234.5, and the April rate
        ' "10.5" becomes 10.5 in CbaSal_Tc for bank 002.
        frm.L04.Text = "1,234.50"
        frm.T04.Text = "10.5"
        Entorno.Boton(frm, "tbaPrincipal", 4)
        Assert.That(Entorno.Cba("SELECT CbaSal_Lib, CbaSal_Tc FROM CbaSal WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", "002", "04").Rows(0).ItemArray, [Is].EqualTo({1234.5D, 10.5D}))
        Assert.That(UltimaAuditoria(), Does.StartWith("M Modificación: Saldos. Banco 002 BANCOMER DOLARES"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Saldos_ImprimirPasaElReporte4AImpReportes()
        Entorno.Iniciar()
        Dim frm As frmCba_Saldos = Entorno.AbrirBanco(Of frmCba_Saldos)("2")
        ' Entorno.Visor returns the report the toolbar button hands to the viewer: a cyrSaldos
        ' with one data row per month.
        Dim rep As ReportDocument = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 6))
        Assert.That(rep, [Is].InstanceOf(GetType(cyrSaldos)))
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(12))
        ' NumBco combines the key, bank name, account number and the rest of the account text. Mon
        ' is 1 for this dollar bank, matching the "1" that rad2 stores in CbaBco_Mon. The audit
        ' names the working month, March.
        Assert.That(rep.ParameterValues("NumBco"), [Is].EqualTo("Banco: 002 BANCOMER DOLARES,  Cuenta: 0987654321 Cta Dólares"))
        Assert.That(rep.ParameterValues("Mon"), [Is].EqualTo(1))
        Assert.That(UltimaAuditoria(), Does.StartWith("R Reporte: Saldos Marzo. Bco:002"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Saldos_BancoInexistenteDiceNoExiste()
        Entorno.Iniciar()
        ' Bank 9 is not in the sample data. The error sits on txtBco, which stays enabled for
        ' another try, and no month box is filled.
        Dim frm As frmCba_Saldos = Entorno.AbrirBanco(Of frmCba_Saldos)("9")
        Assert.That(frm.ErrorProv.GetError(frm.txtBco), [Is].EqualTo("No existe el banco"))
        Assert.That(frm.txtBco.Enabled, [Is].True)
        Assert.That(frm.L01.Text, [Is].EqualTo(""))
        frm.Close()
    End Sub

#End Region

#Region " Parámetros, meses auditados y tipos de cambio "

    <Test>
    Public Sub ManParametros_ExhibeYGrabaLosParametros()
        Entorno.Iniciar()
        Dim frm As frmCba_ManParametros = Entorno.Abrir(Of frmCba_ManParametros)()
        ' The loaded checkboxes, IVA rates and account labels come from CbaPrm row "0001".
        Assert.That({frm.chkSalLib.Checked, frm.chkCop.Checked, frm.chkNomCom.Checked, frm.CheckBox2.Checked}, [Is].EqualTo({True, True, False, True}))
        Assert.That({frm.txtIvaZf.Text, frm.txtIvaInt.Text, frm.Label1.Text, frm.Label9.Text, frm.lblMayor.Text}, [Is].EqualTo({"11.00", "16.00", "No Identificado", "Comp/dólares", "IVA acreditable"}))
        frm.chkCop.Checked = False
        frm.CheckBox4.Checked = True
        frm.txtIvaZf.Text = "15"
        Entorno.Boton(frm, "tbaPrincipal", 2)
        ' The first eleven characters of CbaPrm_VecCba hold the checkbox flags, one character
        ' each.
        Dim prm As DataRow = Entorno.Cba("SELECT * FROM CbaPrm WHERE CbaPrm_Cve = @p0", "0001").Rows(0)
        Assert.That(Left(prm("CbaPrm_VecCba").ToString, 11), [Is].EqualTo("11000000010"))
        ' The rates are written in two places. CbaPrm_IvaZf and CbaIva key '1' get the new 15,
        ' while CbaPrm_IvaInt and key '2' keep 16.
        Assert.That({prm("CbaPrm_IvaZf"), prm("CbaPrm_IvaInt")}, [Is].EqualTo({15D, 16D}))
        Assert.That(prm("CbaPrm_VecIva"), [Is].EqualTo("011100000"))
        Dim iva As DataTable = Entorno.Cba("SELECT CbaIva_Por FROM CbaIva WHERE CbaIva_Cve IN ('1', '2') ORDER BY CbaIva_Cve")
        Assert.That({iva.Rows(0)(0), iva.Rows(1)(0)}, [Is].EqualTo({15D, 16D}))
        ' The audit records the changed copy flag as "CopDes0".
        Assert.That(UltimaAuditoria(), [Is].EqualTo("M Modificación: Parámetros. , CopDes0"))
    End Sub

    <Test>
    Public Sub MesAud_ExhibeYGrabaLosMesesAuditados()
        Entorno.Iniciar()
        Dim frm As frmCba_MesAud = Entorno.Abrir(Of frmCba_MesAud)()
        Assert.That({frm.CheckBox1.Checked, frm.CheckBox2.Checked, frm.CheckBox12.Checked}, [Is].EqualTo({True, False, False}))
        ' Each checkbox is one character of CbaPrm_VecAud, in order. CheckBox1 was already on, and
        ' CheckBox2 and CheckBox12 are turned on, so the stored vector is "110000000001".
        frm.CheckBox2.Checked = True
        frm.CheckBox12.Checked = True
        Entorno.Boton(frm, "tbaPrincipal", 2)
        Assert.That(Entorno.Cba("SELECT CbaPrm_VecAud FROM CbaPrm").Rows(0)(0), [Is].EqualTo("110000000001"))
        Assert.That(UltimaAuditoria(), [Is].EqualTo("M Modificación: Mes auditado. 110000000001"))
    End Sub

    ''' <summary>
    ''' El tipo de cambio que frmCba_IdeDep o frmCba_AltIvaAcr leen para la fecha (su Leer_Fecha, con
    ''' su conexión abierta como la abre la forma).
    ''' </summary>
    Private Function TcQueLee(ByVal frm As Form, ByVal datFec As Date) As Decimal
        ' datFec is a private field, so it is set through reflection. The connection the form owns
        ' gets the current global connection string and is opened before Leer_Fecha runs.
        frm.GetType().GetField("datFec", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, datFec)
        Dim cnn As SqlConnection = CType(Entorno.Campo(frm, "cnnBDCba"), SqlConnection)
        cnn.ConnectionString = modstrcnnBDCba
        cnn.Open()
        Entorno.Llamar(frm, "Leer_Fecha")
        cnn.Close()
        ' The form is disposed before decTc is read. The field is still read from the same object
        ' by reflection.
        frm.Dispose()
        Return CDec(Entorno.Campo(frm, "decTc"))
    End Function

    <Test>
    Public Sub AltTc_AltaCambioYBajaDeUnaFechaQueIdeDepYAltIvaAcrLeen()
        Entorno.Iniciar()
        Dim fecha As New Date(2008, 3, 6)
        Dim frm As frmCba_AltTc = Entorno.Abrir(Of frmCba_AltTc)()
        frm.dtpFec.Value = fecha
        frm.txtTc.Text = "10.8"
        ' Saving the same date twice first adds the rate 10.8 and then changes it to 10.81. Each
        ' read goes through a different consuming form, which shows both read the same stored
        ' rate.
        Entorno.Boton(frm, "tbaPrincipal", 1)
        Assert.That(TcQueLee(New frmCba_IdeDep, fecha), [Is].EqualTo(10.8D))
        frm.txtTc.Text = "10.81"
        Entorno.Boton(frm, "tbaPrincipal", 1)
        Assert.That(TcQueLee(New frmCba_AltIvaAcr, fecha), [Is].EqualTo(10.81D))
        ' The audit writes the date day first and the rate with four decimals, so 6 March 2008 at
        ' 10.81 becomes "06/03/2008 10.8100".
        Assert.That(UltimaAuditoria(), [Is].EqualTo("M Modificación: Tipo de cambio. 06/03/2008 10.8100"))
        ' After the confirmed delete the date has no rate, and Leer_Fecha leaves decTc at 0.
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 3)
        Assert.That(TcQueLee(New frmCba_IdeDep, fecha), [Is].EqualTo(0D))
        Assert.That(UltimaAuditoria(), Does.StartWith("B Baja: Tipo de cambio. 06/03/2008"))
        frm.Close()
    End Sub

#End Region

End Class
