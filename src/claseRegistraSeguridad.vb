Imports System.Data.SqlClient

''' <summary>
''' Registro de seguridad: cada alta (A), modificación (M), baja (B), reporte (R) o proceso (P)
''' deja un renglón en CbaSeguridad de la base de datos que nombra modstrcnnBDCba al momento de la
''' llamada, con fecha, hora, clave y nombre del usuario y la actividad. La conexión se cierra al
''' terminar, porque el cierre anual separa esa base de datos enseguida.
''' </summary>
Public Class claseRegistraSeguridad

    Public NumeroUsuario As String
    Public NombreUsuario As String
    Public Tipo As String
    Public Actividad As String

    Public Sub Registra_Seguridad()
        Dim datAhora As Date = Now
        Dim cnnBDCba As New SqlConnection
        Dim cmdSeg As New SqlCommand
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cmdSeg = New SqlCommand("INSERT INTO CbaSeguridad (CbaSeguridad_Fec, CbaSeguridad_Hor, CbaSeguridad_Usr, CbaSeguridad_Nom, CbaSeguridad_Tip, CbaSeguridad_Act)" & _
                                    " VALUES (@Fec, @Hor, @Usr, @Nom, @Tip, @Act)", cnnBDCba)
            cmdSeg.Parameters.Add("@Fec", SqlDbType.DateTime).Value = datAhora.Date
            cmdSeg.Parameters.Add("@Hor", SqlDbType.VarChar, 8).Value = Format(datAhora, "HH:mm:ss")
            cmdSeg.Parameters.Add("@Usr", SqlDbType.VarChar, 10).Value = NumeroUsuario & ""
            cmdSeg.Parameters.Add("@Nom", SqlDbType.VarChar, 80).Value = NombreUsuario & ""
            cmdSeg.Parameters.Add("@Tip", SqlDbType.Char, 1).Value = Tipo & ""
            cmdSeg.Parameters.Add("@Act", SqlDbType.VarChar, 200).Value = Actividad & ""
            cnnBDCba.Open()
            cmdSeg.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al registrar seguridad: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdSeg.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

End Class
