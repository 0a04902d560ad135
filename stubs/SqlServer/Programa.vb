' Sustituto de SQL Server (stand-in) para probar y arrancar el programa en esta máquina: escucha
' TDS en 127.0.0.1 y guarda cada base en un archivo SQLite <nombre>_Data.MDF (con su
' <nombre>_Log.LDF vacío) de la carpeta de datos.
'
'   mono SqlServer.exe --data CARPETA --port N [--script ARCHIVO]... [--no-serve]
'
' --script corre un script de T-SQL (lotes separados por GO) antes de atender; --no-serve sale
' después de los scripts. Al quedar escuchando escribe "listo".
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>Una sesión de cliente (o la de un script): su base actual y su conexión a SQLite.</summary>
Public Class Sesion
    Public Spid As Integer
    Public Usuario As String = "sa"
    Public Equipo As String = ""
    Public Aplicacion As String = ""
    Public Base As String = "master"
    Public Ruta As String
    Public Conexion As SqliteConnection
    Public Comando As String = "AWAITING COMMAND"

    ''' <summary>master no tiene archivo; las demás bases deben estar adjuntas.</summary>
    Public Sub CambiarBase(nombre As String)
        Dim archivo As String = Nothing
        If Not String.Equals(nombre, "master", StringComparison.OrdinalIgnoreCase) Then
            archivo = RutaDeBase(nombre)
            If archivo Is Nothing Then Throw New ErrorSql(911, "Database '" & nombre & "' does not exist. Make sure that the name is entered correctly.")
        End If
        Cerrar()
        If archivo IsNot Nothing Then
            Conexion = New SqliteConnection("Data Source=" & archivo & ";FailIfMissing=True")
            Conexion.Open()
        End If
        Base = nombre
        Ruta = archivo
    End Sub

    Public Sub Cerrar()
        If Conexion IsNot Nothing Then Conexion.Dispose()
        Conexion = Nothing
    End Sub
End Class

Public Module Programa

    Private CarpetaDatos As String
    ''' <summary>Bases adjuntas: nombre y ruta de su archivo de datos.</summary>
    Private ReadOnly Bases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Sesiones As New List(Of Sesion)
    Private ultimoSpid As Integer = 50

    Public Function Main(args As String()) As Integer
        Dim puerto = 14330
        Dim scripts As New List(Of String)
        Dim atender = True
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--data" : i += 1 : CarpetaDatos = Path.GetFullPath(args(i))
                Case "--port" : i += 1 : puerto = CInt(args(i))
                Case "--script" : i += 1 : scripts.Add(args(i))
                Case "--no-serve" : atender = False
                Case Else
                    Console.Error.WriteLine("Uso: SqlServer.exe --data CARPETA --port N [--script ARCHIVO]... [--no-serve]")
                    Return 2
            End Select
            i += 1
        End While
        If CarpetaDatos Is Nothing Then
            Console.Error.WriteLine("Falta --data CARPETA")
            Return 2
        End If
        Directory.CreateDirectory(CarpetaDatos)
        SqliteFunction.RegisterFunction(GetType(IntercalacionSqlCi))
        For Each archivo In Directory.GetFiles(CarpetaDatos)
            Dim nombre = Path.GetFileName(archivo)
            If nombre.EndsWith("_Data.MDF", StringComparison.OrdinalIgnoreCase) Then Bases(nombre.Substring(0, nombre.Length - 9)) = archivo
        Next
        For Each script In scripts
            If Not EjecutarScript(script) Then Return 1
        Next
        If Not atender Then Return 0

        Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
        escucha.Start()
        Console.WriteLine("listo: SQL Server (sustituto) en 127.0.0.1," & puerto & ", datos en " & CarpetaDatos)
        Console.Out.Flush()
        Do
            Dim cliente = escucha.AcceptTcpClient()
            cliente.NoDelay = True
            Dim hilo As New Thread(AddressOf New ConexionTds(cliente).Atender) With {.IsBackground = True}
            hilo.Start()
        Loop
    End Function

    ''' <summary>Lotes separados por líneas que sólo dicen GO; el primer error detiene el script.</summary>
    Private Function EjecutarScript(archivo As String) As Boolean
        Dim sesion As New Sesion With {.Equipo = "script"}
        Dim numero = 0
        Try
            For Each lote In Regex.Split(File.ReadAllText(archivo), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                numero += 1
                If lote.Trim = "" Then Continue For
                EjecutarLote(sesion, lote, New Dictionary(Of String, Object), New List(Of Resultado))
            Next
            Return True
        Catch ex As ErrorSql
            Console.Error.WriteLine(archivo & ", lote " & numero & ": Msg " & ex.Numero & ": " & ex.Message)
            Return False
        Finally
            sesion.Cerrar()
        End Try
    End Function

    ' ---------------------------------------------------------------- bases

    Public Function RutaDeBase(nombre As String) As String
        SyncLock Bases
            Dim ruta As String = Nothing
            Return If(Bases.TryGetValue(nombre, ruta), ruta, Nothing)
        End SyncLock
    End Function

    ''' <summary>CREATE DATABASE: el archivo de datos (SQLite) y el de bitácora, vacío.</summary>
    Public Sub CrearBase(nombre As String)
        Dim ruta = Path.Combine(CarpetaDatos, nombre & "_Data.MDF")
        SyncLock Bases
            If Bases.ContainsKey(nombre) OrElse File.Exists(ruta) Then Throw New ErrorSql(1801, "Database '" & nombre & "' already exists. Choose a different database name.")
            SqliteConnection.CreateFile(ruta)
            File.WriteAllBytes(Path.Combine(CarpetaDatos, nombre & "_Log.LDF"), New Byte() {})
            Bases(nombre) = ruta
        End SyncLock
    End Sub

    ''' <summary>sp_attach_db: la ruta viene con diagonales invertidas de Windows; el nombre del
    ''' archivo se busca sin distinguir mayúsculas.</summary>
    Public Sub Adjuntar(nombre As String, archivoDatos As String)
        Dim ruta = archivoDatos.Replace("\"c, "/"c)
        If Not File.Exists(ruta) Then
            Dim carpeta = Path.GetDirectoryName(ruta)
            Dim hallado = If(Directory.Exists(carpeta), Directory.GetFiles(carpeta).FirstOrDefault(
                Function(a) String.Equals(Path.GetFileName(a), Path.GetFileName(ruta), StringComparison.OrdinalIgnoreCase)), Nothing)
            If hallado Is Nothing Then Throw New ErrorSql(5120, "Unable to open the physical file """ & archivoDatos & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
            ruta = hallado
        End If
        SyncLock Bases
            If Bases.ContainsKey(nombre) Then Throw New ErrorSql(1801, "Database '" & nombre & "' already exists. Choose a different database name.")
            Bases(nombre) = Path.GetFullPath(ruta)
        End SyncLock
    End Sub

    ''' <summary>sp_detach_db: la base deja de poderse abrir; sus archivos se quedan.</summary>
    Public Sub Separar(nombre As String)
        SyncLock Bases
            If Not Bases.Remove(nombre) Then Throw New ErrorSql(15010, "The database '" & nombre & "' does not exist. Supply a valid database name. To see available databases, use sys.databases.")
        End SyncLock
    End Sub

    ' ---------------------------------------------------------------- sesiones

    Public Sub AgregarSesion(sesion As Sesion)
        SyncLock Sesiones
            ultimoSpid += 1
            sesion.Spid = ultimoSpid
            Sesiones.Add(sesion)
        End SyncLock
    End Sub

    Public Sub QuitarSesion(sesion As Sesion)
        SyncLock Sesiones
            Sesiones.Remove(sesion)
        End SyncLock
    End Sub

    Public Function SesionesAbiertas() As List(Of Sesion)
        SyncLock Sesiones
            Return New List(Of Sesion)(Sesiones)
        End SyncLock
    End Function

End Module
