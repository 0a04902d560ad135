Imports System.IO

''' <summary>
''' Cierre anual (frmCba_ManCieAnu) y, tras él, la lectura del IVA a favor del año anterior
''' (frmCba_IdeDep, botón 16).
''' </summary>
<TestFixture>
Public Class PruebasCierre

    ''' <summary>Abre el cierre anual, oprime Iniciar (botón 3) y confirma.</summary>
    Private Sub Cerrar_Anio()
        ' The Yes answer is queued before the button is pressed, so it is there when the
        ' confirmation asks. The form is disposed right after, and each call opens its own.
        Dim frm As frmCba_ManCieAnu = Entorno.Abrir(Of frmCba_ManCieAnu)()
        Respuestas.Encolar(DialogResult.Yes)
        Entorno.Boton(frm, "tbaPrincipal", 3)
        frm.Dispose()
    End Sub

    ''' <summary>Todos los renglones de las tablas dadas, en texto, para comparar una base antes y después.</summary>
    Private Function Contenido(ByVal strCnn As String, ByVal ParamArray tablas() As String) As String
        ' Each row becomes "Table:value|value|…" followed by a line feed. Comparing the whole
        ' string before and after the close shows whether the previous year's database changed.
        Dim strTexto As String = ""
        For Each strTabla As String In tablas
            For Each dr As DataRow In Entorno.Consulta(strCnn, "SELECT * FROM " & strTabla).Rows
                strTexto &= strTabla & ":" & String.Join("|", dr.ItemArray.Select(Function(o) o.ToString())) & vbLf
            Next
        Next
        Return strTexto
    End Function

    <Test>
    Public Sub Cierre_CreaElAnoNuevoLimpioYDejaElAnteriorIgual()
        Entorno.Iniciar()
        ' Bank 001 gets December balances of 210,000 and 212,500. After the close they must appear
        ' as its opening book and bank balances, and as its January CbaSal book balance.
        Entorno.Cba("UPDATE CbaSal SET CbaSal_Lib = @p0, CbaSal_Ban = @p1 WHERE CbaSal_Bco = '001' AND CbaSal_Mes = '12'", 210000D, 212500D)
        ' El banco 002, que sigue al 001, no tiene renglón de diciembre
        Entorno.Cba("DELETE FROM CbaSal WHERE CbaSal_Bco = '002' AND CbaSal_Mes = '12'")
        ' The connection string is captured before closing, because the close moves the global to
        ' the new year's database.
        Dim strCnnAnt As String = modstrcnnBDCba
        Dim strAnterior As String = Contenido(strCnnAnt, "CbaBco", "CbaSal", "CbaLib", "CbaBan", "CbaRep", "CbaPrm")

        Cerrar_Anio()

        Assert.That(Respuestas.Ultimo(), Does.StartWith("Listo para trabajar con el año 2009"))
        Assert.That(mCieAnu, [Is].EqualTo(1))
        ' Closing 2008 produces 2009, and the database name keeps its prefix with the year
        ' replaced.
        Assert.That(modstrBDCba, [Is].EqualTo("BDCba_000999_2009"))
        ' El año nuevo: sin movimientos de banco ni de libros de tipo 1 y 2, saldos iniciales de diciembre
        Assert.That(Entorno.Cba("SELECT * FROM CbaBan").Rows.Count, [Is].EqualTo(0))
        Assert.That(Entorno.Cba("SELECT * FROM CbaLib WHERE CbaLib_Tip <= '2'").Rows.Count, [Is].EqualTo(0))
        Assert.That(Entorno.Cba("SELECT * FROM CbaLib").Rows.Count, [Is].GreaterThan(0))
        Dim drBco As DataRow = Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = '001'").Rows(0)
        Assert.That(drBco("CbaBco_SalIniLib"), [Is].EqualTo(210000D))
        Assert.That(drBco("CbaBco_SalIniBan"), [Is].EqualTo(212500D))
        Assert.That(drBco("CbaBco_Aud"), [Is].EqualTo("000000000000"))
        drBco = Entorno.Cba("SELECT * FROM CbaBco WHERE CbaBco_Bco = '002'").Rows(0)
        ' Bank 002 had no December row, so its opening balances are zero.
        Assert.That(drBco("CbaBco_SalIniLib"), [Is].EqualTo(0D))
        Assert.That(drBco("CbaBco_SalIniBan"), [Is].EqualTo(0D))
        Assert.That(Entorno.Cba("SELECT CbaSal_Lib FROM CbaSal WHERE CbaSal_Bco = '001' AND CbaSal_Mes = '01'").Rows(0)(0), [Is].EqualTo(210000D))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSal WHERE CbaSal_Mes > '01' AND (CbaSal_Lib <> 0 OR CbaSal_Ban <> 0)").Rows.Count, [Is].EqualTo(0))
        Assert.That(Entorno.Cba("SELECT * FROM CbaRep WHERE CbaRep_02 <> 0 OR CbaRep_03 <> 0").Rows.Count, [Is].EqualTo(0))
        ' The new year starts at period 1, with a single security entry of type "P".
        Assert.That(Entorno.Cba("SELECT CbaPrm_Per FROM CbaPrm").Rows(0)(0).ToString.Trim, [Is].EqualTo("1"))
        Dim datSeg As DataTable = Entorno.Cba("SELECT CbaSeguridad_Con, CbaSeguridad_Tip FROM CbaSeguridad")
        Assert.That(datSeg.Rows.Count, [Is].EqualTo(1))
        Assert.That(datSeg.Rows(0)("CbaSeguridad_Tip"), [Is].EqualTo("P"))
        ' El año anterior se abre y queda como estaba; SegAnos lleva el año nuevo del sistema 05
        Assert.That(Contenido(strCnnAnt, "CbaBco", "CbaSal", "CbaLib", "CbaBan", "CbaRep", "CbaPrm"), [Is].EqualTo(strAnterior))
        Dim strVector As String = CStr(Entorno.Escalar(modstrCnnBDSEG, "SELECT SegAnos_VectorAnos FROM SegAnos"))
        ' SegAnos_VectorAnos is read in four-character slots. Position 17 starts the fifth slot (4
        ' × 4 + 1), which now reads "2009", while the slot at position 5 stays "0000".
        Assert.That(Mid(strVector, 17, 4), [Is].EqualTo("2009"))
        Assert.That(Mid(strVector, 5, 4), [Is].EqualTo("0000"))
    End Sub

    <Test>
    Public Sub Cierre_FallaTrasSepararLaBase_LaAnteriorQuedaAdjunta()
        ' La copia falla: no está la bitácora del año
        Entorno.Iniciar()
        ' Two scenarios run here, each after Entorno.Iniciar. In the first, removing the 2008 log
        ' file makes the copy fail, mCieAnu stays 0, and the old database still answers with its
        ' one CbaPrm row.
        File.Delete(Entorno.CarpetaDatos & "/BDCba_000999_2008_Log.LDF")
        Cerrar_Anio()
        Assert.That(mCieAnu, [Is].EqualTo(0))
        Assert.That(Entorno.Cba("SELECT * FROM CbaPrm").Rows.Count, [Is].EqualTo(1))

        ' La base nueva no se puede adjuntar: ya hay otra con su nombre
        Entorno.Iniciar()
        ' Attaching another data file under the name BDCba_000999_2009 takes the name the close
        ' needs, so attaching the new database fails. The globals and the SegAnos slot must still
        ' point to 2008.
        Dim strOtra As String = Entorno.Unidad & "/Otra_Data.MDF"
        File.Copy(Entorno.CarpetaDatos & "/BDSEG_000999_Data.MDF", strOtra, True)
        Entorno.Consulta(modstrCnnBDSEG, "EXEC sp_attach_db @p0, @p1", "BDCba_000999_2009", strOtra)
        Cerrar_Anio()
        Assert.That(Respuestas.Mensajes, Has.Some.StartWith("Error al adjuntar").And.None.StartWith("Listo"))
        Assert.That(mCieAnu, [Is].EqualTo(0))
        Assert.That(modstrBDCba, [Is].EqualTo("BDCba_000999_2008"))
        Assert.That(modAno, [Is].EqualTo("2008"))
        Assert.That(Entorno.Cba("SELECT * FROM CbaPrm").Rows.Count, [Is].EqualTo(1))
        Assert.That(Mid(CStr(Entorno.Escalar(modstrCnnBDSEG, "SELECT SegAnos_VectorAnos FROM SegAnos")), 17, 4), [Is].EqualTo("2008"))
    End Sub

    <Test>
    Public Sub Cierre_YaRealizadoSeRechaza()
        Entorno.Iniciar()
        ' These values are saved before the first close, which moves the globals to 2009.
        Dim strBD As String = modstrBDCba, strAno As String = modAno, strCnn As String = modstrcnnBDCba
        Cerrar_Anio()
        ' Como al volver a entrar al sistema con el año 2008
        modstrBDCba = strBD : modAno = strAno : modstrcnnBDCba = strCnn
        Dim intSeg As Integer = Entorno.Cba("SELECT * FROM CbaSeguridad").Rows.Count

        Cerrar_Anio()

        ' The second attempt is refused before any write: there is no new security entry, and the
        ' 2009 database still has one CbaPrm row. That database is reached by swapping "_2008" for
        ' "_2009" in the saved connection string.
        Assert.That(Respuestas.Ultimo(), Does.StartWith("El cierre ya fué realizado"))
        Assert.That(mCieAnu, [Is].EqualTo(0))
        Assert.That(modstrBDCba, [Is].EqualTo(strBD))
        Assert.That(Entorno.Cba("SELECT * FROM CbaSeguridad").Rows.Count, [Is].EqualTo(intSeg))
        Assert.That(Entorno.Consulta(strCnn.Replace("_2008", "_2009"), "SELECT * FROM CbaPrm").Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub IdeDep_IvaAFavor_LoLeeDelAnoAnteriorTrasElCierre()
        Entorno.Iniciar()
        ' The close carries the IVA balance of 1,234.56 into the new year. The test then zeroes it
        ' there and reloads the parameters, so button 16 has to fetch it back from the 2008
        ' database, and the message shows it as "1,234.56".
        Entorno.Cba("UPDATE CbaPrm SET CbaPrm_IvaFav = @p0", 1234.56D)
        Cerrar_Anio()
        Assert.That(Entorno.Cba("SELECT CbaPrm_IvaFav FROM CbaPrm").Rows(0)(0), [Is].EqualTo(1234.56D))
        Entorno.Cba("UPDATE CbaPrm SET CbaPrm_IvaFav = @p0", 0D)
        Inicio.Leer_Parametros()
        Dim frm As frmCba_IdeDep = Entorno.Abrir(Of frmCba_IdeDep)()
        Respuestas.Encolar(DialogResult.Yes)

        Entorno.Boton(frm, "tbaPrincipal", 16)

        Assert.That(Respuestas.Ultimo(), Does.StartWith("Iva a Favor por 1,234.56 actualizado"))
        Assert.That(Entorno.Cba("SELECT CbaPrm_IvaFav FROM CbaPrm").Rows(0)(0), [Is].EqualTo(1234.56D))
        frm.Close()
    End Sub

End Class
