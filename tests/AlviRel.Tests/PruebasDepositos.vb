Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Identificación de depósitos (frmCba_IdeDep) y la consulta de clientes (frmCba_ConCli) que se abre
''' desde el depositante. La muestra trabaja marzo de 2008; enero está auditado.
''' </summary>
<TestFixture>
Public Class PruebasDepositos

    <Test>
    Public Sub Identificar_GrabaStatusIvaYDepositante()
        Entorno.Iniciar()
        ' Bank 001 loads four deposits: 11,600.00 not identified and 125,000.00 identified.
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        Assert.That(frm.lblReg.Text, [Is].EqualTo("4"))
        Assert.That(frm.lblTotDepNoIde.Text, [Is].EqualTo("11,600.00"))
        Assert.That(frm.lblTotDepIde.Text, [Is].EqualTo("125,000.00"))

        ' Row 3 is chosen through Entorno.Elegir. Its description is kept so the test can later
        ' check that saving leaves the same row selected.
        Entorno.Elegir(frm, 3)
        Dim dav As DataView = CType(Entorno.Campo(frm, "davCdx"), DataView)
        Dim strDes As String = dav(3)("aDes").ToString
        ' IVA option 2 is stored as CbaBan_DepTabIva "2", which matches the 16% of CbaIva key '2'.
        ' The 11,600.00 deposit therefore shows 1,600.00 of IVA (11,600 × 16 / 116).
        frm.cmbSta.SelectedIndex = 1
        frm.cmbIva.SelectedIndex = 2
        Assert.That(frm.lblIvaInt.Text, [Is].EqualTo("1,600.00"))
        frm.txtComent.Text = "Pago de la factura"
        frm.txtDoc.Text = "F-1003"
        frm.txtNomDep.Text = "Juan Pérez López"
        frm.cmbMes.SelectedIndex = 3
        Entorno.Llamar(frm, "btnGrabar_Click", frm.btnGrabar, EventArgs.Empty)

        ' Row 3 is movement 10 in CbaBan. Identifying it moves the whole 11,600 from DepNoIde to
        ' DepIde, and the status, IVA option and month are stored as their index digits.
        Dim dep As DataRow = Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Con = @p0", 10).Rows(0)
        Assert.That(CDec(dep("CbaBan_DepNoIde")), [Is].EqualTo(0D))
        Assert.That(CDec(dep("CbaBan_DepIde")), [Is].EqualTo(11600D))
        Assert.That(dep("CbaBan_DepSta").ToString, [Is].EqualTo("1"))
        Assert.That(dep("CbaBan_DepTabIva").ToString, [Is].EqualTo("2"))
        Assert.That(CDec(dep("CbaBan_DepIvaInt")), [Is].EqualTo(1600D))
        Assert.That(dep("CbaBan_DepDoc").ToString, [Is].EqualTo("F-1003"))
        Assert.That(dep("CbaBan_DepNomDep").ToString, [Is].EqualTo("Juan Pérez López"))
        Assert.That(dep("CbaBan_DepMesDec").ToString, [Is].EqualTo("3"))
        ' The identified total grows by the same amount: 125,000 + 11,600 = 136,600.
        Assert.That(frm.lblTotDepIde.Text, [Is].EqualTo("136,600.00"))
        Assert.That(dav(frm.grdCdx.CurrentRowIndex)("aDes").ToString, [Is].EqualTo(strDes))
        Assert.That(dav(frm.grdCdx.CurrentRowIndex)("aDepComent").ToString, [Is].EqualTo("Pago de la factura"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Filtros_LosTotalesSiguenAlFiltro()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        ' Month index 3, March, leaves 46,600.00. Adding status index 2 narrows it to a single
        ' identified deposit of 35,000.00, the same amount the report gives as Imp03.
        frm.cmbFilMes.SelectedIndex = 3
        Assert.That(frm.lblTotDep.Text, [Is].EqualTo("46,600.00"))
        frm.cmbFilSta.SelectedIndex = 2
        Assert.That(frm.lblReg.Text, [Is].EqualTo("1"))
        Assert.That(frm.lblTotDepIde.Text, [Is].EqualTo("35,000.00"))
        frm.cmbFilMes.SelectedIndex = 0
        frm.cmbFilSta.SelectedIndex = 9
        frm.cmbFilIva.SelectedIndex = 1
        frm.cmbFilMesDec.SelectedIndex = 2
        ' The name filter combines with the combos, and "Dist" leaves 40,000.00.
        frm.txtFilNomDep.Text = "Dist"
        Assert.That(frm.lblTotDep.Text, [Is].EqualTo("40,000.00"))
        ' Un filtro que no deja renglones, y luego otro que los devuelve.
        frm.txtFilNomDep.Text = "Zz"
        Assert.That(frm.lblReg.Text, [Is].EqualTo("0"))
        frm.txtFilNomDep.Text = ""
        Assert.That(frm.lblReg.Text, [Is].EqualTo("1"))
        ' Tras un filtro vacío los totales suman cada renglón, no el primero repetido.
        frm.cmbFilIva.SelectedIndex = 3
        frm.cmbFilMesDec.SelectedIndex = 13
        ' Widening the IVA and declared-month filters brings all four rows back. 11,600.00 and
        ' 125,000.00 match the totals at load.
        Assert.That(frm.lblReg.Text, [Is].EqualTo("4"))
        Assert.That(frm.lblTotDepNoIde.Text, [Is].EqualTo("11,600.00"))
        Assert.That(frm.lblTotDepIde.Text, [Is].EqualTo("125,000.00"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Imprimir_ReporteConLosImportesPorStatus()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        ' The three status amounts add up to all of bank 001's deposits: 11,600 + 90,000 + 35,000
        ' = 136,600, which is 11,600 not identified plus 125,000 identified. Printing also leaves
        ' one "R" audit entry.
        Dim rep As ReportDocument = Imprimir(frm, 4)
        Assert.That(rep, [Is].InstanceOf(Of cyrIdentDep)())
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(4))
        Assert.That(rep.ParameterValues("Nom02"), [Is].EqualTo("Facturado"))
        Assert.That(CDec(rep.ParameterValues("Imp01")), [Is].EqualTo(11600D))
        Assert.That(CDec(rep.ParameterValues("Imp02")), [Is].EqualTo(90000D))
        Assert.That(CDec(rep.ParameterValues("Imp03")), [Is].EqualTo(35000D))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "R", "Reporte: Identificación de Depósitos. 001%").Rows.Count, [Is].EqualTo(1))
        frm.Close()
    End Sub

    <Test>
    Public Sub ImprimirEnDolares_ConvierteConElTipoDeCambioYLuegoRestaura()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("2")
        ' With chkDlls on, the report amounts are converted with the date's rate and the filter
        ' text ends in " Dlls". Afterwards the screen total is back at 3,160.00.
        frm.chkDlls.Checked = True
        Dim rep As ReportDocument = Imprimir(frm, 4)
        ' 2,000.00 del 10/01/2008 al 10.95 de CbaTc.
        Assert.That(CDec(rep.DataSource.Rows(0)("aDepIde")), [Is].EqualTo(21900D))
        Assert.That(rep.ParameterValues("Filtros").ToString, Does.EndWith(" Dlls"))
        Assert.That(frm.lblTotDepIde.Text, [Is].EqualTo("3,160.00"))
        frm.Close()
    End Sub

    <Test>
    Public Sub TransferirBanamex_ReemplazaLosMovimientosImportadosDelMes()
        Entorno.Iniciar()
        ' The bank 001 statement for March 2008 has a header, an opening balance, three movements
        ' with unseparated day-month-year dates and a closing balance. 227,350 + 35,000 − 15,000 +
        ' 2,320 = 249,670, the value then stored as the March bank balance.
        Entorno.EstadoDeCuenta("001032008", "ESTADO DE CUENTA,,,,", "Saldo Inicial:,,""227,350.00""",
                       "1,3032008,DEPOSITO EN EFECTIVO,0,""35,000.00""",
                       "2,11032008,0000001004CHEQUE PAGADO,""15,000.00"",0",
                       "3,25032008,0000000000DEPOSITO CLIENTE NUEVO,0,""2,320.00""",
                       "Saldo Final:,,""249,670.00""")
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 6)
        Assert.That(Respuestas.Ultimo(), Does.Contain("TRANSFERIDO"))

        Dim mov As DataTable = Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2 ORDER BY CbaBan_Fec", "001", "03", "1")
        Assert.That(mov.Rows.Count, [Is].EqualTo(3))
        ' A description that begins with ten digits is split: the digits go to CbaBan_Ref and the
        ' rest to CbaBan_Des. A new deposit enters as not identified, with status "0".
        Assert.That(mov.Rows(1)("CbaBan_Ref").ToString, [Is].EqualTo("0000001004"))
        Assert.That(mov.Rows(1)("CbaBan_Des").ToString, [Is].EqualTo("CHEQUE PAGADO"))
        Assert.That(mov.Rows(2)("CbaBan_Des").ToString, [Is].EqualTo("DEPOSITO CLIENTE NUEVO"))
        Assert.That(CDec(mov.Rows(2)("CbaBan_DepNoIde")), [Is].EqualTo(2320D))
        Assert.That(mov.Rows(2)("CbaBan_DepSta").ToString, [Is].EqualTo("0"))
        Assert.That(CDec(Entorno.Escalar(modstrcnnBDCba, "SELECT CbaSal_Ban FROM CbaSal WHERE CbaSal_Bco = @p0 AND CbaSal_Mes = @p1", "001", "03")), [Is].EqualTo(249670D))
        ' The form shows four rows after the transfer.
        Assert.That(frm.lblReg.Text, [Is].EqualTo("4"))
        frm.Close()
    End Sub

    <Test>
    Public Sub TransferirBancomer_EnPantallaNuevaGrabaSinIdentificarYSoloBorraSuBanco()
        Entorno.Iniciar()
        ' This format has a header row, dd/MM/yyyy dates, separate charge and credit columns and a
        ' running balance, newest first: 14,660 − 700 = 13,960, plus 2,500 = 16,460. Ordered by
        ' date, the first stored row is the 1,160.00 deposit of 5 March.
        Entorno.EstadoDeCuenta("002032008", "Día,Concepto / Referencia,Cargo,Abono,Saldo",
                       "28/03/2008,DEPOSITO EN EFECTIVO,,""2,500.00"",""16,460.00""",
                       "18/03/2008,CH-0002002 PAGO PROVEEDOR,700.00,,""13,960.00""",
                       "05/03/2008,DEPOSITO EN EFECTIVO,,""1,160.00"",""14,660.00""")
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("2")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 6)

        Dim mov As DataTable = Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2 ORDER BY CbaBan_Fec", "002", "03", "1")
        Assert.That(mov.Rows.Count, [Is].EqualTo(3))
        Assert.That(CDec(mov.Rows(0)("CbaBan_DepNoIde")), [Is].EqualTo(1160D))
        Assert.That(CDec(mov.Rows(0)("CbaBan_DepIde")), [Is].EqualTo(0D))
        Assert.That(mov.Rows(0)("CbaBan_DepSta").ToString, [Is].EqualTo("0"))
        Assert.That(mov.Rows(0)("CbaBan_DepTabIva").ToString, [Is].EqualTo("0"))
        ' "CH-0002002" yields the reference "0000002002", the check number padded to ten digits.
        Assert.That(mov.Rows(1)("CbaBan_Ref").ToString, [Is].EqualTo("0000002002"))
        ' Los movimientos importados de marzo de Banamex siguen ahí.
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0 AND CbaBan_Mes = @p1 AND CbaBan_Trf = @p2", "001", "03", "1").Rows.Count, [Is].EqualTo(3))
        frm.Close()
    End Sub

    <Test>
    Public Sub MesAuditado_NoDejaEditarNiDeclararEnEl()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        ' Row 0 falls in January, which is audited. Selecting it shows "Mes Auditado" and disables
        ' the status combo.
        Entorno.Elegir(frm, 0)
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("Mes Auditado"))
        Assert.That(frm.cmbSta.Enabled, [Is].False)

        Entorno.Elegir(frm, 3)
        ' Declaring row 3 in January (month index 1) is refused with a second message, and the
        ' combo falls back to index 0.
        frm.cmbMes.SelectedIndex = 1
        Assert.That(Respuestas.Mensajes.Count, [Is].EqualTo(2))
        Assert.That(frm.cmbMes.SelectedIndex, [Is].EqualTo(0))
        frm.Close()
    End Sub

    <Test>
    Public Sub TransferirConUnaLineaDeOtroMes_SeDetieneEnElla()
        Entorno.Iniciar()
        ' The second line is dated 2 April 2008, outside the file's March period, and the transfer
        ' stops there. Bank 003 ends with one row, the 1,000.00 deposit from the first line.
        Entorno.EstadoDeCuenta("003032008", "1,5032008,DEPOSITO EN EFECTIVO,0,""1,000.00""",
                       "2,2042008,DEPOSITO EN EFECTIVO,0,""500.00""",
                       "3,20032008,DEPOSITO EN EFECTIVO,0,""700.00""")
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("3")
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 6)
        Assert.That(Respuestas.Mensajes.Any(Function(m) m.Contains("Debe cambiarse de período")), [Is].True)
        Dim mov As DataTable = Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0", "003")
        Assert.That(mov.Rows.Count, [Is].EqualTo(1))
        Assert.That(CDec(mov.Rows(0)("CbaBan_Dep")), [Is].EqualTo(1000D))

        ' Una fecha que no se puede convertir también la detiene
        Entorno.EstadoDeCuenta("003032008", "1,5032008,DEPOSITO EN EFECTIVO,0,""1,000.00""",
                       "2,2a032008,DEPOSITO EN EFECTIVO,0,""500.00""")
        ' Earlier messages are cleared so the checks cover this run only. A message quotes the bad
        ' text "2a", none says "TRANSFERIDO", and bank 003 still has one row.
        Respuestas.Mensajes.Clear()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 6)
        Assert.That(Respuestas.Mensajes, Has.Some.Contains("2a").And.None.Contains("TRANSFERIDO"))
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Bco = @p0", "003").Rows.Count, [Is].EqualTo(1))
        frm.Close()
    End Sub

    <Test>
    Public Sub BancoInexistente_LoMarcaYNoCargaNada()
        Entorno.Iniciar()
        ' Bank 9 does not exist. The error is on txtBco, which stays enabled, and the row counter
        ' stays blank.
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("9")
        Assert.That(frm.ErrorProv.GetError(frm.txtBco), [Is].EqualTo("No existe el banco"))
        Assert.That(frm.txtBco.Enabled, [Is].True)
        Assert.That(frm.lblReg.Text, [Is].EqualTo(""))
        frm.Close()
    End Sub

    <Test>
    Public Sub ClicEnElLogo_DejaTodosLosDepositosSinIdentificar()
        Entorno.Iniciar()
        ' The logo click resets every deposit. After confirmation, no row with an amount keeps a
        ' status other than "0", a DepNoIde different from its amount, or a depositor name, and
        ' one "P" security entry is written.
        Dim frm As frmCba_IdeDep = Entorno.Abrir(Of frmCba_IdeDep)()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Llamar(frm, "PicLogo_Click", frm.PicLogo, EventArgs.Empty)
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("Fin de processo..."))
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan WHERE CbaBan_Dep > 0 AND (CbaBan_DepSta <> '0' OR CbaBan_DepNoIde <> CbaBan_Dep OR CbaBan_DepNomDep IS NOT NULL)").Rows.Count, [Is].EqualTo(0))
        ' El parámetro 3 de VecCba copia la descripción del banco al comentario.
        Assert.That(Entorno.Cba("SELECT CbaBan_DepComent FROM CbaBan WHERE CbaBan_Con = @p0", 1).Rows(0)(0).ToString, [Is].EqualTo("DEPOSITO EN EFECTIVO"))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0", "P").Rows.Count, [Is].EqualTo(1))
        frm.Close()
    End Sub

    <Test>
    Public Sub IvaAFavorSinElAñoAnterior_AvisaYNoCambiaNada()
        Entorno.Iniciar()
        ' 2008 − 1 names BDCba_000999_2007, which is absent here. Button 16 only warns, and
        ' CbaPrm_IvaFav keeps 1,234.50.
        Entorno.Cba("UPDATE CbaPrm SET CbaPrm_IvaFav = @p0", 1234.5D)
        Dim frm As frmCba_IdeDep = Entorno.Abrir(Of frmCba_IdeDep)()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 16)
        Assert.That(Respuestas.Ultimo(), Does.StartWith("No existe la Base de Datos del año pasado"))
        Assert.That(Respuestas.Ultimo(), Does.Contain("BDCba_000999_2007"))
        Assert.That(CDec(Entorno.Escalar(modstrcnnBDCba, "SELECT CbaPrm_IvaFav FROM CbaPrm")), [Is].EqualTo(1234.5D))
        frm.Close()
    End Sub

    <Test>
    Public Sub Botones_AbrenParametrosTiposDeCambioMesesAuditadosYReporteDeIva()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.Abrir(Of frmCba_IdeDep)()
        ' Toolbar indexes 10, 12, 14 and 18 must open these forms. The flag is reset for each
        ' pair, and the handler closes the form it sees.
        For Each par As KeyValuePair(Of Integer, String) In New Dictionary(Of Integer, String) From {
                {10, "frmCba_ManParametros"}, {12, "frmCba_AltTc"}, {14, "frmCba_MesAud"}, {18, "frmCba_AltIvaAcr"}}
            Dim bolAbierta As Boolean = False
            Respuestas.CuandoSeAbra(par.Value, Sub(f)
                                                   bolAbierta = True
                                                   f.Close()
                                               End Sub)
            Entorno.Boton(frm, "tbaPrincipal", par.Key)
            Assert.That(bolAbierta, [Is].True, par.Value)
        Next
        frm.Close()
    End Sub

    <Test>
    Public Sub ConsultarClientes_FiltraYLlenaElDepositante()
        Entorno.Iniciar()
        Dim frm As frmCba_IdeDep = Entorno.AbrirBanco(Of frmCba_IdeDep)("1")
        Entorno.Elegir(frm, 3)
        ' Inside the lookup, Cancelar is pressed after a name that matches nothing. Grid row 4,
        ' the fifth client, is then inserted, which sets modClaveCli to 00005 and fills the
        ' depositor name.
        Respuestas.CuandoSeAbra("frmCba_ConCli", Sub(f)
                                                     Dim cli As frmCba_ConCli = CType(f, frmCba_ConCli)
                                                     ' Un nombre que no está, Cancelar, y el cliente del renglón 4.
                                                     cli.txtNombre.Text = "Zapateria"
                                                     Entorno.Llamar(cli, "tsCancelar_Click", cli.tsCancelar, EventArgs.Empty)
                                                     cli.grdCli.CurrentRowIndex = 4
                                                     Entorno.Llamar(cli, "tsInsertar_Click", cli.tsInsertar, EventArgs.Empty)
                                                 End Sub)
        Entorno.Llamar(frm, "tmsConCli_Click", frm.tmsConCli, EventArgs.Empty)
        Assert.That(modClaveCli, [Is].EqualTo("00005"))
        Assert.That(frm.txtNomDep.Text, [Is].EqualTo("Juan Pérez López"))
        frm.Close()
    End Sub

    <Test>
    Public Sub ConsultarClientes_ImprimeLosClientesFiltrados()
        Entorno.Iniciar()
        Dim cli As frmCba_ConCli = Entorno.Abrir(Of frmCba_ConCli)()
        ' There are five clients at start. "Dist" leaves one, key 00002, and the printed
        ' cyrClientes report holds just that filtered row.
        Assert.That(cli.lblReg.Text, [Is].EqualTo("5"))
        ' Un nombre que no está deja la lista vacía; otro la vuelve a llenar.
        cli.txtNombre.Text = "Zz"
        Assert.That(cli.lblReg.Text, [Is].EqualTo("0"))
        cli.txtNombre.Text = "Dist"
        Dim rep As ReportDocument = Entorno.Visor(Sub() Entorno.Llamar(cli, "tsImprimir_Click", cli.tsImprimir, EventArgs.Empty))
        Assert.That(rep, [Is].InstanceOf(Of cyrClientes)())
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(1))
        Assert.That(rep.DataSource.Rows(0)("aCve").ToString, [Is].EqualTo("00002"))
        cli.Close()
    End Sub

#Region " Ayudas "

    ''' <summary>Oprime el botón de la barra y devuelve el reporte que muestra el visor, que luego se cierra.</summary>
    Private Shared Function Imprimir(ByVal frm As Form, ByVal intBoton As Integer) As ReportDocument
        ' Wraps Entorno.Visor around a tbaPrincipal button, so print tests receive the report
        ' handed to the viewer.
        Return Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", intBoton))
    End Function

#End Region

End Class
