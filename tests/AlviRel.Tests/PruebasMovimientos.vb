Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Movimientos de bancos (frmCba_AltMovBan), movimientos de libros (frmCba_AltMovLib) y partidas de
''' libros en conciliación (frmCba_ManLibParConc): la captura, la transferencia y lo que queda en la
''' base del año. La muestra trabaja marzo de 2008.
''' </summary>
<TestFixture>
Public Class PruebasMovimientos

#Region " Bancos "

    ''' <summary>
    ''' Each test starts with Entorno.Iniciar before opening any form, so the March data for bank
    ''' 001 is in the state the assertions below expect.
    ''' </summary>
    <Test>
    Public Sub Bancos_CapturaCorrigeBorraYGraba()
        Entorno.Iniciar()
        ' The form is opened with bank "1", but the database queries below use "001". The saved
        ' rows and balances are looked up by the three-digit code.
        Dim frm As frmCba_AltMovBan = Entorno.AbrirBanco(Of frmCba_AltMovBan)("1")
        Assert.That(frm.lblNomBco.Text, [Is].EqualTo("BANAMEX"))
        Assert.That(frm.lblSalIni.Text, [Is].EqualTo("196,500.00"))
        ' Before anything is captured, March for bank 001 shows four rows in the grid's view.
        Assert.That(Vista(frm).Count, [Is].EqualTo(4))

        ' A deposit with no reference is accepted. Only a cheque needs a reference, as the rule
        ' tested in Captura_RechazaImporteCeroYChequeSinReferencia shows.
        Capturar(frm, "", "1,000.00", "", "DEPOSITO PRUEBA")
        ' La comisión capturada a mano recibe referencia: el renglón cambia de lugar en la vista ordenada.
        Entorno.Elegir(frm, Renglon(frm, "aDes", "COMISION E IVA"))
        Capturar(frm, "COM", "", "800", "COMISION E IVA")
        ' Renglon is called again instead of reusing an index, because the edit above can move
        ' rows in the sorted view.
        Entorno.Elegir(frm, Renglon(frm, "aDes", "DEPOSITO PRUEBA"))
        ' After the test deposit is deleted, the final balance is 227,300. That is 196,500 plus a
        ' net 30,800 from the rows left in the view.
        Entorno.Llamar(frm, "btnBorrar_Click", frm.btnBorrar, EventArgs.Empty)
        Assert.That(frm.lblSalFin.Text, [Is].EqualTo("227,300.00"))
        ' In these tests, toolbar button 4 saves: every call is followed by checks on what reached
        ' the database.
        Entorno.Boton(frm, "tbaPrincipal", 4)

        ' Trf "0" marks rows captured by hand rather than transferred. After saving, the only such
        ' row for March is the edited commission.
        Dim man As DataTable = Entorno.Cba("SELECT CbaBan_Ref, CbaBan_Che FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2", "001", "03", "0")
        Assert.That(man.Rows.Count, [Is].EqualTo(1))
        Assert.That(man.Rows(0)("CbaBan_Ref").ToString.Trim, [Is].EqualTo("COM"))
        Assert.That(CDec(man.Rows(0)("CbaBan_Che")), [Is].EqualTo(800D))
        ' February's stored balance stays at 196,500, while March's takes the new final balance.
        ' Saving rewrites only the month being worked.
        Assert.That(SaldoBanco("001", "02"), [Is].EqualTo(196500D))
        Assert.That(SaldoBanco("001", "03"), [Is].EqualTo(227300D))
        ' Saving leaves one audit entry of type "M" whose text names the module, the month and the
        ' bank.
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "M", "Modificación: Bancos. Marzo. Bco:001 BANAMEX 1234567").Rows.Count, [Is].EqualTo(1))
        frm.Close()
    End Sub

    <Test>
    Public Sub Borrar_ElUltimoRenglonEnLasTresPantallas()
        Entorno.Iniciar()
        ' Each lambda from Pantallas opens its form only when called, so the three forms are
        ' handled one at a time, each closed before the next opens.
        For Each abrir As Func(Of Form) In Pantallas("1")
            Dim frm As Form = abrir()
            Dim intCuenta As Integer = Vista(frm).Count
            ' intCuenta - 1 is the index of the last row in the view, the boundary case for
            ' deletion.
            Entorno.Elegir(frm, intCuenta - 1)
            Entorno.Llamar(frm, "btnBorrar_Click", Entorno.Campo(frm, "btnBorrar"), EventArgs.Empty)
            ' frm.Name is passed as the assertion message, so a failure names the screen that
            ' failed.
            Assert.That(Vista(frm).Count, [Is].EqualTo(intCuenta - 1), frm.Name)
            frm.Close()
        Next
    End Sub

    <Test>
    Public Sub Bancos_EligeLaCuentaEnLaConsultaEImprime()
        Entorno.Iniciar()
        Dim frm As frmCba_AltMovBan = Entorno.Abrir(Of frmCba_AltMovBan)()
        ' The handler must be registered before the menu call below, because the consult form is
        ' opened and answered inside that call. It selects row index 1 and accepts.
        Respuestas.CuandoSeAbra("frmCba_ConsultarBancos", Sub(f)
                                                               CType(Entorno.Campo(f, "grdBco"), DataGrid).CurrentRowIndex = 1
                                                               Entorno.Llamar(f, "btnAceptar_Click", Nothing, EventArgs.Empty)
                                                           End Sub)
        ' The choice made in the consult loads bank 002: its name, its account label and the file
        ' name built from bank, month and year (002 + 03 + 2008).
        Entorno.Llamar(frm, "cmnuConCatCen_Click", Nothing, EventArgs.Empty)
        Assert.That(frm.lblNomBco.Text, [Is].EqualTo("BANCOMER DOLARES"))
        Assert.That(frm.lblCta.Text, [Is].EqualTo("Cta Dólares"))
        Assert.That(frm.txtArch.Text, [Is].EqualTo("002032008"))

        ' False leaves chkRep unchecked and yields cyrBancosDC. True, on the second call, yields
        ' cyrBancosDC2.
        Dim rep As ReportDocument = Imprimir(frm, False)
        Assert.That(rep, [Is].InstanceOf(Of cyrBancosDC)())
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(2))
        ' The report receives the final balance as the SaldoFinal parameter, 13,960 for bank 002
        ' in March with its two rows.
        Assert.That(CDec(rep.ParameterValues("SaldoFinal")), [Is].EqualTo(13960D))
        Assert.That(Imprimir(frm, True), [Is].InstanceOf(Of cyrBancosDC2)())
        frm.Close()
    End Sub

    <Test>
    Public Sub Bancos_TransfiereEstadoDeCuentaBanamex()
        Entorno.Iniciar()
        ' The stored bank balance is set to zero first, so the March and February values asserted
        ' below can only come from what the transfer writes.
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Ban = @p0 WHERE CbaSal_Bco = @p1", 0D, "001")
        ' The first argument names the statement file the same way as txtArch: bank 001, month 03,
        ' year 2008.
        Entorno.EstadoDeCuenta("001032008",
            "Estado de cuenta,BANAMEX",
            "Fecha,Descripción,Depósitos,Retiros,Saldo",
            "Saldo anterior,""196,500.00""",
            "03/03/2008,DEPOSITO EN EFECTIVO,""35,000.00"",,""231,500.00""",
            "11/03/2008," & "CHEQUE PAGADO".PadRight(73) & "01004,,""15,000.00"",""216,500.00""",
            "14/03/2008,""DEPOSITO SPEI, CLIENTE"",""11,600.00"",,""228,100.00""",
            "Saldo al 31 de marzo de 2008,""228,100.00""")
        Dim frm As frmCba_AltMovBan = Entorno.AbrirBanco(Of frmCba_AltMovBan)("1")
        ' A Yes answer is queued for the confirmation the transfer asks for. Without it, the
        ' transfer would not proceed.
        Respuestas.Encolar(DialogResult.Yes)
        ' In these tests, toolbar button 8 starts the transfer.
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(Respuestas.Ultimo(), Does.Contain("TRANSFERIDO"))

        Dim ban As DataTable = Entorno.Cba("SELECT CbaBan_Des, CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_Erp FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2 ORDER BY CbaBan_Fec", "001", "03", "1")
        ' The three dated statement lines become three transferred rows (Trf "1"). The
        ' opening-balance and closing-balance lines add no rows.
        Assert.That(ban.Rows.Count, [Is].EqualTo(3))
        Assert.That(ban.Rows(1)("CbaBan_Ref").ToString.Trim, [Is].EqualTo("01004"))
        Assert.That(CDec(ban.Rows(1)("CbaBan_Che")), [Is].EqualTo(15000D))
        Assert.That(ban.Rows(2)("CbaBan_Des").ToString.Trim, [Is].EqualTo("DEPOSITO SPEI CLIENTE"))
        ' Transferred rows carry "ECB" in CbaBan_Erp.
        Assert.That(ban.Rows(2)("CbaBan_Erp").ToString.Trim, [Is].EqualTo("ECB"))
        ' The transfer leaves the one hand-captured March row (Trf "0") in place.
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2", "001", "03", "0").Rows.Count, [Is].EqualTo(1))
        Assert.That(SaldoBanco("001", "02"), [Is].EqualTo(196500D))
        ' 196,500 + 35,000 - 15,000 + 11,600 = 228,100, the closing balance printed in the
        ' statement.
        Assert.That(SaldoBanco("001", "03"), [Is].EqualTo(228100D))
        frm.Close()
    End Sub

    <Test>
    Public Sub Bancos_TransfiereEstadoDeCuentaBancomer()
        Entorno.Iniciar()
        ' Zeroing the balance for bank 002 makes the assertions depend on the transfer alone, as
        ' in the Banamex test.
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Ban = @p0 WHERE CbaSal_Bco = @p1", 0D, "002")
        ' Del más reciente al más antiguo; el saldo del primer renglón es el final, el de SALDO ANTERIOR el inicial.
        Entorno.EstadoDeCuenta("002032008",
            "Día,Concepto,Cargo,Abono,Saldo",
            "25/03/2008,PAGO CH-0002003,300.00,0.00,""13,660.00""",
            "18/03/2008,PAGO CH-0002002,700.00,0.00,""13,960.00""",
            "05/03/2008,DEPOSITO EN EFECTIVO,0.00,""1,160.00"",""14,660.00""",
            "01/03/2008,SALDO ANTERIOR,0.00,0.00,""13,500.00""",
            "")
        Dim frm As frmCba_AltMovBan = Entorno.AbrirBanco(Of frmCba_AltMovBan)("2")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(Respuestas.Ultimo(), Does.Contain("TRANSFERIDO"))

        ' Rows are ordered by date, so row 0 is the 5 March deposit and rows 1 and 2 are the
        ' cheques of 18 and 25 March.
        Dim ban As DataTable = Entorno.Cba("SELECT CbaBan_Ref, CbaBan_Dep, CbaBan_Che, CbaBan_DepNoIde FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2 ORDER BY CbaBan_Fec", "002", "03", "1")
        Assert.That(ban.Rows.Count, [Is].EqualTo(3))
        ' The expected 1,160 from the deposit line is found in CbaBan_DepNoIde.
        Assert.That(CDec(ban.Rows(0)("CbaBan_DepNoIde")), [Is].EqualTo(1160D))
        ' "PAGO CH-0002002" yields the reference "0000002002", the cheque number left-padded with
        ' zeros to ten characters.
        Assert.That(ban.Rows(1)("CbaBan_Ref").ToString.Trim, [Is].EqualTo("0000002002"))
        Assert.That(ban.Rows(2)("CbaBan_Ref").ToString.Trim, [Is].EqualTo("0000002003"))
        Assert.That(SaldoBanco("002", "02"), [Is].EqualTo(13500D))
        ' 13,500 + 1,160 - 700 - 300 = 13,660, the balance on the first line of the statement.
        Assert.That(SaldoBanco("002", "03"), [Is].EqualTo(13660D))
        frm.Close()
    End Sub

    <Test>
    Public Sub Bancos_TransferenciaSinArchivoOConRenglonDeOtroMes()
        Entorno.Iniciar()
        Dim frm As frmCba_AltMovBan = Entorno.AbrirBanco(Of frmCba_AltMovBan)("1")
        ' No statement file has been written for April. The error is shown beside txtArch and no
        ' message box appears.
        frm.txtArch.Text = "001042008"
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(frm.ErrorProv.GetError(frm.txtArch), Does.Contain("no existe"))
        Assert.That(Respuestas.Mensajes, [Is].Empty)

        Entorno.EstadoDeCuenta("001032008",
            "Saldo anterior,""196,500.00""",
            "03/03/2008,DEPOSITO EN EFECTIVO,""35,000.00"",,""231,500.00""",
            "02/04/2008,DEPOSITO DE ABRIL,""9,000.00"",,""240,500.00""")
        frm.txtArch.Text = "001032008"
        ' The current March balance is kept so the checks below can confirm that a rejected
        ' transfer leaves it unchanged.
        Dim decSalBan As Decimal = SaldoBanco("001", "03")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        ' A line dated 2 April stops the whole transfer: no TRANSFERIDO message appears and the
        ' March deposit before it is not saved either.
        Assert.That(String.Join("|", Respuestas.Mensajes), Does.Contain("Debe cambiarse de período").And.Not.Contain("TRANSFERIDO"))
        Assert.That(SaldoBanco("001", "03"), [Is].EqualTo(decSalBan))
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Des = @p0", "DEPOSITO DE ABRIL").Rows.Count, [Is].EqualTo(0))

        ' Una fecha que no se puede convertir detiene la transferencia; la siguiente se puede hacer
        Entorno.EstadoDeCuenta("001032008", "3a/03/2008,DEPOSITO EN EFECTIVO,""35,000.00"",,""231,500.00""")
        ' Messages are cleared so the assertion below sees only this attempt's messages, not those
        ' of the April attempt.
        Respuestas.Mensajes.Clear()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(Respuestas.Mensajes, Has.Some.Contains("3a").And.None.Contains("TRANSFERIDO"))
        Assert.That(SaldoBanco("001", "03"), [Is].EqualTo(decSalBan))
        ' The file is rewritten with a valid date. Since the next transfer succeeds, the failed
        ' attempt left nothing that blocks it.
        Entorno.EstadoDeCuenta("001032008", "03/03/2008,DEPOSITO EN EFECTIVO,""35,000.00"",,""231,500.00""")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        Assert.That(Respuestas.Ultimo(), Does.Contain("TRANSFERIDO"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Bancos_GrabarConservaElMesDeDeclaracionDeDosDigitos()
        Entorno.Iniciar()
        ' The deposit gets a two-digit declaration month ("11") before the form loads it.
        Entorno.Cba("UPDATE CbaBan SET CbaBan_DepMesDec = @p0 WHERE CbaBan_Bco = @p1 AND CbaBan_Mes = @p2 AND CbaBan_Des = @p3", "11", "001", "03", "DEPOSITO EN EFECTIVO")
        Dim frm As frmCba_AltMovBan = Entorno.AbrirBanco(Of frmCba_AltMovBan)("1")
        Entorno.Elegir(frm, Renglon(frm, "aDes", "DEPOSITO EN EFECTIVO"))
        frm.txtDes.Text = "DEPOSITO EN EFECTIVO SUCURSAL"
        ' Enter in the description registers the edited text on the selected row, as the last step
        ' of Capturar does.
        Entorno.Tecla(frm, "txtDes_KeyDown", "txtDes", Keys.Enter)
        Entorno.Boton(frm, "tbaPrincipal", 4)
        ' The row is found by its new description, which proves the edit was saved, and its
        ' declaration month must still read "11".
        Assert.That(Entorno.Escalar(modstrcnnBDCba, "SELECT CbaBan_DepMesDec FROM CbaBan WHERE CbaBan_Des = @p0", "DEPOSITO EN EFECTIVO SUCURSAL").ToString.Trim, [Is].EqualTo("11"))
        frm.Close()
    End Sub

#End Region

#Region " Libros "

    <Test>
    Public Sub Libros_CapturaCorrigeImprimeYGraba()
        Entorno.Iniciar()
        ' Interfase a contabilidad apagada en parámetros: los saldos de libros salen de la pantalla.
        modVecCba = Left(modVecCba, 9) & "0" & Mid(modVecCba, 11)
        Dim frm As frmCba_AltMovLib = Entorno.AbrirBanco(Of frmCba_AltMovLib)("1")
        Assert.That(frm.lblMsgBD.Text, Does.Contain("Inactivada"))
        Assert.That(frm.lblSalIni.Text, [Is].EqualTo("194,000.00"))
        ' Reference "77" is typed as is. Row 0 below expects it saved padded to ten characters as
        ' "0000000077".
        Capturar(frm, "77", "", "2,500.00", "CHEQUE MANUAL")
        ' Se corrige fecha e importe: el renglón cambia de lugar en la vista ordenada.
        Entorno.Elegir(frm, Renglon(frm, "aDesL", "CHEQUE MANUAL"))
        ' The date is changed before the amount is recaptured, so the edited row takes both the
        ' new date and 3,000.
        frm.dtpFec.Value = New Date(2008, 3, 5)
        Capturar(frm, "77", "", "3,000.00", "CHEQUE MANUAL")
        Dim rep As ReportDocument = Imprimir(frm, False)
        Assert.That(rep, [Is].InstanceOf(Of cyrLibros)())
        ' 222,800 is 194,000 less the 3,000 cheque plus a net 31,800 from the other rows in
        ' March's view.
        Assert.That(CDec(rep.ParameterValues("SaldoFinal")), [Is].EqualTo(222800D))
        Assert.That(Imprimir(frm, True), [Is].InstanceOf(Of cyrLibros2)())
        Entorno.Boton(frm, "tbaPrincipal", 4)

        Dim tabLib As DataTable = Entorno.Cba("SELECT CbaLib_RefL, CbaLib_CheL, CbaLib_FecL FROM CbaLib WHERE CbaLib_Bco = @p0 AND CbaLib_TrfL = @p1 AND CbaLib_MesL = @p2", "001", "0", "03")
        Assert.That(tabLib.Rows.Count, [Is].EqualTo(1))
        Assert.That(tabLib.Rows(0)("CbaLib_RefL").ToString.Trim, [Is].EqualTo("0000000077"))
        Assert.That(CDec(tabLib.Rows(0)("CbaLib_CheL")), [Is].EqualTo(3000D))
        Assert.That(CDate(tabLib.Rows(0)("CbaLib_FecL")), [Is].EqualTo(New Date(2008, 3, 5)))
        ' February keeps 194,000 and March gets the printed final balance, as in the bank test.
        Assert.That(SaldoLibros("001", "02"), [Is].EqualTo(194000D))
        Assert.That(SaldoLibros("001", "03"), [Is].EqualTo(222800D))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "M", "Modificación: Libros. Marzo. Bco:001 BANAMEX 1234567").Rows.Count, [Is].EqualTo(1))
        frm.Close()
    End Sub

    <Test>
    Public Sub Libros_TransfiereDeContabilidad()
        Entorno.Iniciar()
        ' Zeroing the books balance makes the March figure asserted below come only from the
        ' transfer.
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Lib = @p0 WHERE CbaSal_Bco = @p1", 0D, "001")
        Dim frm As frmCba_AltMovLib = Entorno.AbrirBanco(Of frmCba_AltMovLib)("1")
        ' With the interface left as set up, the label reports it active, which the transfer from
        ' accounting relies on.
        Assert.That(frm.lblMsgBD.Text, Does.Contain("Activada"))
        ' Un cheque que no se puede transferir se avisa
        ChequeConReferenciaLarga()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        ' The cheque whose reference is longer than ten characters gets a message naming its
        ' reference, and the transfer still ends with TRANSFERIDO.
        Assert.That(Respuestas.Mensajes, Has.Some.Contains("CH-000012345"))
        Assert.That(Respuestas.Ultimo(), Does.Contain("TRANSFERIDO"))

        Dim tabLib As DataTable = Entorno.Cba("SELECT CbaLib_RefL, CbaLib_DepL, CbaLib_CheL, CbaLib_Tip FROM CbaLib WHERE CbaLib_Bco = @p0 AND CbaLib_MesL = @p1 AND CbaLib_TrfL = @p2 ORDER BY CbaLib_FecL", "001", "03", "1")
        ' Four March rows are transferred for bank 001. Ordered by date, row 1 is the 15,000
        ' cheque with reference 1004 padded to ten characters.
        Assert.That(tabLib.Rows.Count, [Is].EqualTo(4))
        Assert.That(tabLib.Rows(1)("CbaLib_RefL").ToString.Trim, [Is].EqualTo("0000001004"))
        Assert.That(CDec(tabLib.Rows(1)("CbaLib_CheL")), [Is].EqualTo(15000D))
        Assert.That(tabLib.Rows(3)("CbaLib_Tip").ToString.Trim, [Is].EqualTo("3"))
        ' The transfer leaves the initial balance shown on screen at 194,000.
        Assert.That(frm.lblSalIni.Text, [Is].EqualTo("194,000.00"))
        Assert.That(SaldoLibros("001", "02"), [Is].EqualTo(194000D))
        Assert.That(SaldoLibros("001", "03"), [Is].EqualTo(225800D))
        frm.Close()
    End Sub

    <Test>
    Public Sub Libros_TransfiereEneroConElSaldoInicialDelAnio()
        Entorno.Iniciar()
        ' The global month is switched to January, with its name and last day, before the form
        ' opens, so that the form works January instead of March.
        modMesOpe = "01" : modNomMes = "Enero" : modDia = "31"
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Lib = @p0 WHERE CbaSal_Bco = @p1", 0D, "003")
        ' The January entry of 4,000 goes to account "1102 0001 0002", which is 14 characters
        ' long.
        Entorno.Consulta(modstrcnnBDCnt, "INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Deb, CntDia_Hab) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                         "I-0009", "IN", New Date(2008, 1, 20), 1, "1102 0001 0002", "Cobranza Santander", 4000D, 0D)
        Dim frm As frmCba_AltMovLib = Entorno.AbrirBanco(Of frmCba_AltMovLib)("3")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        ' Bank 003 shows exactly one row in January after the transfer: the deposit inserted
        ' above.
        Assert.That(Vista(frm).Count, [Is].EqualTo(1))
        ' sp_SalIni0A2: saldo inicial del año de la cuenta de 14 caracteres (20,000.00) más el depósito.
        Assert.That(SaldoLibros("003", "01"), [Is].EqualTo(24000D))
        frm.Close()
    End Sub

#End Region

#Region " Partidas en conciliación "

    <Test>
    Public Sub Partidas_AltaCorreccionBajaImprimeYGraba()
        Entorno.Iniciar()
        Dim frm As frmCba_ManLibParConc = Entorno.AbrirBanco(Of frmCba_ManLibParConc)("1")
        ' At the start there is one item in conciliation for bank 001, reference 0000000950.
        Assert.That(Vista(frm).Count, [Is].EqualTo(1))
        Capturar(frm, "88", "", "1,200.00", "Cheque 88 en transito")
        ' La partida de diciembre se corrige a marzo y pasa detrás de la nueva; luego se da de baja la nueva.
        Entorno.Elegir(frm, Renglon(frm, "aRefL", "0000000950"))
        frm.dtpFec.Value = New Date(2008, 3, 31)
        ' The item is recaptured with reference "950" and 2,600. The form stores it as
        ' "0000000950", which is how row 0 below is found.
        Capturar(frm, "950", "", "2,600.00", "Cheque 950 pago a proveedor")
        Entorno.Elegir(frm, Renglon(frm, "aRefL", "0000000088"))
        Entorno.Llamar(frm, "btnBorrar_Click", frm.btnBorrar, EventArgs.Empty)
        Dim rep As ReportDocument = Imprimir(frm, False)
        Assert.That(rep, [Is].InstanceOf(Of cyrLibrosParEnConc)())
        ' After the new item is deleted, the report holds just one row: the corrected item 950.
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(1))
        Assert.That(Imprimir(frm, True), [Is].InstanceOf(Of cyrLibrosParEnConc2)())
        Entorno.Boton(frm, "tbaPrincipal", 4)

        ' Items in conciliation are the CbaLib rows of the bank with CbaLib_Sta "1". After saving,
        ' only item 950 remains, with the new amount and date.
        Dim par As DataTable = Entorno.Cba("SELECT CbaLib_RefL, CbaLib_CheL, CbaLib_FecL FROM CbaLib WHERE CbaLib_Bco = @p0 AND CbaLib_Sta = @p1", "001", "1")
        Assert.That(par.Rows.Count, [Is].EqualTo(1))
        Assert.That(par.Rows(0)("CbaLib_RefL").ToString.Trim, [Is].EqualTo("0000000950"))
        Assert.That(CDec(par.Rows(0)("CbaLib_CheL")), [Is].EqualTo(2600D))
        Assert.That(CDate(par.Rows(0)("CbaLib_FecL")), [Is].EqualTo(New Date(2008, 3, 31)))
        ' The add entry records the reference as typed ("88"), while the delete entry below
        ' records it padded ("0000000088").
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "A", "Alta: Partida en Conciliación. Ref:88 %").Rows.Count, [Is].EqualTo(1))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "B", "Baja: Partida en Conciliación. Ref:0000000088 %").Rows.Count, [Is].EqualTo(1))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "M", "Modificación: Partidas en Conciliación. Marzo. Bco:001 BANAMEX 1234567").Rows.Count, [Is].EqualTo(1))
        ' La transferencia de Contabilidad conserva el saldo inicial exhibido.
        frm.txtBco.Text = "001"
        ' Enter in txtBco reloads bank 001, so the initial balance read next is the one the form
        ' shows before the transfer.
        Entorno.Tecla(frm, "txtBco_KeyDown", "txtBco", Keys.Enter)
        Dim strSalIni As String = frm.lblSalIni.Text
        ' Un cheque de contabilidad que no se puede transferir se avisa
        ChequeConReferenciaLarga()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 8)
        ' After the transfer, the initial balance must equal the one shown before it and must not
        ' fall back to 0.00.
        Assert.That(frm.lblSalIni.Text, [Is].EqualTo(strSalIni).And.Not.EqualTo("0.00"))
        Assert.That(Respuestas.Mensajes, Has.Some.Contains("CH-000012345"))
        frm.Close()
    End Sub

#End Region

#Region " Reglas comunes "

    <Test>
    Public Sub MesBloqueado_NoAbreLaCaptura()
        Entorno.Iniciar()
        ' Santander sólo tiene enero conciliado: marzo queda cerrado en las tres pantallas.
        For Each abrir As Func(Of Form) In Pantallas("3")
            Dim frm As Form = abrir()
            ' Each of the three screens reports that the previous month is not reconciled and
            ' loads no rows.
            Assert.That(Respuestas.Ultimo(), Does.Contain("el mes anterior no está conciliado"), frm.Name)
            Assert.That(Vista(frm).Count, [Is].EqualTo(0), frm.Name)
            ' txtBco stays enabled, so another bank can still be typed after the refusal.
            Assert.That(Texto(frm, "txtBco").Enabled, [Is].True, frm.Name)
            ' Messages are cleared so the next screen's assertion reads its own message through
            ' Respuestas.Ultimo.
            Respuestas.Mensajes.Clear()
            frm.Close()
        Next
    End Sub

    <Test>
    Public Sub Captura_RechazaImporteCeroYChequeSinReferencia()
        Entorno.Iniciar()
        For Each abrir As Func(Of Form) In Pantallas("1")
            Dim frm As Form = abrir()
            Dim intRen As Integer = Vista(frm).Count
            Dim err As ErrorProvider = CType(Entorno.Campo(frm, "ErrorProv"), ErrorProvider)
            ' A cheque of "0" with no deposit is rejected, and the error is shown on txtDep.
            Capturar(frm, "", "", "0", "SIN IMPORTE")
            Assert.That(err.GetError(Texto(frm, "txtDep")), Does.Contain("mayor de cero"), frm.Name)
            ' A 500 cheque without a reference is rejected, with the error on txtRef. The count
            ' check below confirms neither attempt added a row.
            Capturar(frm, "", "", "500", "CHEQUE SIN REFERENCIA")
            Assert.That(err.GetError(Texto(frm, "txtRef")), Does.Contain("referencia"), frm.Name)
            Assert.That(Vista(frm).Count, [Is].EqualTo(intRen), frm.Name)
            ' Tras registrar un renglón, Enter en la descripción sin importes no repite los del
            ' renglón anterior.
            Capturar(frm, "", "700", "0", "DEPOSITO")
            Texto(frm, "txtDes").Text = "SOLO DESCRIPCION"
            ' Only the description is typed, so the amounts are empty. Enter must not reuse 700
            ' from the previous row, and it fails with the zero-amount error.
            Entorno.Tecla(frm, "txtDes_KeyDown", "txtDes", Keys.Enter)
            Assert.That(err.GetError(Texto(frm, "txtDep")), Does.Contain("mayor de cero"), frm.Name)
            Assert.That(Vista(frm).Count, [Is].EqualTo(intRen + 1), frm.Name)
            frm.Close()
        Next
    End Sub

    <Test>
    Public Sub Editor_TomaLaFechaDeLibros()
        Entorno.Iniciar()
        ' The row carries two dates: CbaLib_FecL on 12 March and CbaLib_Fec on 28 March. The
        ' editor below must show the first.
        Entorno.Cba("INSERT INTO CbaLib (CbaLib_Bco, CbaLib_MesL, CbaLib_FecL, CbaLib_DesL, CbaLib_DepL, CbaLib_CheL, CbaLib_ErpL, CbaLib_TrfL, CbaLib_Fec, CbaLib_Sta) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                    "001", "03", New Date(2008, 3, 12), "DEPOSITO A MANO", 500D, 0D, "CBA", "0", New Date(2008, 3, 28), "0")
        ' With CbaLib_Fec null for item 950, the date shown in the conciliation editor can only
        ' come from CbaLib_FecL, 28 December 2007.
        Entorno.Cba("UPDATE CbaLib SET CbaLib_Fec = NULL WHERE CbaLib_RefL = @p0", "0000000950")

        Dim frmLib As frmCba_AltMovLib = Entorno.AbrirBanco(Of frmCba_AltMovLib)("1")
        Entorno.Elegir(frmLib, Renglon(frmLib, "aDesL", "DEPOSITO A MANO"))
        Assert.That(frmLib.dtpFec.Value.Date, [Is].EqualTo(New Date(2008, 3, 12)))
        frmLib.Close()
        Dim frmPar As frmCba_ManLibParConc = Entorno.AbrirBanco(Of frmCba_ManLibParConc)("1")
        Entorno.Elegir(frmPar, Renglon(frmPar, "aRefL", "0000000950"))
        Assert.That(frmPar.dtpFec.Value.Date, [Is].EqualTo(New Date(2007, 12, 28)))
        frmPar.Close()
    End Sub

#End Region

#Region " Apoyos "

    ''' <summary>
    ''' Captura un renglón como el usuario: referencia, Enter en el depósito, el cheque con Enter si
    ''' lo hay, y la descripción con Enter, que lo registra en la vista.
    ''' </summary>
    Private Shared Sub Capturar(ByVal frm As Form, ByVal strRef As String, ByVal strDep As String, ByVal strChe As String, ByVal strDes As String)
        ' The reference gets no Enter. The next field is reached by setting its text directly.
        Texto(frm, "txtRef").Text = strRef
        Texto(frm, "txtDep").Text = strDep
        Entorno.Tecla(frm, "txtDep_KeyDown", "txtDep", Keys.Enter)
        ' An empty cheque skips txtChe entirely. Passing "0" still types it and presses Enter,
        ' which the zero-amount tests rely on.
        If strChe <> "" Then
            Texto(frm, "txtChe").Text = strChe
            Entorno.Tecla(frm, "txtChe_KeyDown", "txtChe", Keys.Enter)
        End If
        Texto(frm, "txtDes").Text = strDes
        ' Enter in the description is the step that adds the row to davCdx, or updates the
        ' selected one.
        Entorno.Tecla(frm, "txtDes_KeyDown", "txtDes", Keys.Enter)
    End Sub

    ''' <summary>Las tres pantallas de captura, cada una abierta con el banco dado.</summary>
    Private Shared Function Pantallas(ByVal strBco As String) As Func(Of Form)()
        ' Lambdas are returned rather than forms, so callers decide when each screen opens and can
        ' close it before opening the next.
        Return New Func(Of Form)() {Function() Entorno.AbrirBanco(Of frmCba_AltMovBan)(strBco), Function() Entorno.AbrirBanco(Of frmCba_AltMovLib)(strBco), Function() Entorno.AbrirBanco(Of frmCba_ManLibParConc)(strBco)}
    End Function

    ''' <summary>
    ''' Returns the index of the first row in the view whose trimmed value in the column equals
    ''' strValor. The index depends on the current sort, so it must be looked up again after any
    ''' edit.
    ''' </summary>
    Private Shared Function Renglon(ByVal frm As Form, ByVal strCol As String, ByVal strValor As String) As Integer
        Dim dav As DataView = Vista(frm)
        For i As Integer = 0 To dav.Count - 1
            If dav(i)(strCol).ToString.Trim = strValor Then Return i
        Next
        ' A missing value throws instead of returning -1, so a test never selects a wrong row by
        ' accident.
        Throw New ArgumentException("No está en la cuadrícula: " & strValor)
    End Function

    ''' <summary>Oprime Imprimir y devuelve el reporte que muestra el visor, que luego se cierra.</summary>
    Private Shared Function Imprimir(ByVal frm As Form, ByVal bolUnaLinea As Boolean) As ReportDocument
        ' The checkbox chooses the report variant: unchecked gives the class without suffix,
        ' checked the one ending in 2.
        CType(Entorno.Campo(frm, "chkRep"), CheckBox).Checked = bolUnaLinea
        ' Toolbar button 6 prints. Entorno.Visor runs the click and returns the ReportDocument
        ' shown in the viewer.
        Return Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 6))
    End Function

    Private Shared Function Texto(ByVal frm As Form, ByVal nombre As String) As TextBox
        Return CType(Entorno.Campo(frm, nombre), TextBox)
    End Function

    ''' <summary>
    ''' davCdx is the view the grid shows. Row counts and the indexes from Renglon refer to it and
    ''' its current order.
    ''' </summary>
    Private Shared Function Vista(ByVal frm As Form) As DataView
        Return CType(Entorno.Campo(frm, "davCdx"), DataView)
    End Function

    Private Shared Function SaldoBanco(ByVal strBco As String, ByVal strMes As String) As Decimal
        ' Balances are keyed by the three-digit bank code and the two-digit month, for example
        ' "001" and "03".
        Return CDec(Entorno.Escalar(modstrcnnBDCba, "SELECT CbaSal_Ban FROM CbaSal WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", strBco, strMes))
    End Function

    Private Shared Function SaldoLibros(ByVal strBco As String, ByVal strMes As String) As Decimal
        ' Same lookup as SaldoBanco, but reading the books balance column CbaSal_Lib.
        Return CDec(Entorno.Escalar(modstrcnnBDCba, "SELECT CbaSal_Lib FROM CbaSal WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", strBco, strMes))
    End Function

    ''' <summary>Un cheque de marzo en contabilidad, banco 001, con referencia de más de 10 caracteres.</summary>
    Private Shared Sub ChequeConReferenciaLarga()
        ' The 1,500 goes to CntDia_Hab with nothing in CntDia_Deb. Its reference "CH-000012345"
        ' has 12 characters, which is the case both transfer tests expect to be reported.
        Entorno.Consulta(modstrcnnBDCnt, "INSERT INTO CntDia (CntDia_Pol, CntDia_Tip, CntDia_Fec, CntDia_Mes, CntDia_Cta, CntDia_Des, CntDia_Ref, CntDia_Deb, CntDia_Hab) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                         "E-0099", "EG", New Date(2008, 3, 20), 3, "1102 0001 0001", "Pago proveedor", "CH-000012345", 0D, 1500D)
    End Sub

#End Region

End Class
