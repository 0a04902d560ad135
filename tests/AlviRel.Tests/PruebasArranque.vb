''' <summary>
''' El arranque: Sub Main fija las variables globales y muestra el menú principal.
''' </summary>
<TestFixture>
Public Class PruebasArranque

    <Test>
    Public Sub Arranque_MuestraElMenuConElMesDeTrabajo()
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
        Assert.That(menu, [Is].Not.Null)
        Assert.That(menu.lblPeriodo.Text, Does.Contain(modNomMes))
        Assert.That(modMesOpe, [Is].EqualTo("03"))
        Assert.That(modstrcnnBDCba, Does.Contain("127.0.0.1," & Entorno.Puerto))
    End Sub

End Class
