Imports System.IO

''' <summary>
''' Logotipo de la empresa que las formas exhiben en PicLogo: el archivo modLogoChico, bajo
''' modPathImag. clase_imgLogo es Nothing cuando no hay archivo o no es una imagen.
''' </summary>
Public Class claseExhibeLogo

    Private imgLogo As Image

    Public Sub clase_ExhibeLogo()
        imgLogo = Nothing
        Try
            If modLogoChico <> "" AndAlso File.Exists(modLogoChico) Then
                ' Se lee el archivo a memoria para no dejarlo bloqueado mientras la forma está abierta
                imgLogo = Image.FromStream(New MemoryStream(File.ReadAllBytes(modLogoChico)))
            End If
        Catch ex As Exception
            imgLogo = Nothing
        End Try
    End Sub

    Public ReadOnly Property clase_imgLogo() As Image
        Get
            Return imgLogo
        End Get
    End Property

End Class
