''' <summary>
''' Columna de texto de los grids de consulta: al hacer click en una celda no abre la caja de
''' edición, así el click lo atiende la forma, que carga el renglón en los campos de captura.
''' </summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits System.Windows.Forms.DataGridTextBoxColumn

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
        'No se edita la celda
    End Sub

End Class
