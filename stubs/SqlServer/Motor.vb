' Sustituto de SQL Server (stand-in): ejecuta las sentencias de un lote sobre SQLite. Lo que
' SQLite no tiene lo hace aquí: USE, CREATE DATABASE, CREATE PROCEDURE y EXEC de esos
' procedimientos, sp_attach_db, sp_detach_db, TRUNCATE TABLE, DBCC CHECKIDENT, DBCC
' SHRINKDATABASE y master..sysprocesses. Los tipos de las columnas del resultado salen de los
' tipos declarados en el CREATE TABLE.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>Error con número y texto de SQL Server; el cliente lo recibe como SqlException.</summary>
Public Class ErrorSql
    Inherits Exception
    Public ReadOnly Numero As Integer

    Public Sub New(numero As Integer, mensaje As String)
        MyBase.New(mensaje)
        Me.Numero = numero
    End Sub
End Class

''' <summary>Lo que deja una sentencia: un conjunto de filas o una cuenta de filas afectadas.</summary>
Public Class Resultado
    Public Columnas As List(Of Columna)
    Public Filas As New List(Of Object())
    Public Cuenta As Long = -1
    Public Comando As Integer
    Public NuevaBase As String
End Class

''' <summary>Compara texto como la intercalación CI de SQL Server: sin distinguir mayúsculas y sin
''' contar los espacios del final.</summary>
<SqliteFunction(Name:="SQLCI", FuncType:=FunctionType.Collation)>
Public Class IntercalacionSqlCi
    Inherits SqliteFunction

    Public Overrides Function Compare(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
    End Function
End Class

Public Module Motor

    ''' <summary>Un solo lote a la vez sobre SQLite: evita bloqueos entre conexiones.</summary>
    Public ReadOnly Candado As New Object
    Private ReadOnly Esquemas As New Dictionary(Of String, Esquema)

    Private Const SELECCION As Integer = &HC1, INSERCION As Integer = &HC3, BORRADO As Integer = &HC4, ACTUALIZACION As Integer = &HC5

    Public Sub EjecutarLote(sesion As Sesion, texto As String, parametros As Dictionary(Of String, Object), resultados As List(Of Resultado))
        ' Every session shares this one lock, so batches from different connections run strictly
        ' one after another; SQL Server runs them concurrently and can block or deadlock between
        ' them, which never happens here.
        SyncLock Candado
            For Each s In DividirSentencias(Tokenizar(texto))
                sesion.Comando = s(0).Texto.ToUpperInvariant
                Try
                    EjecutarSentencia(sesion, s, texto, parametros, resultados)
                Catch ex As SqliteException
                    Throw ErrorDeSqlite(ex)
                Catch ex As Exception When Not TypeOf ex Is ErrorSql
                    ' Un valor que no convierte al tipo de su columna, o algo que este sustituto no sabe hacer.
                    Throw New ErrorSql(50000, ex.Message)
                Finally
                    sesion.Comando = "AWAITING COMMAND"
                End Try
            Next
        End SyncLock
    End Sub

    Private Sub EjecutarSentencia(sesion As Sesion, s As List(Of Token), texto As String, parametros As Dictionary(Of String, Object), resultados As List(Of Resultado))
        Dim palabra = s(0).Texto.ToUpperInvariant
        Dim segunda = If(s.Count > 1, s(1).Texto.ToUpperInvariant, "")
        If palabra = "USE" Then
            sesion.CambiarBase(s(1).Texto)
            resultados.Add(New Resultado With {.NuevaBase = sesion.Base})
            Return
        End If
        If palabra = "CREATE" AndAlso segunda = "DATABASE" Then
            CrearBase(s(2).Texto)
            resultados.Add(New Resultado)
            Return
        End If
        If palabra = "EXEC" OrElse palabra = "EXECUTE" Then
            Exec(sesion, s, parametros, resultados)
            Return
        End If
        If s.Exists(Function(x) x.Es("sysprocesses")) Then
            resultados.Add(Procesos(s, parametros))
            Return
        End If
        If sesion.Conexion Is Nothing Then
            Dim nombre = s.Find(Function(x) x.Tipo = TipoToken.Palabra AndAlso Not x.Es(palabra))
            Throw New ErrorSql(208, "Invalid object name '" & If(nombre Is Nothing, palabra, nombre.Texto) & "'.")
        End If
        Dim esquema = EsquemaDe(sesion)
        Select Case palabra
            Case "CREATE"
                If segunda = "TABLE" Then
                    Ejecutar(sesion, TraducirCreateTable(s))
                ElseIf segunda = "VIEW" Then
                    CrearVista(sesion, s, esquema)
                ElseIf segunda = "PROC" OrElse segunda = "PROCEDURE" Then
                    CrearProcedimiento(sesion, s, texto)
                Else
                    Ejecutar(sesion, Emitir(s))
                End If
                Esquemas.Remove(sesion.Ruta)
                resultados.Add(New Resultado)
            Case "TRUNCATE"
                ' Como en SQL Server, vacía la tabla y la IDENTITY vuelve a empezar.
                Dim tabla = NombreTabla(sesion, s(2).Texto)
                Ejecutar(sesion, "DELETE FROM [" & tabla & "]")
                If ExisteObjeto(sesion, "sqlite_sequence") Then Ejecutar(sesion, "DELETE FROM sqlite_sequence WHERE name = @t", "@t", tabla)
                resultados.Add(New Resultado)
            Case "DBCC"
                Dbcc(sesion, s, parametros)
                resultados.Add(New Resultado)
            Case Else
                Dim comando = If(palabra = "SELECT", SELECCION, If(palabra = "INSERT", INSERCION, If(palabra = "DELETE", BORRADO, If(palabra = "UPDATE", ACTUALIZACION, 0))))
                resultados.Add(EjecutarSqlite(sesion, TraducirDml(s, esquema), parametros, esquema, comando))
        End Select
    End Sub

    Private Function EjecutarSqlite(sesion As Sesion, tr As Traduccion, parametros As Dictionary(Of String, Object), esquema As Esquema, comando As Integer) As Resultado
        Using cmd As New SqliteCommand(tr.Sql, sesion.Conexion)
            For Each p In tr.Parametros
                If Not parametros.ContainsKey(p) Then Throw New ErrorSql(137, "Must declare the scalar variable """ & p & """.")
                Dim v = ValorSqlite(parametros(p))
                Dim d As Date
                If tr.ParametrosFecha.Contains(p) AndAlso TypeOf v Is String AndAlso LeerFecha(CStr(v), d) Then v = Canonica(d)
                cmd.Parameters.AddWithValue(p, v)
            Next
            If comando <> SELECCION Then Return New Resultado With {.Cuenta = cmd.ExecuteNonQuery(), .Comando = comando}
            Using rd = cmd.ExecuteReader()
                Return LeerResultado(rd, esquema)
            End Using
        End Using
    End Function

    Private Function ValorSqlite(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Date Then Return Canonica(CDate(v))
        ' Decimal values reach SQLite as Double, so digits beyond about fifteen significant
        ' figures are lost, unlike SQL Server's exact decimal type.
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        Return v
    End Function

    ''' <summary>Tipo de cada columna: el declarado (SQLite lo da también a través de las vistas);
    ''' si es una expresión, el que se deduce de ella o de la vista que la define; si no, el del
    ''' valor.</summary>
    Private Function LeerResultado(rd As SqliteDataReader, esquema As Esquema) As Resultado
        Dim r As New Resultado With {.Comando = SELECCION, .Columnas = New List(Of Columna)}
        Dim n = rd.FieldCount
        While rd.Read()
            Dim fila(n - 1) As Object
            For i = 0 To n - 1
                fila(i) = rd.GetValue(i)
            Next
            r.Filas.Add(fila)
        End While
        For i = 0 To n - 1
            Dim nombre = rd.GetName(i)
            Dim tipo = rd.GetDataTypeName(i)
            If tipo = "" Then tipo = InferirTipo(Tokenizar(nombre), esquema)
            ' When there is neither a declared type nor an inferred one, and every value in the
            ' column is NULL or there are no rows, the column is reported as nvarchar, whatever
            ' type SQL Server would have given it.
            If tipo = "" Then
                Dim indice = i
                Dim valor = r.Filas.Select(Function(f) f(indice)).FirstOrDefault(Function(v) Not TypeOf v Is DBNull)
                tipo = If(TypeOf valor Is Long OrElse TypeOf valor Is Integer, "int", If(TypeOf valor Is Double, "float", "nvarchar"))
            End If
            ' A column name that is not a plain identifier, such as an alias containing a space,
            ' comes back empty here, while SQL Server returns the alias as written.
            r.Columnas.Add(Columna.DeTipo(If(Regex.IsMatch(nombre, "^[A-Za-z_#@][\w#@$]*$"), nombre, ""), tipo))
        Next
        For Each fila In r.Filas
            For i = 0 To n - 1
                fila(i) = r.Columnas(i).Convertir(fila(i))
            Next
        Next
        r.Cuenta = r.Filas.Count
        Return r
    End Function

    Private Sub Ejecutar(sesion As Sesion, sql As String, ParamArray nombresYValores As Object())
        Using cmd As New SqliteCommand(sql, sesion.Conexion)
            For i = 0 To nombresYValores.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(nombresYValores(i)), nombresYValores(i + 1))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Consultar(sesion As Sesion, sql As String, ParamArray nombresYValores As Object()) As List(Of Object())
        Dim filas As New List(Of Object())
        Using cmd As New SqliteCommand(sql, sesion.Conexion)
            For i = 0 To nombresYValores.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(nombresYValores(i)), nombresYValores(i + 1))
            Next
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim fila(rd.FieldCount - 1) As Object
                    rd.GetValues(fila)
                    filas.Add(fila)
                End While
            End Using
        End Using
        Return filas
    End Function

    Private Function ExisteObjeto(sesion As Sesion, nombre As String) As Boolean
        Return Consultar(sesion, "SELECT name FROM sqlite_master WHERE name = @n COLLATE NOCASE", "@n", nombre).Count > 0
    End Function

    Private Function NombreTabla(sesion As Sesion, nombre As String) As String
        Dim filas = Consultar(sesion, "SELECT name FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", "@n", nombre)
        If filas.Count = 0 Then Throw New ErrorSql(4701, "Cannot find the object """ & nombre & """ because it does not exist or you do not have permissions.")
        Return CStr(filas(0)(0))
    End Function

    ' ---------------------------------------------------------------- esquema

    Private Function EsquemaDe(sesion As Sesion) As Esquema
        Dim e As Esquema = Nothing
        If Esquemas.TryGetValue(sesion.Ruta, e) Then Return e
        e = New Esquema
        Dim deVistas As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If ExisteObjeto(sesion, "__tipos") Then
            For Each f In Consultar(sesion, "SELECT objeto, columna, tipo FROM __tipos")
                deVistas(f(0) & "." & f(1)) = CStr(f(2))
            Next
        End If
        For Each objeto In Consultar(sesion, "SELECT name, type, sql FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE '\_\_%' ESCAPE '\' ORDER BY type, rowid")
            Dim nombre = CStr(objeto(0))
            Dim autoincremento = CStr(objeto(2)).ToUpperInvariant.Contains("AUTOINCREMENT")
            Dim columnas As New List(Of String)
            For Each c In Consultar(sesion, "PRAGMA table_info([" & nombre & "])")
                Dim columna = CStr(c(1))
                Dim tipo = If(TypeOf c(2) Is DBNull, "", CStr(c(2)))
                If tipo = "" AndAlso deVistas.ContainsKey(nombre & "." & columna) Then tipo = deVistas(nombre & "." & columna)
                If tipo <> "" AndAlso Not e.Tipos.ContainsKey(columna) Then e.Tipos(columna) = tipo
                Dim identidad = autoincremento AndAlso CLng(c(5)) = 1
                If Not identidad Then columnas.Add(columna)
            Next
            e.Columnas(nombre) = columnas
        Next
        Esquemas(sesion.Ruta) = e
        Return e
    End Function

    ''' <summary>La vista se crea con su SELECT traducido; el tipo de sus columnas que son
    ''' expresiones (un CASE, un literal) se guarda en __tipos, pues SQLite no lo declara.</summary>
    Private Sub CrearVista(sesion As Sesion, s As List(Of Token), esquema As Esquema)
        Dim a = s.FindIndex(Function(x) x.Es("AS"))
        Dim cuerpo = s.GetRange(a + 1, s.Count - a - 1)
        Ejecutar(sesion, "CREATE VIEW [" & s(2).Texto & "] AS " & TraducirDml(cuerpo, esquema).Sql)
        Ejecutar(sesion, "CREATE TABLE IF NOT EXISTS __tipos (objeto TEXT COLLATE NOCASE, columna TEXT COLLATE NOCASE, tipo TEXT)")
        For Each c In ColumnasSelect(cuerpo)
            Dim tipo = InferirTipo(c.Value, esquema)
            If c.Key <> "" AndAlso tipo <> "" Then Ejecutar(sesion, "INSERT INTO __tipos VALUES (@o, @c, @t)", "@o", s(2).Texto, "@c", c.Key, "@t", tipo)
        Next
    End Sub

    ''' <summary>CREATE PROCEDURE p @a tipo, ... AS cuerpo: se guardan los parámetros y el texto
    ''' del cuerpo; EXEC lo ejecuta con los valores en los parámetros.</summary>
    Private Sub CrearProcedimiento(sesion As Sesion, s As List(Of Token), texto As String)
        Dim a = s.FindIndex(3, Function(x) x.Es("AS"))
        Dim declaraciones As New List(Of String)
        Dim desde = If(s(3).Es("("), 4, 3)
        Dim hasta = If(s(a - 1).Es(")") AndAlso desde = 4, a - 1, a)
        For Each rango In DividirComas(s, desde, hasta)
            Dim d = Tramo(s, rango)
            Dim fin = d.FindIndex(Function(x) x.Es("=") OrElse x.Es("OUTPUT") OrElse x.Es("OUT"))
            ' Everything from "=" or OUTPUT onward is dropped, so a parameter's default value and
            ' its OUTPUT mark are not kept.
            declaraciones.Add(d(0).Texto.ToLowerInvariant & " " & Emitir(d.GetRange(1, If(fin < 0, d.Count, fin) - 1)))
        Next
        Ejecutar(sesion, "CREATE TABLE IF NOT EXISTS __procs (nombre TEXT PRIMARY KEY COLLATE NOCASE, parametros TEXT, cuerpo TEXT)")
        Ejecutar(sesion, "INSERT OR REPLACE INTO __procs VALUES (@n, @p, @c)", "@n", s(2).Texto, "@p", String.Join(";", declaraciones), "@c", texto.Substring(s(a + 1).Posicion))
    End Sub

    Private Sub Exec(sesion As Sesion, s As List(Of Token), parametros As Dictionary(Of String, Object), resultados As List(Of Resultado))
        Dim nombre = s(1).Texto
        Dim valores As New List(Of Object)
        Dim nombrados As New Dictionary(Of String, Object)
        For Each rango In DividirComas(s, 2, s.Count)
            Dim a = Tramo(s, rango)
            If a.Count >= 3 AndAlso a(0).Tipo = TipoToken.Parametro AndAlso a(1).Es("=") Then
                nombrados(a(0).Texto.ToLowerInvariant) = ValorArgumento(a.GetRange(2, a.Count - 2), parametros)
            Else
                valores.Add(ValorArgumento(a, parametros))
            End If
        Next
        Select Case nombre.ToLowerInvariant
            Case "sp_attach_db"
                Adjuntar(CStr(valores(0)), CStr(valores(1)))
                resultados.Add(New Resultado)
            Case "sp_detach_db"
                Separar(CStr(valores(0)))
                resultados.Add(New Resultado)
            Case Else
                If sesion.Conexion Is Nothing OrElse Not ExisteObjeto(sesion, "__procs") Then Throw New ErrorSql(2812, "Could not find stored procedure '" & nombre & "'.")
                Dim filas = Consultar(sesion, "SELECT parametros, cuerpo FROM __procs WHERE nombre = @n", "@n", nombre)
                If filas.Count = 0 Then Throw New ErrorSql(2812, "Could not find stored procedure '" & nombre & "'.")
                Dim locales As New Dictionary(Of String, Object)
                Dim declaraciones = CStr(filas(0)(0)).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                For i = 0 To declaraciones.Length - 1
                    Dim partes = declaraciones(i).Split({" "c}, 2)
                    ' An argument that is not supplied becomes NULL here; SQL Server uses the
                    ' declared default, or fails with error 201 when there is none. OUTPUT values
                    ' never reach the caller, because locales is discarded after the body runs.
                    Dim v As Object = DBNull.Value
                    If i < valores.Count Then v = valores(i)
                    If nombrados.ContainsKey(partes(0)) Then v = nombrados(partes(0))
                    locales(partes(0)) = SegunTipo(v, partes(1))
                Next
                If valores.Count > declaraciones.Length Then Throw New ErrorSql(8144, "Procedure or function " & nombre & " has too many arguments specified.")
                Dim cuerpo = CStr(filas(0)(1))
                For Each s2 In DividirSentencias(Tokenizar(cuerpo))
                    EjecutarSentencia(sesion, s2, cuerpo, locales, resultados)
                Next
        End Select
    End Sub

    Private Function ValorArgumento(a As List(Of Token), parametros As Dictionary(Of String, Object)) As Object
        Dim x = a(a.Count - 1)
        Select Case x.Tipo
            Case TipoToken.Cadena : Return x.Texto
            Case TipoToken.Numero : Return Decimal.Parse(If(a.Count = 2 AndAlso a(0).Es("-"), "-", "") & x.Texto, NumberStyles.Float, CultureInfo.InvariantCulture)
            Case TipoToken.Parametro
                Dim v As Object = Nothing
                If Not parametros.TryGetValue(x.Texto.ToLowerInvariant, v) Then Throw New ErrorSql(137, "Must declare the scalar variable """ & x.Texto & """.")
                Return v
        End Select
        If x.Es("NULL") Then Return DBNull.Value
        Return x.Texto
    End Function

    ''' <summary>El valor de un argumento convertido al tipo declarado del parámetro.</summary>
    Private Function SegunTipo(v As Object, tipo As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Dim col = Columna.DeTipo("", tipo)
        Return ValorSqlite(col.Convertir(v))
    End Function

    Private Sub Dbcc(sesion As Sesion, s As List(Of Token), parametros As Dictionary(Of String, Object))
        Dim k = s.FindIndex(Function(x) x.Es("("))
        Dim args = DividirComas(s, k + 1, Cierre(s, k)).Select(Function(r) s(r(0))).ToList
        Select Case s(1).Texto.ToUpperInvariant
            Case "CHECKIDENT"
                ' La siguiente IDENTITY será el valor dado más uno.
                Dim tabla = NombreTabla(sesion, args(0).Texto)
                ' The next IDENTITY is always the given value plus one, even for a table that
                ' never had rows, where SQL Server would use the given value itself. With no value
                ' the seed becomes 0, whereas SQL Server's CHECKIDENT without a new value only
                ' checks the seed or raises it to the column's maximum.
                Dim valor = If(args.Count > 2, CLng(Decimal.Parse(args(2).Texto, CultureInfo.InvariantCulture)), 0L)
                Ejecutar(sesion, "DELETE FROM sqlite_sequence WHERE name = @t", "@t", tabla)
                Ejecutar(sesion, "INSERT INTO sqlite_sequence (name, seq) VALUES (@t, @v)", "@t", tabla, "@v", valor)
            Case "SHRINKDATABASE"
                Dim nombre = args(0).Texto
                If String.Equals(nombre, sesion.Base, StringComparison.OrdinalIgnoreCase) Then
                    Ejecutar(sesion, "VACUUM")
                Else
                    Dim ruta = RutaDeBase(nombre)
                    If ruta Is Nothing Then Throw New ErrorSql(2520, "Could not find database '" & nombre & "'. The database either does not exist, or was dropped before a statement tried to use it.")
                    Using cn As New SqliteConnection("Data Source=" & ruta & ";FailIfMissing=True")
                        cn.Open()
                        Using cmd As New SqliteCommand("VACUUM", cn)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                End If
            Case Else
                Throw New ErrorSql(2526, "Incorrect DBCC statement.")
        End Select
    End Sub

    ''' <summary>select ... from master..sysprocesses [where db_name(dbid) = x]: las sesiones abiertas
    ''' de este servidor.</summary>
    Private Function Procesos(s As List(Of Token), parametros As Dictionary(Of String, Object)) As Resultado
        Dim r As New Resultado With {.Comando = SELECCION, .Columnas = New List(Of Columna)}
        Dim desde = s.FindIndex(Function(x) x.Es("FROM"))
        Dim nombres As New List(Of String)
        For Each rango In DividirComas(s, 1, desde)
            Dim c = s(rango(1) - 1).Texto.ToLowerInvariant
            nombres.AddRange(If(c = "*", {"spid", "dbid", "status", "hostname", "program_name", "cmd", "loginame"}, {c}))
        Next
        For Each c In nombres
            Select Case c
                Case "spid", "dbid" : r.Columnas.Add(Columna.DeTipo(c, "smallint"))
                Case "cmd", "status", "hostname", "program_name", "loginame" : r.Columnas.Add(Columna.DeTipo(c, "nchar(128)"))
                Case Else : Throw New ErrorSql(207, "Invalid column name '" & c & "'.")
            End Select
        Next
        Dim filtro As Object = Nothing
        Dim k = s.FindIndex(Function(x) x.Es("db_name"))
        If k >= 0 Then
            Dim igual = s.FindIndex(k, Function(x) x.Es("="))
            ' Only a db_name(dbid) = value condition is read; any other WHERE condition is
            ' ignored, and every open session is listed.
            filtro = ValorArgumento(s.GetRange(igual + 1, 1), parametros)
        End If
        For Each ses In SesionesAbiertas()
            If filtro IsNot Nothing AndAlso Not String.Equals(ses.Base, CStr(filtro), StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim fila(nombres.Count - 1) As Object
            For i = 0 To nombres.Count - 1
                Select Case nombres(i)
                    Case "spid" : fila(i) = CLng(ses.Spid)
                    ' dbid is always 0 here, not the id of the session's database.
                    Case "dbid" : fila(i) = 0L
                    Case "status" : fila(i) = If(ses.Comando = "AWAITING COMMAND", "sleeping", "runnable")
                    Case "hostname" : fila(i) = ses.Equipo
                    Case "program_name" : fila(i) = ses.Aplicacion
                    Case "cmd" : fila(i) = ses.Comando
                    Case "loginame" : fila(i) = ses.Usuario
                End Select
                fila(i) = r.Columnas(i).Convertir(fila(i))
            Next
            r.Filas.Add(fila)
        Next
        r.Cuenta = r.Filas.Count
        Return r
    End Function

    ''' <summary>Los mensajes de SQLite con el número y el texto que daría SQL Server.</summary>
    Private Function ErrorDeSqlite(ex As SqliteException) As ErrorSql
        Dim lineas = ex.Message.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim m = lineas(lineas.Length - 1).Trim
        Dim g As Match
        g = Regex.Match(m, "no such table: (?:\w+\.)?(.+)$")
        If g.Success Then Return New ErrorSql(208, "Invalid object name '" & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "no such column: (.+)$")
        If g.Success Then Return New ErrorSql(207, "Invalid column name '" & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "near ""(.*)"": syntax error")
        If g.Success Then Return New ErrorSql(102, "Incorrect syntax near '" & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "(?:UNIQUE|PRIMARY KEY) constraint failed: (\w+)\.")
        ' Every UNIQUE or PRIMARY KEY failure becomes error 2627 with a PRIMARY KEY message, even
        ' for a unique constraint or index, where SQL Server names a UNIQUE KEY constraint or
        ' gives error 2601.
        If g.Success Then Return New ErrorSql(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & g.Groups(1).Value & "'.")
        g = Regex.Match(m, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If g.Success Then Return New ErrorSql(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & g.Groups(1).Value & "'; column does not allow nulls.")
        If m.Contains("values were supplied") OrElse m.Contains("values for") Then Return New ErrorSql(213, "Column name or number of supplied values does not match table definition.")
        g = Regex.Match(m, "(?:table|view) (\w+) already exists")
        If g.Success Then Return New ErrorSql(2714, "There is already an object named '" & g.Groups(1).Value & "' in the database.")
        Return New ErrorSql(50000, m)
    End Function

End Module
