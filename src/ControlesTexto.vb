''' <summary>
''' Cajas de texto de captura que el código del diseñador crea con estos nombres: importes
''' (clase_TextBoxDecimal) y textos (clase_TextBoxString). Cada forma les da formato y las valida
''' en sus propios eventos (LostFocus, KeyDown, TextChanged).
''' </summary>
Namespace Global.ControlTextBoxDecimal

    Public Class clase_TextBoxDecimal
        Inherits System.Windows.Forms.TextBox
    End Class

End Namespace

Namespace Global.ControlTextBoxString

    Public Class clase_TextBoxString
        Inherits System.Windows.Forms.TextBox
    End Class

End Namespace
