''' <summary>
''' Información del proceso de cierre anual, que frmCba_ManCieAnu exhibe con su botón de ayuda.
''' </summary>
Public Class frmCba_ManInfo

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

End Class
