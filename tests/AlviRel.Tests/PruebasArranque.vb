''' <summary>
''' El arranque: Sub Main fija las variables globales y muestra el menú principal.
''' </summary>
<TestFixture>
Public Class PruebasArranque

    <Test>
    Public Sub Arranque_MuestraElMenuConElMesDeTrabajo()
        ' Inicio.Main runs on this same thread, so the menu cannot be checked after the call
        ' returns. A timer set up beforehand polls the open forms every 100 ms, keeps the first
        ' frmCba_Menu it finds, stops itself and closes that menu so Main can finish.
        Entorno.Iniciar()
        Dim menu As frmCba_Menu = Nothing
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   menu = Application.OpenForms.OfType(Of frmCba_Menu)().FirstOrDefault()
                                   If menu IsNot Nothing Then
                                       reloj.Stop()
                                       menu.Close()
                                   End If
                               End Sub
        reloj.Start()
        Inicio.Main()
        ' The asserts below read what Main left in the globals: working month "03", the month name
        ' on the menu label, and a connection string aimed at the local test server port.
        Assert.That(menu, [Is].Not.Null)
        Assert.That(menu.lblPeriodo.Text, Does.Contain(modNomMes))
        Assert.That(modMesOpe, [Is].EqualTo("03"))
        Assert.That(modstrcnnBDCba, Does.Contain("127.0.0.1," & Entorno.Puerto))
    End Sub

    <Test>
    Public Sub Menu_CadaOpcionAbreSuPantalla()
        Entorno.Iniciar()
        Dim menu As New frmCba_Menu
        menu.Show()
        Dim opciones As New Dictionary(Of MenuItem, String) From {
            {menu.mnuAltaBancos, "frmCba_AltaBancos"}, {menu.mnuSaldos, "frmCba_Saldos"},
            {menu.mnuAltMovBan, "frmCba_AltMovBan"}, {menu.mnuAltMovLib, "frmCba_AltMovLib"},
            {menu.mnuManLibParConc, "frmCba_ManLibParConc"}, {menu.mnuIdeDep, "frmCba_IdeDep"},
            {menu.mnuRepConcBanc, "frmCba_RepConcBanc"}, {menu.mnuRepDepConc, "frmCba_RepMovConc"},
            {menu.mnuRepCheConc, "frmCba_RepMovConc"}, {menu.mnuManCieAnu, "frmCba_ManCieAnu"}}
        ' Each pair maps a menu item to the form it must open, and both conciliation report items
        ' expect frmCba_RepMovConc. The handler records the opened form's type name and closes it.
        ' The item's text is the failure message.
        For Each opcion As KeyValuePair(Of MenuItem, String) In opciones
            Dim abierta As String = Nothing
            Respuestas.CuandoSeAbra(opcion.Value, Sub(f)
                                                      abierta = f.GetType().Name
                                                      f.Close()
                                                  End Sub)
            opcion.Key.PerformClick()
            Assert.That(abierta, [Is].EqualTo(opcion.Value), opcion.Key.Text)
        Next
        Assert.That(modTip, [Is].EqualTo(1))
        menu.Close()
    End Sub

End Class
