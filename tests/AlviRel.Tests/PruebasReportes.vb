Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Reportes: conciliación bancaria, movimientos conciliados, IVA por pagar y el visor de reportes
''' (frmCba_ImpReportes) con lo que cada caso le entrega.
''' </summary>
<TestFixture>
Public Class PruebasReportes

    ''' <summary>
    ''' Scans the view top to bottom and returns the index of the first row whose trimmed aCve
    ''' equals strCve, or -1 when no row matches. With duplicate keys the earliest row wins.
    ''' </summary>
    Private Shared Function Renglon(ByVal dav As DataView, ByVal strCve As String) As Integer
        For i As Integer = 0 To dav.Count - 1
            If dav(i)("aCve").ToString.Trim = strCve Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The index from Renglon is used without a check, so the key must exist in the view. A missing
    ''' key gives -1, and that lookup fails instead of returning Nothing.
    ''' </summary>
    Private Shared Function Fila(ByVal dav As DataView, ByVal strCve As String) As DataRowView
        Return dav(Renglon(dav, strCve))
    End Function

#Region " Conciliación bancaria "

    ''' <summary>
    ''' Full conciliation of bank 1: 18,000.00 - 8,700.00 - 11,600.00 + 750.00 = -1,550.00 in
    ''' movements. Adding that to the bank balance of 227,350 gives 225,800, which equals the book
    ''' balance, so the message is "Conciliado".
    ''' </summary>
    <Test>
    Public Sub ConciliacionBancaria_CuentaConciliada_TotalesEImpresion()
        Entorno.Iniciar()
        Dim frm As frmCba_RepConcBanc = Entorno.AbrirBanco(Of frmCba_RepConcBanc)("1")
        Assert.That(frm.lblTot.Text, [Is].EqualTo("5"))
        Assert.That(frm.lblTotDepNoAcr.Text, [Is].EqualTo("18,000.00"))
        Assert.That(frm.lblTotCheEnTra.Text, [Is].EqualTo("-8,700.00"))
        Assert.That(frm.lblTotDepNoCoi.Text, [Is].EqualTo("-11,600.00"))
        Assert.That(frm.lblTotCarNoCoi.Text, [Is].EqualTo("750.00"))
        Assert.That(frm.lblSalLib.Text, [Is].EqualTo("225,800.00"))
        Assert.That(frm.lblMsg.Text, [Is].EqualTo("Conciliado"))

        ' The report is the one the viewer receives while toolbar button 4 of the form is pressed.
        Dim rep As ReportDocument = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4))
        ' When all types are printed together the report class is cyrCba1, which holds the same 5
        ' rows counted in lblTot.
        Assert.That(rep, [Is].TypeOf(Of cyrCba1)())
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(5))
        Assert.That(rep.ParameterValues("Mensaje"), [Is].EqualTo("== SALDO EN LIBROS CONCILIADO =="))
        Assert.That(rep.ParameterValues("SalBan"), [Is].EqualTo(227350D))
        Assert.That(rep.ParameterValues("SalLib"), [Is].EqualTo(225800D))
        ' Movimientos is the bank-to-books gap: 225800 - 227350 = -1550, the sum of the four
        ' totals shown on the form.
        Assert.That(rep.ParameterValues("Movimientos"), [Is].EqualTo(-1550D))
        Assert.That(rep.ParameterValues("CheqEnTra"), [Is].EqualTo(-8700D))
        Assert.That(rep.ParameterValues("Mes"), [Is].EqualTo("Marzo"))
        Assert.That(rep.ParameterValues("Encabezado"), Does.StartWith("001 BANAMEX"))
        ' Printing the conciliation leaves exactly one audit row of type R whose action text names
        ' the conciliation.
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "R", "%:: Conciliación ::%").Rows.Count, [Is].EqualTo(1))
        ' Un tipo elegido antes de la cuenta no cambia el saldo conciliado.
        Entorno.Boton(frm, "tbaPrincipal", 2)
        ' Choosing a report type and then typing the bank recalculates from the bank, so the count
        ' stays at 5 and the message stays conciliated.
        frm.cmbRep.SelectedIndex = 2
        frm.txtBco.Text = "001"
        Assert.That(frm.lblTot.Text, [Is].EqualTo("5"))
        Assert.That(frm.lblMsg.Text, [Is].EqualTo("Conciliado"))
        frm.Close()
    End Sub

    <Test>
    Public Sub ConciliacionBancaria_UnTipo_ImprimeSoloEseTipo()
        Entorno.Iniciar()
        ' Sin cargos no correspondidos: el tipo 6 deja la lista vacía antes de elegir otro.
        Entorno.Cba("DELETE FROM CbaLib WHERE CbaLib_Tip = @p0", "6")
        Dim frm As frmCba_RepConcBanc = Entorno.Abrir(Of frmCba_RepConcBanc)()
        frm.txtBco.Text = "001"
        ' Combo index 4 is the type whose rows were just deleted, so the count drops to zero.
        frm.cmbRep.SelectedIndex = 4
        Assert.That(frm.lblTot.Text, [Is].EqualTo("0"))
        frm.cmbRep.SelectedIndex = 2
        ' Index 2 with chkRep checked limits everything to type '4'. Only its 2 rows count, and
        ' the deposit total becomes 0.00.
        frm.chkRep.Checked = True
        Assert.That(frm.lblTot.Text, [Is].EqualTo("2"))
        Assert.That(frm.lblTotDepNoAcr.Text, [Is].EqualTo("0.00"))
        Assert.That(frm.lblTotCheEnTra.Text, [Is].EqualTo("-8,700.00"))
        Dim rep As ReportDocument = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4))
        ' A single type prints with cyrCba2. Every row in its source has aTip '4', and the header
        ' ends with that type's title.
        Assert.That(rep, [Is].TypeOf(Of cyrCba2)())
        Assert.That(rep.DataSource.Select("aTip = '4'").Length, [Is].EqualTo(2))
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(2))
        Assert.That(rep.ParameterValues("Encabezado"), Does.EndWith(":: Cheques en Tránsito ::"))
        frm.Close()
    End Sub

    <Test>
    Public Sub ConciliacionBancaria_SaldoEnLibrosDistinto_AvisaLaDiferencia()
        Entorno.Iniciar()
        ' Raising the stored book balance to 226,000 against the computed 225,800 leaves a 200.00
        ' gap. The form shows that gap in place of "Conciliado".
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Lib = @p0 WHERE CbaSal_Bco = @p1 AND CbaSal_Mes = @p2", 226000D, "001", "03")
        Dim frm As frmCba_RepConcBanc = Entorno.Abrir(Of frmCba_RepConcBanc)()
        frm.txtBco.Text = "001"
        frm.chkRep.Checked = True
        Assert.That(frm.lblMsg.Text, [Is].EqualTo("200.00"))
        Dim rep As ReportDocument = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4))
        Assert.That(rep, [Is].TypeOf(Of cyrCba)())
        ' The printed note writes the amount padded with leading spaces after "diferencia de".
        Assert.That(rep.ParameterValues("Mensaje"), [Is].EqualTo("NOTA: Verifique el Saldo en Bancos. Hay una diferencia de   200.00"))
        frm.Close()
    End Sub

    <Test>
    Public Sub ConciliacionBancaria_MesNoConciliado_SeRechaza()
        Entorno.Iniciar()
        Dim frm As frmCba_RepConcBanc = Entorno.Abrir(Of frmCba_RepConcBanc)()
        frm.txtBco.Text = "002"
        Assert.That(frm.ErrorProv.GetError(frm.txtBco), [Is].EqualTo("El mes no está conciliado..."))
        Assert.That(CType(Entorno.Campo(frm, "davCdx"), DataView).Count, [Is].EqualTo(0))
        Assert.That(frm.txtBco.Enabled, [Is].True)
        Assert.That(Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4)), [Is].Null)
        Assert.That(Respuestas.Ultimo(), [Is].EqualTo("El mes no está conciliado..."))
        frm.Close()
    End Sub

#End Region

#Region " Movimientos conciliados "

    <Test>
    Public Sub MovimientosConciliados_DepositosYCheques_DesdeElMenu()
        Entorno.Iniciar()
        Dim menu As frmCba_Menu = Entorno.Abrir(Of frmCba_Menu)()
        ' Each case pairs a menu entry with the movement type its rows must carry, the expected
        ' row count and the header suffix.
        For Each caso In {New With {.Menu = menu.mnuRepDepConc, .Tip = "1", .Regs = 3, .Rep = ":: Depósitos Conciliados ::"},
                          New With {.Menu = menu.mnuRepCheConc, .Tip = "2", .Regs = 6, .Rep = ":: Cheques Conciliados ::"}}
            Dim strTot As String = "", davCdx As DataView = Nothing, rep As ReportDocument = Nothing
            ' The handler is registered before the click, and its work is queued with BeginInvoke
            ' so it runs once the form is shown. Results are copied into the captured locals and
            ' the form is closed from inside. The asserts therefore read them only after
            ' PerformClick returns.
            Respuestas.CuandoSeAbra("frmCba_RepMovConc", Sub(f) f.BeginInvoke(New MethodInvoker(
                Sub()
                    Dim frm As frmCba_RepMovConc = CType(f, frmCba_RepMovConc)
                    frm.txtBco.Text = "001"
                    strTot = frm.lblTot.Text
                    davCdx = CType(Entorno.Campo(frm, "davCdx"), DataView)
                    rep = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4))
                    frm.Close()
                End Sub)))
            caso.Menu.PerformClick()
            Assert.That(strTot, [Is].EqualTo(caso.Regs.ToString))
            ' Every row left in the form's view has the menu's movement type.
            Assert.That(davCdx.Cast(Of DataRowView)().All(Function(r) r("aTip").ToString = caso.Tip), [Is].True)
            Assert.That(rep, [Is].TypeOf(Of cyrCba2x)())
            Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(caso.Regs))
            Assert.That(rep.ParameterValues("Encabezado"), Does.EndWith(caso.Rep))
        Next
        menu.Close()
    End Sub

#End Region

#Region " IVA por pagar "

    <Test>
    Public Sub IvaPorPagar_DesdeIdentificacion_CalculaModificaEImprime()
        Entorno.Iniciar()
        Dim ide As frmCba_IdeDep = Entorno.Abrir(Of frmCba_IdeDep)()
        ' decMarPagAntes and decMarPag hold row 41's March value before and after the edit, so the
        ' effect of one change can be measured.
        Dim dav As DataView = Nothing, decMarPagAntes, decMarPag As Decimal, rep As ReportDocument = Nothing
        Respuestas.CuandoSeAbra("frmCba_AltIvaAcr", Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Dim frm As frmCba_AltIvaAcr = CType(f, frmCba_AltIvaAcr)
                dav = CType(Entorno.Campo(frm, "davCdx"), DataView)
                ' This read comes before any edit, so it reflects only the loaded data.
                decMarPagAntes = CDec(Fila(dav, "41")("Mar"))
                ' Row 31 is selected and its click handler is called directly, which loads it for
                ' editing. 500 typed in txt03 is saved to the March column.
                frm.grdCdx.CurrentRowIndex = Renglon(dav, "31")
                Entorno.Llamar(frm, "grdCdx_Click", frm.grdCdx, EventArgs.Empty)
                frm.txt03.Text = "500"
                frm.btnGrabar.PerformClick()
                ' The view is read again from the form after saving, so the second value reflects
                ' the recalculation.
                dav = CType(Entorno.Campo(frm, "davCdx"), DataView)
                decMarPag = CDec(Fila(dav, "41")("Mar"))
                rep = Entorno.Visor(Sub() Entorno.Boton(frm, "tbaPrincipal", 4))
                frm.Close()
            End Sub)))
        ' Toolbar button 18 of the identification form is what opens frmCba_AltIvaAcr here.
        Entorno.Boton(ide, "tbaPrincipal", 18)
        ' Enero: IVA cobrado de los depósitos declarados en febrero, el de dólares al tipo de cambio
        ' de su fecha (3,963.96 + 275.86 x 10.95); acreditable de la contabilidad; marzo arrastra el
        ' saldo a favor de febrero (el IVA devuelto de 250).
        Assert.That(CDec(Fila(dav, "01")("Ene")), [Is].EqualTo(3963.96D + 275.86D * 10.95D))
        ' Decimal arithmetic is exact, so row 01 must equal 3963.96 + 3020.667 = 6984.627,
        ' unrounded.
        Assert.That(CDec(Fila(dav, "21")("Ene")), [Is].EqualTo(4551.73D))
        Assert.That(CDec(Fila(dav, "11")("Mar")), [Is].EqualTo(250D))
        ' Worked value: 1721.6 - 250 - 2924.14 = -1452.54. After 500 more in row 31 March, row 41
        ' must read -1952.54.
        Assert.That(decMarPagAntes, [Is].EqualTo(1721.6D - 250D - 2924.14D))
        Assert.That(decMarPag, [Is].EqualTo(decMarPagAntes - 500D))
        ' Saving writes the typed amount into column CbaRep_03 of key 31, and logs one M audit row
        ' that names it.
        Assert.That(Entorno.Cba("SELECT CbaRep_03 FROM CbaRep WHERE CbaRep_Cve = @p0", "31").Rows(0)(0), [Is].EqualTo(500D))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Tip = @p0 AND CbaSeguridad_Act LIKE @p1", "M", "%Iva a Pagar 31%").Rows.Count, [Is].EqualTo(1))
        Assert.That(rep, [Is].TypeOf(Of cyrIvaPorPagar)())
        ' The printed IVA report carries 7 rows along with the company name.
        Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(7))
        Assert.That(rep.ParameterValues("NombreEmpresa"), [Is].EqualTo(modNombreEmpresa))
        ide.Close()
    End Sub

    <Test>
    Public Sub IvaPorPagar_InterfaseAContabilidadApagada_UsaElAcreditableCapturado()
        Entorno.Iniciar()
        ' Mid overwrites only the 10th character of modVecCba. The form then reports the
        ' accounting interface as inactive.
        Mid(modVecCba, 10, 1) = "0"
        ' With the interface off, the creditable IVA of row 21 comes from the captured CbaRep
        ' value, here 1000 in January.
        Entorno.Cba("UPDATE CbaRep SET CbaRep_01 = @p0 WHERE CbaRep_Cve = @p1", 1000D, "21")
        Dim frm As frmCba_AltIvaAcr = Entorno.Abrir(Of frmCba_AltIvaAcr)()
        Dim dav As DataView = CType(Entorno.Campo(frm, "davCdx"), DataView)
        Assert.That(frm.lblMsgBD.Text, Does.StartWith("Interfase a Contabilidad Inactivada"))
        Assert.That(CDec(Fila(dav, "21")("Ene")), [Is].EqualTo(1000D))
        ' Row 41 follows the captured value: January collected IVA minus 1000.
        Assert.That(CDec(Fila(dav, "41")("Ene")), [Is].EqualTo(CDec(Fila(dav, "01")("Ene")) - 1000D))
        frm.grdCdx.CurrentRowIndex = Renglon(dav, "21")
        Entorno.Llamar(frm, "grdCdx_Click", frm.grdCdx, EventArgs.Empty)
        ' With the interface off, clicking row 21 allows editing and enables txt01.
        Assert.That(Respuestas.Ultimo(), Does.StartWith("Se permite modificar."))
        Assert.That(frm.txt01.Enabled, [Is].True)
        frm.Close()
    End Sub

    <Test>
    Public Sub IvaPorPagar_CierreDelAnoConSaldoAFavor_LoGuarda()
        Entorno.Iniciar()
        ' Un movimiento de diciembre hace que se calcule el año completo; un IVA devuelto grande deja
        ' negativa la diferencia de diciembre.
        Entorno.Cba("INSERT INTO CbaBan (CbaBan_Bco, CbaBan_Mes, CbaBan_Fec, CbaBan_Des, CbaBan_Dep, CbaBan_Che, CbaBan_DepMesDec) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                    "001", "12", New Date(2008, 12, 15), "COMISION", 0D, 100D, "0")
        ' The December movement and 20000 in row 31 make December's difference negative.
        Entorno.Cba("UPDATE CbaRep SET CbaRep_12 = @p0 WHERE CbaRep_Cve = @p1", 20000D, "31")
        Dim frm As frmCba_AltIvaAcr = Entorno.Abrir(Of frmCba_AltIvaAcr)()
        Dim dav As DataView = CType(Entorno.Campo(frm, "davCdx"), DataView)
        ' The balance in favour is the negated difference of rows 41 and 44 in December. It must
        ' come out positive.
        Dim decFavor As Decimal = -(CDec(Fila(dav, "41")("Dic")) - CDec(Fila(dav, "44")("Dic")))
        Assert.That(decFavor, [Is].GreaterThan(0D))
        ' mIvaFav keeps the unrounded amount, while CbaPrm key 0001 stores it rounded to 2
        ' decimals.
        Assert.That(mIvaFav, [Is].EqualTo(decFavor))
        Assert.That(Entorno.Cba("SELECT CbaPrm_IvaFav FROM CbaPrm WHERE CbaPrm_Cve = @p0", "0001").Rows(0)(0), [Is].EqualTo(Math.Round(decFavor, 2)))
        frm.Close()
    End Sub

#End Region

#Region " Visor de reportes "

    <Test>
    Public Sub Visor_ReportesDelMenu_ExhibenSusRenglonesYParametros()
        Entorno.Iniciar()
        Dim menu As frmCba_Menu = Entorno.Abrir(Of frmCba_Menu)()
        ' A half-open range, from 1 March up to but excluding 1 April 2008, matches the whole
        ' month of March.
        Dim mar As Object() = {New Date(2008, 3, 1), New Date(2008, 4, 1)}
        For Each caso In {New With {.Menu = menu.mnuRepCuentas, .Tipo = GetType(cyrCuentas3), .Cnn = modstrcnnBDCnt, .Sql = "SELECT * FROM CntCat", .Valores = New Object() {}},
                          New With {.Menu = menu.mnuRepBancos, .Tipo = GetType(cyrBancos), .Cnn = modstrcnnBDCba, .Sql = "SELECT * FROM CbaBco", .Valores = New Object() {}},
                          New With {.Menu = menu.mnuRepTc, .Tipo = GetType(cyrTc), .Cnn = modstrcnnBDCba, .Sql = "SELECT * FROM CbaTc", .Valores = New Object() {}},
                          New With {.Menu = menu.mnuRepSeguridad, .Tipo = GetType(cyrRepSeguridad), .Cnn = modstrcnnBDCba, .Sql = "SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Fec >= @p0 AND CbaSeguridad_Fec < @p1", .Valores = mar},
                          New With {.Menu = menu.mnuRepUsuarios, .Tipo = GetType(cyrRepUsuarios), .Cnn = modstrcnnBDCba, .Sql = "SELECT DISTINCT CbaSeguridad_Usr FROM CbaSeguridad", .Valores = New Object() {}}}
            Dim rep As ReportDocument = Entorno.Visor(Sub() caso.Menu.PerformClick())
            Assert.That(rep, [Is].TypeOf(caso.Tipo))
            ' The expected count comes from querying the same table directly. It must also exceed
            ' zero, so an empty source cannot pass.
            Assert.That(rep.DataSource.Rows.Count, [Is].EqualTo(Entorno.Consulta(caso.Cnn, caso.Sql, caso.Valores).Rows.Count).And.GreaterThan(0), caso.Tipo.Name)
            Assert.That(rep.ParameterValues("NombreEmpresa"), [Is].EqualTo(modNombreEmpresa))
        Next
        ' After the loop, modFechas describes March 2008, the same period as the range above.
        Assert.That(modFechas, [Is].EqualTo("Del 01/03/2008 al 31/03/2008"))
        menu.Close()
    End Sub

    <Test>
    Public Sub Visor_CasosDeLasPantallas_ExhibenLaVistaYSusParametros()
        Entorno.Iniciar()
        Dim tabla As New DataTable
        tabla.Columns.Add("aCve")
        tabla.Rows.Add("A") : tabla.Rows.Add("B") : tabla.Rows.Add("C")
        ' The view drops B and sorts descending, so C then A. That order in each report shows the
        ' viewer uses modDataView and not the whole table.
        modDataView = New DataView(tabla, "aCve <> 'B'", "aCve DESC", DataViewRowState.CurrentRows)
        modEncabezado = "001 BANAMEX" : modNomMes = "Marzo" : moddecSalIni = 10D : moddecSalFin = 20D
        modBco = "001" : modMon = 1 : modFiltros = "Todos" : mIvaZf = 0 : mIvaInt = 16
        mNomId01 = "Facturado" : mImpId09 = 9.5D
        Dim saldos As New Dictionary(Of String, Object) From {{"Encabezado", "001 BANAMEX"}, {"Mes", "Marzo"}, {"SaldoInicial", 10D}, {"SaldoFinal", 20D}}
        For Each caso In {New With {.Rep = 3, .Tipo = GetType(cyrLibros), .Prm = saldos},
                          New With {.Rep = 4, .Tipo = GetType(cyrSaldos), .Prm = New Dictionary(Of String, Object) From {{"NumBco", "001"}, {"Mon", 1}}},
                          New With {.Rep = 5, .Tipo = GetType(cyrBancosDC), .Prm = saldos},
                          New With {.Rep = 10, .Tipo = GetType(cyrLibros2), .Prm = saldos},
                          New With {.Rep = 11, .Tipo = GetType(cyrBancosDC2), .Prm = saldos},
                          New With {.Rep = 12, .Tipo = GetType(cyrLibrosParEnConc), .Prm = saldos},
                          New With {.Rep = 13, .Tipo = GetType(cyrLibrosParEnConc2), .Prm = saldos},
                          New With {.Rep = 14, .Tipo = GetType(cyrIdentDep), .Prm = New Dictionary(Of String, Object) From {{"Filtros", "Todos"}, {"IvaZf", 0}, {"fIvaZf", 0D}, {"fIvaInt", 6.25D}, {"Nom01", "Facturado"}, {"Imp09", 9.5D}}},
                          New With {.Rep = 16, .Tipo = GetType(cyrClientes), .Prm = New Dictionary(Of String, Object)}}
            ' The viewer picks its case from modRep and the globals set above when it opens.
            modRep = caso.Rep
            Dim frm As frmCba_ImpReportes = Entorno.Abrir(Of frmCba_ImpReportes)()
            Dim rep As ReportDocument = CType(frm.CrystalReportViewer1.ReportSource, ReportDocument)
            Assert.That(rep, [Is].TypeOf(caso.Tipo))
            Assert.That(rep.DataSource.Rows.Cast(Of DataRow)().Select(Function(r) r("aCve")), [Is].EqualTo({"C", "A"}), caso.Tipo.Name)
            Assert.That(rep.ParameterValues("NombreEmpresa"), [Is].EqualTo(modNombreEmpresa))
            For Each prm In caso.Prm
                Assert.That(rep.ParameterValues(prm.Key), [Is].EqualTo(prm.Value), caso.Tipo.Name & " " & prm.Key)
            Next
            frm.Close()
        Next
        ' None of the nine cases may show a message.
        Assert.That(Respuestas.Mensajes, [Is].Empty)
    End Sub

    <Test>
    Public Sub Visor_FallaDeCadaCaso_MuestraErrorAlExhibir()
        Entorno.Iniciar()
        ' With no view available, each case listed must fail while loading and report the display
        ' error. Clearing the messages keeps each check from reading the previous case's message.
        modDataView = Nothing
        For Each intRep As Integer In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 90, 91}
            modRep = intRep
            Entorno.Abrir(Of frmCba_ImpReportes)().Close()
            Assert.That(Respuestas.Ultimo(), Does.StartWith("Error al exhibir reporte"), intRep.ToString)
            Respuestas.Mensajes.Clear()
        Next
    End Sub

#End Region

End Class
